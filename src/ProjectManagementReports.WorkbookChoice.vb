' Lets the user pick an open Excel workbook as the project source and prepares report settings
' from it. Choosing a file resets the calculation options from that workbook's report period and
' runs recalculate, which loads its data into a new Calculation kept in tmpCalc. The report
' options dialog edits the same options and runs recalculate again. A workbook whose data has
' errors is dropped from the list, or the dialog is cancelled if it was the only one. After a good
' load the destination list, the archived-sheet list and the escalation report follow the chosen
' workbook.
Imports Excel = Microsoft.Office.Interop.Excel

Partial Class ProjectManagementReports
    Inherits System.Windows.Forms.Form

    Public WithEvents chkWRKcdrBACorig As System.Windows.Forms.CheckBox
    Public WithEvents chkWRKcdrAV As System.Windows.Forms.CheckBox
    Public WithEvents chkQTYcdrBACorig As System.Windows.Forms.CheckBox
    Public WithEvents chkQtycdrAV As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Each call wraps the workbook named by the selected item in a new evefile.
    ''' </summary>
    Public Function GetFile() As evefile
        GetFile = New evefile
        GetFile.SetupBook(EVEglobals.ExcelApp.Workbooks(CboFiles.SelectedItem))
    End Function

    Private Sub recalculate()
        Dim tmpDataFile = GetFile()
        tmpCalc = New Calculation
        GC.Collect()
        GC.WaitForPendingFinalizers()

        Dim n As Integer
        Dim sheet As Excel.Worksheet
        Dim currentFileIndex As Integer
        Dim errorList As ErrorList
        Dim cloneOptions As CalculationOptions

        ' Rollups are silenced only on a clone, so the form's own options stay unchanged;
        ' calculationtype is then taken from the original.
        cloneOptions = options.Clone
        cloneOptions.silenceRollups = True
        cloneOptions.calculationtype = options.calculationtype

        errorList = tmpCalc.LoadData(tmpDataFile, cloneOptions, Nothing, True)
        If errorList.HasErrors Then
            ' With just one file listed there is nothing to fall back to, so the dialog is
            ' cancelled.
            If CboFiles.Items.Count = 1 Then
                Utils.preform()
                MsgBox("The project in """ & CboFiles.SelectedItem.ToString & """ has errors.  Run ""Validate Project Data"" to identify the problem." & vbCrLf & "There are no valid project files open")
                Utils.postform()
                tmpCalc = Nothing
                DialogResult = System.Windows.Forms.DialogResult.Cancel
            Else
                Utils.preform()
                MsgBox("The project in """ & CboFiles.SelectedItem.ToString & """ has errors.  Run ""Validate Project Data"" to identify the problem." & vbCrLf & "Removing this project from the list of active projects")
                Utils.postform()
                tmpCalc = Nothing
                currentFileIndex = CboFiles.SelectedIndex
                CboFiles.Items.RemoveAt(currentFileIndex)

                ' Keeps the selection in range, e.g. with 3 files and the last (index 2) removed,
                ' 2 remain and index 1 is chosen; setting SelectedIndex normally raises
                ' CboFiles_SelectedIndexChanged, loading that file next.
                If CboFiles.Items.Count - 1 < currentFileIndex Then
                    CboFiles.SelectedIndex = CboFiles.Items.Count - 1
                Else
                    CboFiles.SelectedIndex = currentFileIndex
                End If
            End If
            Exit Sub
        End If

        ' Item 0 is the fallback, so the search starts at 1 and selects a destination whose name
        ' matches the source file.
        If cboDestFile.Items.Count > 0 Then
            cboDestFile.SelectedIndex = 0
            For n = 1 To cboDestFile.Items.Count - 1
                If cboDestFile.Items(n).ToString = CboFiles.SelectedItem.ToString Then
                    cboDestFile.SelectedIndex = n
                    Exit For
                End If
            Next
        End If

        'Project Variation Reports
        PVRlastSheet.Items.Clear()
        For Each sheet In tmpDataFile.Workbook.Worksheets
            ' Sheets are matched by name prefix, so numbered archive copies all qualify.
            If Strings.Left(sheet.Name, "Archived Project Controls".Length) = "Archived Project Controls" Then
                PVRlastSheet.Items.Add(sheet.Name)
            End If
        Next
        ' Without an archived sheet the variation report cannot run, so it is unchecked and
        ' locked.
        If PVRlastSheet.Items.Count = 0 Then
            EnableProjectVariation.Checked = False
            EnableProjectVariation.Enabled = False
        Else
            EnableProjectVariation.Enabled = True
            PVRlastSheet.SelectedIndex = 0
        End If

        showEscalationReport(Not tmpDataFile.Escalation Is Nothing)
    End Sub

    Private Sub CboFiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboFiles.SelectedIndexChanged
        System.Windows.Forms.Application.DoEvents()
        options = New CalculationOptions
        options.calculationtype.writeSettignsString(GetFile.getReportPeriod)

        recalculate()

        If tmpCalc Is Nothing Then Exit Sub
    End Sub

    Private Sub CmdReportOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReportOptions.Click
        Dim dlg As ReportOptions
        dlg = New ReportOptions(tmpCalc)
        dlg.Options = options
        dlg.ShowDialog()
        ' A cancelled dialog leaves the current options and calculation untouched.
        If dlg.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
            dlg.Dispose()
            Exit Sub
        End If

        ' Accepted options replace the form's options and the data is reloaded with them.
        options = dlg.Options
        dlg.Dispose()
        dlg = Nothing
        recalculate()
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
