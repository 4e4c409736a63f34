' Dialog that gathers project import settings into the public options object. Load picks default
' entries, EnableMSP2010 is what turns on the inactive and manual checkboxes, and ProjectName
' pre-fills the name box. Ticking resources swaps the quantity combos for the resource-code combo
' and adds a leading resource row to each percent combo, which moves the PreNumberFieldRows
' boundary. On OK, combo positions become one-based field numbers, and the Percent properties turn
' percent selections into MPXMLpercentTypes values using that boundary. The caller reads options
' once the dialog closes.
Partial Friend Class MPXMLImportOptions
    ''' <summary>
    ''' Within this class, only cmdOK_Click writes to this object, so it holds defaults until OK is
    ''' clicked.
    ''' </summary>
    Public options As New MPXMLoptions

    Public Sub EnableMSP2010()
        ChkInactive.Enabled = True
        ChkManual.Enabled = True
    End Sub
    Public Sub ProjectName(ByVal value As String)
        projName.Text = value
    End Sub
    Private Sub ProjectImportOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each index must exist in its combo's item list, or setting SelectedIndex throws.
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
        cboResourceCode.SelectedIndex = 0
        PctCompleteCType.SelectedIndex = 0
        PctCompleteWType.SelectedIndex = 1
        PctCompleteQType.SelectedIndex = 2
        Baseline.SelectedIndex = 0
        Baseline2.SelectedIndex = 1

    End Sub
    Private Sub ChkResources_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkResources.CheckedChanged
        cboBACQ.Enabled = Not ChkResources.Checked
        cboEACQ.Enabled = Not ChkResources.Checked
        cboUnits.Enabled = Not ChkResources.Checked
        cboResourceCode.Enabled = ChkResources.Checked

        ' The current picks are saved before the insert so that unticking can restore them.
        ' Inserting at 0 pushes every item down one place, so PreNumberFieldRows goes from 3 to 4
        ' to keep marking where numeric fields begin.
        If ChkResources.Checked Then
            oldPercentCindex = PctCompleteCType.SelectedIndex
            oldPercentWindex = PctCompleteWType.SelectedIndex
            oldPercentQindex = PctCompleteQType.SelectedIndex
            PctCompleteCType.Items.Insert(0, "Resource Percent Complete")
            PctCompleteWType.Items.Insert(0, "Resource Percent Complete")
            PctCompleteQType.Items.Insert(0, "Resource Percent Complete")
            PctCompleteCType.SelectedIndex = 0
            PctCompleteWType.SelectedIndex = 0
            PctCompleteQType.SelectedIndex = 0
            PreNumberFieldRows = PreNumberFieldRows + 1
        Else
            ' This removes the row added when the box was ticked, which relies on the checked
            ' state alternating on each change.
            PctCompleteCType.Items.RemoveAt(0)
            PctCompleteWType.Items.RemoveAt(0)
            PctCompleteQType.Items.RemoveAt(0)
            PctCompleteCType.SelectedIndex = oldPercentCindex
            PctCompleteWType.SelectedIndex = oldPercentWindex
            PctCompleteQType.SelectedIndex = oldPercentQindex
            PreNumberFieldRows = PreNumberFieldRows - 1
        End If

    End Sub

    Private oldPercentCindex As Integer = 0
    Private oldPercentWindex As Integer = 0
    Private oldPercentQindex As Integer = 0
    ''' <summary>
    ''' Number of leading non-numeric rows in each percent combo: 3 normally, 4 while resources are
    ''' ticked.
    ''' </summary>
    Private PreNumberFieldRows As Integer = 3

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Combo positions are zero-based, but the fields are one-based, so picking the first entry
        ' stores field 1.
        options.SPField = cboSP.SelectedIndex + 1
        options.BACQField = cboBACQ.SelectedIndex + 1
        options.BACQ2Field = cboBACQ.SelectedIndex + 1
        options.EACQField = cboEACQ.SelectedIndex + 1
        options.CAField = cboCA.SelectedIndex + 1
        options.OBSField = cboOBS.SelectedIndex + 1
        options.StageField = cboStage.SelectedIndex + 1
        options.AreaField = cboArea.SelectedIndex + 1
        options.UserDefined1Field = cboUser1.SelectedIndex + 1
        options.UserDefined2Field = cboUser2.SelectedIndex + 1
        options.ProfileField = cboProfile.SelectedIndex + 1
        options.QtyUnitfield = cboUnits.SelectedIndex + 1
        options.Resources = ChkResources.Checked
        options.FlattenHeirachy = chkFlattenOutline.Checked
        options.includeInactive = ChkInactive.Checked
        options.includeManual = ChkManual.Checked
        options.PercentCField = PercentCField
        If options.PercentCField = MPXMLpercentTypes.PercentNumber Then
            ' The numeric field number counts from the first numeric row. For example, with 3
            ' leading rows and index 5 selected, the result is 5 - 3 + 1 = 3.
            options.PercentCNumeric = PctCompleteCType.SelectedIndex - PreNumberFieldRows + 1
        End If
        options.PercentWField = PercentWField
        If options.PercentWField = MPXMLpercentTypes.PercentNumber Then
            options.PercentWNumeric = PctCompleteWType.SelectedIndex - PreNumberFieldRows + 1
        End If
        options.PercentQField = PercentQField
        If options.PercentQField = MPXMLpercentTypes.PercentNumber Then
            options.PercentQNumeric = PctCompleteQType.SelectedIndex - PreNumberFieldRows + 1
        End If

        options.projectname = projName.Text
        ' Baselines are stored as raw zero-based indexes without the +1.
        options.baseline1 = Baseline.SelectedIndex
        options.baseline2 = Baseline2.SelectedIndex
        ' Any index other than 0 to 2 (such as -1 when nothing is selected) leaves
        ' resourceCodeField unchanged, and the import-type select below works the same way.
        Select Case cboResourceCode.SelectedIndex
            Case 0
                options.resourceCodeField = ResourceCode.Code
            Case 1
                options.resourceCodeField = ResourceCode.Name
            Case 2
                options.resourceCodeField = ResourceCode.UID
        End Select
        Select Case cboimportType.SelectedIndex
            Case 0
                options.importtype = ImportStrategy.Import
            Case 1
                options.importtype = ImportStrategy.UpdateData
        End Select
    End Sub

    ''' <summary>
    ''' An index at or past the boundary means a numeric field. With 3 leading rows, indexes 0 to 2
    ''' map to enum values 1 to 3. With 4 rows, the resource row at index 0 maps to 0 and the rest
    ''' keep values 1 to 3, so index 1 with resources ticked equals index 0 without.
    ''' </summary>
    Private ReadOnly Property PercentCField() As MPXMLpercentTypes
        Get
            If PctCompleteCType.SelectedIndex >= PreNumberFieldRows Then
                Return MPXMLpercentTypes.PercentNumber
            ElseIf PreNumberFieldRows = 3 Then

                Return PctCompleteCType.SelectedIndex + 1

            Else
                Return PctCompleteCType.SelectedIndex
            End If
        End Get
    End Property
    ''' <summary>
    ''' Uses the same mapping as PercentCField, applied to the W combo.
    ''' </summary>
    Private ReadOnly Property PercentWField() As MPXMLpercentTypes
        Get
            If PctCompleteWType.SelectedIndex >= PreNumberFieldRows Then
                Return MPXMLpercentTypes.PercentNumber
            ElseIf PreNumberFieldRows = 3 Then

                Return PctCompleteWType.SelectedIndex + 1

            Else
                Return PctCompleteWType.SelectedIndex
            End If
        End Get
    End Property
    ''' <summary>
    ''' Uses the same mapping as PercentCField, applied to the Q combo.
    ''' </summary>
    Private ReadOnly Property PercentQField() As MPXMLpercentTypes
        Get
            If PctCompleteQType.SelectedIndex >= PreNumberFieldRows Then
                Return MPXMLpercentTypes.PercentNumber
            ElseIf PreNumberFieldRows = 3 Then

                Return PctCompleteQType.SelectedIndex + 1

            Else
                Return PctCompleteQType.SelectedIndex
            End If
        End Get
    End Property

End Class
