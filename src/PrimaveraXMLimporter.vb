Imports System.Xml

''' <summary>
''' Imports a Primavera P6 XML export (APIBusinessObjects). ReadTables copies its Project, WBS,
''' Activity, Resource and ResourceAssignment elements into the tables of a tab-delimited export,
''' under that export's field names, so the options and the rest of the import are those of
''' PrimaveraXerImporter.
''' </summary>
Public Class PrimaveraXMLimporter
    Inherits PrimaveraXerImporter

    ''' <summary>
    ''' The XML has no WBS node for the project itself: each project gets one with id "-" and the
    ''' project's ObjectId, and holds the WBS nodes and activities whose parent is not a WBS node of
    ''' the file. Assignments keep the costs the file gives (not units times rate); cost accounts,
    ''' roles, units of measure and codes are not read.
    ''' </summary>
    Protected Overrides Sub ReadTables(ByVal path As String)
        Dim doc As New XmlDocument
        doc.Load(path)
        Dim wbsIds As New List(Of String)
        For Each node As XmlNode In doc.GetElementsByTagName("WBS")
            wbsIds.Add(Value(node, "ObjectId"))
        Next

        Dim table As PrimaveraTable = NewTable("PROJECT", "proj_id", "proj_short_name", "last_recalc_date", "plan_start_date")
        For Each node As XmlNode In doc.GetElementsByTagName("Project")
            AddRow(table, Value(node, "ObjectId"), Value(node, "Id"), Value(node, "DataDate"), Value(node, "PlannedStartDate"))
        Next

        table = NewTable("PROJWBS", "wbs_id", "wbs_name", "wbs_short_name", "proj_node_flag", "parent_wbs_id", "proj_id")
        For Each node As XmlNode In doc.GetElementsByTagName("Project")
            AddRow(table, "-" & Value(node, "ObjectId"), Value(node, "Name"), Value(node, "Id"), "Y", "", Value(node, "ObjectId"))
        Next
        For Each node As XmlNode In doc.GetElementsByTagName("WBS")
            AddRow(table, Value(node, "ObjectId"), Value(node, "Name"), Value(node, "Code"), "N", WBSFor(node, "ParentObjectId", wbsIds), Value(node.ParentNode, "ObjectId"))
        Next

        table = NewTable("TASK", "task_id", "proj_id", "wbs_id", "task_code", "task_name", "complete_pct_type", "status_code", "phys_complete_pct", _
                         "target_start_date", "target_end_date", "act_start_date", "act_end_date", "restart_date", "reend_date", _
                         "early_start_date", "early_end_date", "rem_late_start_date", "rem_late_end_date", "late_start_date", "late_end_date")
        For Each node As XmlNode In doc.GetElementsByTagName("Activity")
            ' The XML gives the physical percent as a fraction, the tables as a percentage.
            AddRow(table, Value(node, "ObjectId"), Value(node.ParentNode, "ObjectId"), WBSFor(node, "WBSObjectId", wbsIds), Value(node, "Id"), Value(node, "Name"), _
                   XerCode(Value(node, "PercentCompleteType")), XerCode(Value(node, "Status")), CStr(Val(Value(node, "PhysicalPercentComplete")) * 100), _
                   Value(node, "PlannedStartDate"), Value(node, "PlannedFinishDate"), Value(node, "ActualStartDate"), Value(node, "ActualFinishDate"), _
                   Value(node, "RemainingEarlyStartDate"), Value(node, "RemainingEarlyFinishDate"), Value(node, "EarlyStartDate"), Value(node, "EarlyFinishDate"), _
                   Value(node, "RemainingLateStartDate"), Value(node, "RemainingLateFinishDate"), Value(node, "LateStartDate"), Value(node, "LateFinishDate"))
        Next

        table = NewTable("RSRC", "rsrc_id", "rsrc_short_name", "rsrc_name", "rsrc_type", "unit_id", "ot_flag", "ot_factor")
        For Each node As XmlNode In doc.GetElementsByTagName("Resource")
            AddRow(table, Value(node, "ObjectId"), Value(node, "Id"), Value(node, "Name"), XerCode(Value(node, "ResourceType")), "", _
                   XerCode(Value(node, "IsOvertimeAllowed")), Number(node, "OvertimeFactor"))
        Next

        table = NewTable("TASKRSRC", "task_id", "rsrc_id", "ot_factor", "cost_qty_link_flag", "cost_per_qty_source_type", "cost_per_qty", _
                         "target_qty", "act_reg_qty", "act_ot_qty", "remain_qty", "target_cost", "act_reg_cost", "act_ot_cost", "remain_cost", "acct_id", "role_id")
        For Each node As XmlNode In doc.GetElementsByTagName("ResourceAssignment")
            AddRow(table, Value(node, "ActivityObjectId"), Value(node, "ResourceObjectId"), Number(node, "OvertimeFactor"), "", "", "", _
                   Number(node, "PlannedUnits"), Number(node, "ActualRegularUnits"), Number(node, "ActualOvertimeUnits"), Number(node, "RemainingUnits"), _
                   Number(node, "PlannedCost"), Number(node, "ActualRegularCost"), Number(node, "ActualOvertimeCost"), Number(node, "RemainingCost"), "", "")
        Next
    End Sub

    ''' <summary>
    ''' The text of the child element, "" where it is missing.
    ''' </summary>
    Private Function Value(ByVal node As XmlNode, ByVal name As String) As String
        If node(name) Is Nothing Then Return ""
        Return node(name).InnerText
    End Function

    ''' <summary>
    ''' A number of the file (dot decimals) as the tables' readers take it, in the user's locale.
    ''' </summary>
    Private Function Number(ByVal node As XmlNode, ByVal name As String) As String
        If Value(node, name) = "" Then Return ""
        Return CStr(Val(Value(node, name)))
    End Function

    ''' <summary>
    ''' The WBS node the element names, or the node of the project the element sits in.
    ''' </summary>
    Private Function WBSFor(ByVal node As XmlNode, ByVal name As String, ByVal wbsIds As List(Of String)) As String
        If wbsIds.Contains(Value(node, name)) Then Return Value(node, name)
        Return "-" & Value(node.ParentNode, "ObjectId")
    End Function

    ''' <summary>
    ''' The export's code for a value of the XML; other values stay.
    ''' </summary>
    Private Function XerCode(ByVal value As String) As String
        Select Case value
            Case "Not Started"
                Return "TK_NotStart"
            Case "In Progress"
                Return "TK_Active"
            Case "Completed"
                Return "TK_Complete"
            Case "Duration"
                Return "CP_Drtn"
            Case "Physical"
                Return "CP_Phys"
            Case "Units"
                Return "CP_Units"
            Case "Labor"
                Return "RT_Labor"
            Case "Nonlabor"
                Return "RT_Equip"
            Case "Material"
                Return "RT_Mat"
            Case "true"
                Return "Y"
            Case "false"
                Return "N"
        End Select
        Return value
    End Function

    ''' <summary>
    ''' Field 0 of the headers and of each row is the record marker of the export, left empty.
    ''' </summary>
    Private Function NewTable(ByVal name As String, ByVal ParamArray fields() As String) As PrimaveraTable
        PrimaveraData.CreateTable(name)
        Dim table As PrimaveraTable = PrimaveraData.getTable(name)
        Dim headers(fields.Length) As String
        fields.CopyTo(headers, 1)
        table.SaveHeaders(headers)
        Return table
    End Function

    Private Sub AddRow(ByVal table As PrimaveraTable, ByVal ParamArray values() As String)
        Dim row As New PrimaveraRow
        Dim fields(values.Length) As String
        values.CopyTo(fields, 1)
        row.SetData(fields)
        row.parent = table
        table.addrow(row)
    End Sub

End Class
