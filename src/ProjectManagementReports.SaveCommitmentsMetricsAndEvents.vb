' Collects the report choices on the project management reports dialog and turns them into option
' objects stored on GlobalReportOpts. When OK is clicked, cmdOK_Click calls the save function of
' every enabled report. Each of those functions checks its controls, builds its options object and
' assigns it to GlobalReportOpts only when the checks pass; problems are reported with a message
' box. The Load handler restores the last saved control state, then resets the report switches and
' fills the destination and source file lists. The destination handler depends on the fixed item
' order of those lists, and the remaining handlers keep dependent controls in step and pick the
' calculation period.
Option Strict On
Option Explicit On

Imports System.Windows.Forms

Partial Class ProjectManagementReports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False, leaving GlobalReportOpts untouched, when the loaded calculation holds
    ''' historic data while historical mode is on, or when the finalised options report that nothing
    ''' is selected. Only the cost slot of the options is filled from the form.
    ''' </summary>
    Private Function SaveCommitmentsGraphOptions() As Boolean
        Dim myopts As New CommitmentsGraphOptions
        If tmpCalc.haveHistoric And options.historical = True Then
            MsgBox("Commitments Graph and report can not be run with historical data")
            Return False
        End If
        myopts(valueType.typeCost).PCOM = GetCheckboxValue(chkCSTcomGrPCOM)
        myopts(valueType.typeCost).ACOM = GetCheckboxValue(chkCSTcomGrACOM)
        myopts(valueType.typeCost).SCOM_E = GetCheckboxValue(chkCSTcomGrSCOM_E)
        myopts(valueType.typeCost).SCOM_L = GetCheckboxValue(chkCSTcomGrSCOM_L)

        myopts.FinaliseOptions()
        If Not myopts.OptionsExist Then
            MsgBox("Commitments graph is selected but no options are selected.")
            Return False
        End If
        GlobalReportOpts.CommitmentsGraphOpts = myopts
        Return True
    End Function

    ''' <summary>
    ''' Builds the management reserve graph options from cost checkboxes only. If the graph is not
    ''' enabled it returns True without storing anything, so a caller counts that as success.
    ''' </summary>
    Private Function SaveManagementReserveGraphOptions() As Boolean
        Dim myopts As New ManagementReserveGraphOptions

        If Not EnableManagementReserveGraph.Checked Then Return True
        myopts(valueType.typeCost).EV_E = GetCheckboxValue(cstmrEV_E)
        myopts(valueType.typeCost).EV_L = GetCheckboxValue(cstmrEV_L)
        myopts(valueType.typeCost).AC_E = GetCheckboxValue(cstmrAC_E)
        myopts(valueType.typeCost).AC_L = GetCheckboxValue(cstmrAC_L)
        myopts(valueType.typeCost).PV = GetCheckboxValue(cstmrPV)
        myopts(valueType.typeCost).AV = GetCheckboxValue(cstmrAV)
        myopts(valueType.typeCost).NV = GetCheckboxValue(cstmrNV)
        myopts(valueType.typeCost).VR = GetCheckboxValue(cstmrVR)
        myopts(valueType.typeCost).BAC = GetCheckboxValue(cstmrBAC)
        myopts(valueType.typeCost).EAC = GetCheckboxValue(cstmrEAC)
        myopts(valueType.typeCost).MR = GetCheckboxValue(cstmrMGR)
        myopts(valueType.typeCost).RMR3_E = GetCheckboxValue(cstmrRMR3_E)
        myopts(valueType.typeCost).RMR3_L = GetCheckboxValue(cstmrRMR3_L)
        myopts(valueType.typeCost).CV_E = GetCheckboxValue(cstmrCV_E)
        myopts(valueType.typeCost).CV_L = GetCheckboxValue(cstmrCV_L)
        myopts(valueType.typeCost).BAC_RMR3_E = GetCheckboxValue(cstmrBACRMR3_E)
        myopts(valueType.typeCost).BAC_RMR3_L = GetCheckboxValue(cstmrBACRMR3_L)
        myopts(valueType.typeCost).RMR2 = GetCheckboxValue(cstmrRMR2)
        myopts(valueType.typeCost).RMR1 = GetCheckboxValue(cstmrRMR1)
        myopts(valueType.typeCost).BAC_RMR2 = GetCheckboxValue(cstmrBACRMR2)
        myopts(valueType.typeCost).BAC_RMR1 = GetCheckboxValue(cstmrBACRMR1)

        myopts.FinaliseOptions()
        If Not myopts.OptionsExist Then
            MsgBox("Management Reserve graph is selected, but no options are selected")
            Return False
        End If
        GlobalReportOpts.ManagementReserveGraphOpts = myopts
        Return True
    End Function

    ''' <summary>
    ''' Unlike the graph options, the metrics selections come straight from checkbox states and
    ''' combo positions, with no FinaliseOptions step before the OptionsExist check.
    ''' </summary>
    Private Function SaveMetricsReportOptions() As Boolean
        Dim myopts As New MetricsReportOptions

        myopts.cost = MetricCost.Checked
        myopts.work = MetricWork.Checked
        myopts.qty = MetricQty.Checked
        myopts.IncludeTotals = MetricsTotals.Checked
        myopts.IncludePercents = MetricsPercent.Checked
        ' These casts turn combo positions directly into enum values, so the items in MetricType,
        ' MetricRowField and MetricColField must stay in the same order as the members of
        ' MetricsReportOptions.Metrics and CAfieldType.
        myopts.ReportMetric = CType(MetricType.SelectedIndex, MetricsReportOptions.Metrics)
        myopts.row = CType(MetricRowField.SelectedIndex, CAfieldType)
        myopts.col = CType(MetricColField.SelectedIndex, CAfieldType)
        If Not myopts.OptionsExist Then
            MsgBox("Metrics report is selected, but no options are selected.")
            Return False
        End If
        GlobalReportOpts.MetricsReportOpts = myopts
        Return True
    End Function

    ''' <summary>
    ''' Shares the historic-data refusal with the commitments graph, and sets the cost options on
    ''' before asking whether any options exist.
    ''' </summary>
    Private Function SaveCommitmentsReportOptions() As Boolean
        Dim myopts As New commitmentsReportOptions

        If tmpCalc.haveHistoric And options.historical = True Then
            MsgBox("Commitments Graph and report can not be run with historical data")
            Return False
        End If
        myopts.myCostOptions = True
        If Not myopts.OptionsExist Then
            MsgBox("Commitments report selected but no options are selected.")
            Return False
        End If
        GlobalReportOpts.commitmentsReportOpts = myopts
        Return True
    End Function

#Region "changing buttons"


    Private Sub cboDestFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDestFile.SelectedIndexChanged
        ' Index 0 means a new workbook and index 1 means publishing to SharePoint, matching the
        ' two fixed items the Load handler adds first. Any later index is the name of an open
        ' workbook, which is copied into destBookName.
        If cboDestFile.SelectedIndex = 0 Then
            destBookName = ""
        Else
            destBookName = cboDestFile.SelectedItem.ToString
        End If

        ' For the SharePoint entry, destBookName briefly holds the item text and is cleared again
        ' once a URL is accepted.
        If cboDestFile.SelectedIndex = 1 Then
            Dim frm As New frmSharepointURL
            Dim DR As DialogResult
            frm.ShowDialog()
            DR = frm.DialogResult
            If DR = Windows.Forms.DialogResult.Cancel Then
                ' Setting SelectedIndex back to 0 raises this handler again, which clears
                ' destBookName before the URL is cleared here.
                cboDestFile.SelectedIndex = 0
                SharepointURL = ""
            Else
                destBookName = ""
                SharepointURL = frm.URL
            End If
        Else
            SharepointURL = ""
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Each enabled report's save function runs in turn, and because Or does not short-circuit,
    ''' every one of them is called even after an earlier success. The dialog closes with OK when at
    ''' least one returns True, so a report whose options fail their checks is left out while the
    ''' others still run.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim Report As Boolean = False
        If EnableCMR.Checked Then Report = Report Or SaveCMRReportOptions()
        If EnableCommitmentsGraph.Checked Then Report = Report Or SaveCommitmentsGraphOptions()
        If EnableCommitmentsReport.Checked Then Report = Report Or SaveCommitmentsReportOptions()
        If EnableMetricsReport.Checked Then Report = Report Or SaveMetricsReportOptions()
        If EnableManagementReserveGraph.Checked Then Report = Report Or SaveManagementReserveGraphOptions()
        If EnableEscalation.Checked Then Report = Report Or SaveEscalationReportOptions()
        If EnableEscalationSCurve.Checked Then Report = Report Or SaveEscalationSCurveOptions()
        If EnableEscalationHist.Checked Then Report = Report Or SaveEscalationHistOptions()
        If EnableVariationReport.Checked Then Report = Report Or SaveVariationReportOptions()
        If EnableProjectVariation.Checked Then Report = Report Or SaveProjectVariationReportOptions()
        If Not Report Then
            ' Setting DialogResult to None keeps the form open so the selection can be corrected.
            DialogResult = Windows.Forms.DialogResult.None
            MsgBox("No Reports have been selected to run.")
            Exit Sub
        End If
        ' The control state and the marker value 5 are saved together; Load restores the controls
        ' only when it reads that same marker back.
        SaveControls("FRMpmr", Me.Controls, True, True, True)
        SaveSetting("EVEngine", "FRMpmr", "Saved", "5")
        ' tmpCalc is released before the forced collection, so this form no longer holds the
        ' calculation object during it.
        tmpCalc = Nothing
        GC.Collect()
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

