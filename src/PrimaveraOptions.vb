''' <summary>
''' Import choices for a Primavera file. The importer adds the file's code fields and projects,
''' shows the form, and reads the choices from the properties below; they read the controls, so a
''' form closed without OK gives the defaults: every project imported without baseline project,
''' no code fields, each task's own percent complete type.
''' </summary>
Public Class PrimaveraOptions

    ''' <summary>
    ''' Which dates of a task give the baseline dates: its planned, its early or its late dates.
    ''' </summary>
    Public Enum baselineDateType
        Planned
        Early
        Late
    End Enum

    ''' <summary>
    ''' Names and type ids of the code fields, the cost fields and the resource code fields; -1 is
    ''' "(none)".
    ''' </summary>
    Private fieldNames As New List(Of String)(New String() {"(none)"})
    Private fieldIds As New List(Of Long)(New Long() {-1})
    Private costFieldNames As New List(Of String)(New String() {"(none)"})
    Private costFieldIds As New List(Of Long)(New Long() {-1})
    Private resourceCodeNames As New List(Of String)(New String() {"(none)"})
    Private resourceCodeIds As New List(Of Long)(New Long() {-1})
    ''' <summary>
    ''' Project ids in the order of the grid's rows and of the baseline lists (after "(none)").
    ''' </summary>
    Private projectIds As New List(Of Long)
    Private latestDataDate As Date = Date.MinValue

    Public Sub AddField(ByVal name As String, ByVal id As Long)
        fieldNames.Add(name)
        fieldIds.Add(id)
    End Sub

    Public Sub AddCostField(ByVal name As String, ByVal id As Long)
        costFieldNames.Add(name)
        costFieldIds.Add(id)
    End Sub

    Public Sub AddResourceCodeField(ByVal name As String, ByVal id As Long)
        resourceCodeNames.Add(name)
        resourceCodeIds.Add(id)
    End Sub

    ''' <summary>
    ''' The status date starts at the latest data date of the projects.
    ''' </summary>
    Public Sub addProject(ByVal name As String, ByVal id As Long, ByVal dataDate As Date)
        projectIds.Add(id)
        colBaseline.Items.Add(name)
        colBaseline2.Items.Add(name)
        dgvProjects.Rows.Add(True, name, name, "(none)", colBaselineDates.Items(0), "(none)", colBaselineDates.Items(0))
        If dataDate > latestDataDate Then latestDataDate = dataDate
    End Sub

    ''' <summary>
    ''' Call once every project is added.
    ''' </summary>
    Public Sub finaliseProjects()
        If latestDataDate <> Date.MinValue Then dtpStatusDate.Value = latestDataDate
    End Sub

    Private Sub PrimaveraOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each cbo As ComboBox In New ComboBox() {cboCA, cboOBS, cboStage, cboArea, cboUser1, cboUser2, cboProfile}
            cbo.Items.AddRange(fieldNames.ToArray)
            cbo.SelectedIndex = 0
        Next
        cboSP.Items.AddRange(costFieldNames.ToArray)
        cboSP.SelectedIndex = 0
        cboResourceCode.Items.AddRange(resourceCodeNames.ToArray)
        cboResourceCode.SelectedIndex = 0
        PctCompleteCType.SelectedIndex = 0
        PctCompleteWType.SelectedIndex = 0
        PctCompleteQType.SelectedIndex = 0
        cboimportType.SelectedIndex = 0
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' A cell still being edited keeps its old value until the edit ends.
        dgvProjects.EndEdit()
    End Sub

    ''' <summary>
    ''' One entry for each project ticked for import, keyed by its id.
    ''' </summary>
    Private Function ForImportedProjects(Of T)(ByVal cellValue As Func(Of DataGridViewRow, T)) As Dictionary(Of Long, T)
        Dim result As New Dictionary(Of Long, T)
        For Each row As DataGridViewRow In dgvProjects.Rows
            If CBool(row.Cells(colImport.Index).Value) Then result.Add(projectIds(row.Index), cellValue(row))
        Next
        Return result
    End Function

    ''' <summary>
    ''' The id of the project chosen in a baseline cell, -1 for "(none)".
    ''' </summary>
    Private Function BaselineId(ByVal row As DataGridViewRow, ByVal column As DataGridViewComboBoxColumn) As Long
        Dim index As Integer = column.Items.IndexOf(row.Cells(column.Index).Value)
        If index <= 0 Then Return -1
        Return projectIds(index - 1)
    End Function

    Private Function DateType(ByVal row As DataGridViewRow, ByVal column As DataGridViewComboBoxColumn) As baselineDateType
        Return CType(Math.Max(column.Items.IndexOf(row.Cells(column.Index).Value), 0), baselineDateType)
    End Function

    Public ReadOnly Property BaselineProjects As Dictionary(Of Long, Long)
        Get
            Return ForImportedProjects(Function(row) BaselineId(row, colBaseline))
        End Get
    End Property

    Public ReadOnly Property Baseline2Projects As Dictionary(Of Long, Long)
        Get
            Return ForImportedProjects(Function(row) BaselineId(row, colBaseline2))
        End Get
    End Property

    Public ReadOnly Property BaselineProjectField As Dictionary(Of Long, baselineDateType)
        Get
            Return ForImportedProjects(Function(row) DateType(row, colBaselineDates))
        End Get
    End Property

    Public ReadOnly Property Baseline2ProjectField As Dictionary(Of Long, baselineDateType)
        Get
            Return ForImportedProjects(Function(row) DateType(row, colBaseline2Dates))
        End Get
    End Property

    ''' <summary>
    ''' The name each imported project is given in the data; its short name unless edited.
    ''' </summary>
    Public ReadOnly Property AlternateNames As Dictionary(Of Long, String)
        Get
            Return ForImportedProjects(Function(row) CStr(row.Cells(colName.Index).Value))
        End Get
    End Property

    ''' <summary>
    ''' The list items follow the order of PrimeveraPercent.PercentTypes.
    ''' </summary>
    Public ReadOnly Property PercentCType As PrimeveraPercent.PercentTypes
        Get
            Return CType(PctCompleteCType.SelectedIndex, PrimeveraPercent.PercentTypes)
        End Get
    End Property

    Public ReadOnly Property PercentWType As PrimeveraPercent.PercentTypes
        Get
            Return CType(PctCompleteWType.SelectedIndex, PrimeveraPercent.PercentTypes)
        End Get
    End Property

    Public ReadOnly Property PercentQType As PrimeveraPercent.PercentTypes
        Get
            Return CType(PctCompleteQType.SelectedIndex, PrimeveraPercent.PercentTypes)
        End Get
    End Property

    Public ReadOnly Property caField As Long
        Get
            Return fieldIds(cboCA.SelectedIndex)
        End Get
    End Property

    Public ReadOnly Property OBSField As Long
        Get
            Return fieldIds(cboOBS.SelectedIndex)
        End Get
    End Property

    Public ReadOnly Property StageField As Long
        Get
            Return fieldIds(cboStage.SelectedIndex)
        End Get
    End Property

    Public ReadOnly Property AreaField As Long
        Get
            Return fieldIds(cboArea.SelectedIndex)
        End Get
    End Property

    Public ReadOnly Property UserDefined1Field As Long
        Get
            Return fieldIds(cboUser1.SelectedIndex)
        End Get
    End Property

    Public ReadOnly Property UserDefined2Field As Long
        Get
            Return fieldIds(cboUser2.SelectedIndex)
        End Get
    End Property

    Public ReadOnly Property ProfileField As Long
        Get
            Return fieldIds(cboProfile.SelectedIndex)
        End Get
    End Property

    Public ReadOnly Property SPField As Long
        Get
            Return costFieldIds(cboSP.SelectedIndex)
        End Get
    End Property

    Public ReadOnly Property ResourceCodeField As Long
        Get
            Return resourceCodeIds(cboResourceCode.SelectedIndex)
        End Get
    End Property

    ''' <summary>
    ''' Roles are added to the OBS of the assignments.
    ''' </summary>
    Public ReadOnly Property useroles As Boolean
        Get
            Return chkRoles.Checked
        End Get
    End Property

    ''' <summary>
    ''' Cost accounts are added to the CA of the assignments and expenses.
    ''' </summary>
    Public ReadOnly Property useCostAccounts As Boolean
        Get
            Return chkCostAccounts.Checked
        End Get
    End Property

    Public ReadOnly Property NoOutline As Boolean
        Get
            Return chkFlattenOutline.Checked
        End Get
    End Property

    Public ReadOnly Property Statusdate As Date
        Get
            Return dtpStatusDate.Value.Date
        End Get
    End Property

    Public ReadOnly Property ImportType As ImportStrategy
        Get
            If cboimportType.SelectedIndex = 1 Then Return ImportStrategy.UpdateData
            Return ImportStrategy.Import
        End Get
    End Property

End Class
