''' <summary>
''' Options dialog for importing a project schedule. The Load handler picks a default entry in each
''' combo box. The resource checkbox handler swaps the percent-complete lists between their normal
''' entries and an extra resource entry. The OK handler copies the control state into the public
''' fields, which hold their initial values until OK is clicked. The percent-complete and baseline
''' properties read the combo boxes directly and convert list positions straight into enum values,
''' so list order must follow enum order.
''' </summary>
Friend Class MPPImportOptions
    Public CAField As Integer
    Public OBSField As Integer
    Public StageField As Integer
    Public AreaField As Integer
    Public UserDefined1Field As Integer
    Public UserDefined2Field As Integer
    Public ProfileField As Integer
    Public BACQField As Integer
    Public BACQ2Field As Integer
    Public EACQField As Integer
    Public SPField As Integer
    Public qtyField As Integer
    Public ImportResources As Boolean
    Public importType As ImportStrategy
    Public FlattenOutline As Boolean
    Public IncludeInactive As Boolean
    Public IncludeManual As Boolean
    ''' <summary>
    ''' Percent-complete selections saved when resources are switched on, so unchecking can put them
    ''' back.
    ''' </summary>
    Private oldPercentCindex As Integer = 0
    Private oldPercentWindex As Integer = 0
    Private oldPercentQindex As Integer = 0

    Public Enum MPPBaselineType
        Baseline = 0
        Early = 1
        Late = 2
    End Enum

    Public Sub EnableMSP2010()
        ChkInactive.Enabled = True
        ChkManual.Enabled = True
    End Sub

    Public ReadOnly Property ProjectName As String
        Get
            Return projName.Text
        End Get
    End Property

    Private Sub ProjectImportOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Defaults are list positions, so reordering a combo's items changes which field each
        ' default picks.
        cboOBS.SelectedIndex = 10
        cboCA.SelectedIndex = 9
        cboStage.SelectedIndex = 5
        cboArea.SelectedIndex = 6
        cboUser1.SelectedIndex = 19
        cboUser2.SelectedIndex = 20
        cboProfile.SelectedIndex = 8
        cboUnits.SelectedIndex = 7
        cboBACQ.SelectedIndex = 3
        cboEACQ.SelectedIndex = 4
        cboSP.SelectedIndex = 0
        cboimportType.SelectedIndex = 0
        PctCompleteCType.SelectedIndex = 0
        PctCompleteWType.SelectedIndex = 1
        PctCompleteQType.SelectedIndex = 2
        cboBaselineField.SelectedIndex = 0
        cboBaseline2Field.SelectedIndex = 0
    End Sub

    Private Sub ChkResources_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkResources.CheckedChanged
        cboBACQ.Enabled = Not ChkResources.Checked
        cboEACQ.Enabled = Not ChkResources.Checked
        cboUnits.Enabled = Not ChkResources.Checked

        ' The appended entry lands at index 3 only when each list holds three items beforehand,
        ' which is why both branches hard-code that index.
        If ChkResources.Checked = True Then
            oldPercentCindex = PctCompleteCType.SelectedIndex
            oldPercentWindex = PctCompleteWType.SelectedIndex
            oldPercentQindex = PctCompleteQType.SelectedIndex
            PctCompleteCType.Items.Add("Resource Percent Complete")
            PctCompleteWType.Items.Add("Resource Percent Complete")
            PctCompleteQType.Items.Add("Resource Percent Complete")
            PctCompleteCType.SelectedIndex = 3
            PctCompleteWType.SelectedIndex = 3
            PctCompleteQType.SelectedIndex = 3
        Else
            ' Selection is restored before RemoveAt(3), so the removed entry is no longer the
            ' selected one when it goes.
            PctCompleteCType.SelectedIndex = oldPercentCindex
            PctCompleteWType.SelectedIndex = oldPercentWindex
            PctCompleteQType.SelectedIndex = oldPercentQindex
            PctCompleteCType.Items.RemoveAt(3)
            PctCompleteWType.Items.RemoveAt(3)
            PctCompleteQType.Items.RemoveAt(3)
        End If
    End Sub
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Field numbers are stored 1-based: list position 0 becomes 1, so the default cboSP index
        ' 0 yields SPField 1.
        SPField = cboSP.SelectedIndex + 1
        BACQField = cboBACQ.SelectedIndex + 1
        EACQField = cboEACQ.SelectedIndex + 1
        CAField = cboCA.SelectedIndex + 1
        OBSField = cboOBS.SelectedIndex + 1
        StageField = cboStage.SelectedIndex + 1
        AreaField = cboArea.SelectedIndex + 1
        UserDefined1Field = cboUser1.SelectedIndex + 1
        UserDefined2Field = cboUser2.SelectedIndex + 1
        ProfileField = cboProfile.SelectedIndex + 1
        qtyField = cboUnits.SelectedIndex + 1
        ImportResources = ChkResources.Checked
        FlattenOutline = chkFlattenOutline.Checked
        ' These two checkboxes are the ones EnableMSP2010 switches on; their checked state is
        ' copied here whether or not they were enabled.
        IncludeInactive = ChkInactive.Checked
        IncludeManual = ChkManual.Checked

        ' Any selected index other than 0 or 1 leaves importType at its previous value.
        Select Case cboimportType.SelectedIndex
            Case 0
                importType = ImportStrategy.Import
            Case 1
                importType = ImportStrategy.UpdateData
        End Select
    End Sub

    Public ReadOnly Property PercentCField() As MPPpercentTypes

        Get
            ' The raw list position is returned as the enum; with resources checked this is 3, the
            ' appended resource entry.
            Return CType(PctCompleteCType.SelectedIndex, MPPpercentTypes)
        End Get
    End Property
    Public ReadOnly Property PercentWField() As MPPpercentTypes
        Get
            Return CType(PctCompleteWType.SelectedIndex, MPPpercentTypes)
        End Get
    End Property
    Public ReadOnly Property PercentQField() As MPPpercentTypes
        Get
            Return CType(PctCompleteQType.SelectedIndex, MPPpercentTypes)
        End Get
    End Property

    Public ReadOnly Property BaselineField() As MPPBaselineType
        Get
            ' Positions 0, 1 and 2 map by value to Baseline, Early and Late.
            Return CType(cboBaselineField.SelectedIndex, MPPBaselineType)
        End Get
    End Property

    Public ReadOnly Property Baseline2Field() As MPPBaselineType
        Get
            Return CType(cboBaseline2Field.SelectedIndex, MPPBaselineType)
        End Get
    End Property

End Class