#Region "load"

    Private Sub ProjectManagementReports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Buffer As String
        Dim CommaLocation As Integer
        Dim i As Integer
        Dim EVE As New evefile
        Dim bkName As Microsoft.Office.Interop.Excel.Workbook

        ' Controls are restored first, so the assignments below override any restored report
        ' switches and metric combo positions each time the form opens.
        If CInt(GetSetting("EVEngine", "FRMpmr", "Saved", "0")) = 5 Then LoadControls("FRMpmr", Me.Controls, True, True, True)

        EnableCMR.Checked = False
        EnableCommitmentsGraph.Checked = False
        EnableCommitmentsReport.Checked = False
        EnableMetricsReport.Checked = False
        EnableManagementReserveGraph.Checked = False
        EnableVariationReport.Checked = False
        EnableProjectVariation.Checked = False
        EnableEscalation.Checked = False
        EnableEscalationSCurve.Checked = False
        EnableEscalationHist.Checked = False


        MetricType.SelectedIndex = 0
        MetricRowField.SelectedIndex = 0
        MetricColField.SelectedIndex = 1

        ' A fresh GlobalReportOptions is created on every load, so options saved by an earlier run
        ' of the dialog are not reused.
        GlobalReportOpts = New GlobalReportOptions


        ' These two fixed entries must stay at indexes 0 and 1, because
        ' cboDestFile_SelectedIndexChanged gives those positions their special meaning; open Excel
        ' workbooks follow them.
        cboDestFile.Items.Add("[New workbook]")
        cboDestFile.Items.Add("[Publish to Sharepoint]")
        For Each bkName In EVEglobals.ExcelApp.Workbooks
            cboDestFile.Items.Add(bkName.Name)
        Next
        ' Selecting index 0 runs the destination handler, which starts destBookName and
        ' SharepointURL empty.
        cboDestFile.SelectedIndex = 0


        ' getEVEBooks returns names separated by colons, and the loop peels off the text before
        ' each colon. For example, "A.xls:B.xls" yields A.xls and B.xls, while a trailing colon
        ' leaves an empty remainder that is not added.
        Buffer = EVE.getEVEBooks
        CommaLocation = InStr(1, Buffer, ":")
        Do While CommaLocation > 0
            CboFiles.Items.Add(Strings.Left(Buffer, CommaLocation - 1))
            Buffer = Strings.Right(Buffer, Len(Buffer) - CommaLocation)
            CommaLocation = InStr(1, Buffer, ":")
        Loop
        If Len(Buffer) > 0 Then CboFiles.Items.Add(Buffer)
        ' With no files listed, the form cancels itself; preForm and postForm are called around
        ' the message box.
        If CboFiles.Items.Count = 0 Then
            preForm()
            MsgBox("there are no open files.")
            postForm()
            DialogResult = Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If

        ' Preselects the file that matches Excel's active workbook; loading stops if DialogResult
        ' is Cancel once that selection is made.
        For i = 0 To CboFiles.Items.Count - 1
            If EVEglobals.ExcelApp.ActiveWorkbook.Name = CboFiles.Items.Item(i).ToString Then
                CboFiles.SelectedIndex = i
                If DialogResult = Windows.Forms.DialogResult.Cancel Then Exit Sub
            End If
        Next i

        If CboFiles.Items.Count = 0 Then
            preForm()
            MsgBox("there are no open files.")
            postForm()
            DialogResult = Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If

        ' If the active workbook is not in the list, the first listed file is used.
        If CboFiles.SelectedIndex = -1 Then CboFiles.SelectedIndex = 0

        ' Under CreateGroupingType's mapping, index 2 is CA, index 1 is Task and index 0 is None.
        Grouping1.SelectedIndex = 2
        Grouping2.SelectedIndex = 1
        Grouping3.SelectedIndex = 0
        Grouping4.SelectedIndex = 0
        PCHgrouping1.SelectedIndex = 2
        PCHgrouping2.SelectedIndex = 1
        PCHgrouping3.SelectedIndex = 0
        PCHgrouping4.SelectedIndex = 0
        VarGrouping1.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Only real groupings are pushed; a combo left at None adds nothing. The stack therefore holds
    ''' just the chosen levels, with the last one pushed on top.
    ''' </summary>
    Private Sub addGroupingToStack(ByVal source As ComboBox, ByVal groupingstack As Stack(Of CAfieldType))
        Dim newGrouping As CAfieldType = CreateGroupingType(source)
        If newGrouping <> CAfieldType.None Then groupingstack.Push(newGrouping)
    End Sub

    ''' <summary>
    ''' Maps a combo position to a grouping field, so each grouping combo must list its items in
    ''' exactly this order. An unselected combo (-1) or any index above 13 throws.
    ''' </summary>
    Private Function CreateGroupingType(ByVal source As ComboBox) As CAfieldType
        Select Case source.SelectedIndex
            Case 0 : Return CAfieldType.None
            Case 1 : Return CAfieldType.Task
            Case 2 : Return CAfieldType.CA
            Case 3 : Return CAfieldType.OBS
            Case 4 : Return CAfieldType.Resource
            Case 5 : Return CAfieldType.Stage
            Case 6 : Return CAfieldType.Area
            Case 7 : Return CAfieldType.User1
            Case 8 : Return CAfieldType.User2
            Case 9 : Return CAfieldType.Project
            Case 10 : Return CAfieldType.Comitted
            Case 11 : Return CAfieldType.Awarded
            Case 12 : Return CAfieldType.ContractType
            Case 13 : Return CAfieldType.Variation
            Case Else : Throw New Exception("Invalid field")
        End Select
    End Function
#End Region

#Region "period"
    Private Sub CmdPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPeriod.Click
        Dim dlg As New PeriodSelector
        Dim DR As DialogResult

        ' The current calculation type is handed to the period selector and is written back only
        ' when the dialog is not cancelled.
        dlg.Calc = options.calculationtype
        DR = dlg.ShowDialog
        dlg.Dispose()
        If DR = Windows.Forms.DialogResult.Cancel Then Exit Sub
        options.calculationtype = dlg.Calc
    End Sub
#End Region

#Region "changing buttons"

    ''' <summary>
    ''' The SP checkbox can be ticked only while the report is enabled; disabling it also clears the
    ''' tick, so an unavailable choice does not stay selected.
    ''' </summary>
    Private Sub chkCSTpvrEnabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCSTpvrEnabled.CheckedChanged
        chkCSTpvrSP.Enabled = chkCSTpvrEnabled.Checked

        If Not chkCSTpvrSP.Enabled Then chkCSTpvrSP.Checked = False
    End Sub

    ''' <summary>
    ''' The create button and the three escalation boxes are shown alternately: passing True hides
    ''' the button and reveals the report options.
    ''' </summary>
    Private Sub showEscalationReport(ByVal show As Boolean)
        CreateEscalation.Visible = Not show
        EscalationReportBox.Visible = show
        EscalationSCurveBox.Visible = show
        EscalationHistBox.Visible = show
    End Sub

    ''' <summary>
    ''' Creates the escalation sheets in the file returned by GetFile, then reveals the escalation
    ''' report options.
    ''' </summary>
    Private Sub CreateEscalation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateEscalation.Click
        Dim CalcFile As evefile

        CalcFile = GetFile()
        CalcFile.CreateEscalationSheets()
        showEscalationReport(True)
    End Sub
#End Region
End Class
