' Lets the user pick one of the workbook names supplied by evefile.getEVEBooks and set calculation
' options for it before closing with OK or Cancel. SetupForm must run first: it fills the combo
' box and selects an entry, and that selection raises SelectedIndexChanged, which rebuilds the
' options object and loads the status date from the chosen book. The report-options and
' period-selector dialogs then edit that shared options object. Callers read Cancel, the options
' field and GetFile afterwards.
Imports Microsoft.Office.Interop
Friend Class ValidateFileOptions
	Inherits System.Windows.Forms.Form
	Public Cancel As Boolean
	Public options As New CalculationOptions
	Function SetupForm(ByRef ShowNewBook As Boolean, ByRef caption As String)
		Dim FileName As String
		Dim i As evefile = New evefile
		Dim k As Integer
		Me.Text = caption
		FileName = i.getEVEBooks
		' The names arrive as one colon-separated string. For example, "A:B" adds "A" in the loop
		' and leaves "B" for the check after it. A trailing colon leaves an empty remainder, which
		' is not added.
		k = InStr(1, FileName, ":")
		Do While k > 0
			CboFiles.Items.Add(Microsoft.VisualBasic.Strings.Left(FileName, k - 1))
			FileName = Microsoft.VisualBasic.Strings.Right(FileName, Len(FileName) - k)
			k = InStr(1, FileName, ":")
		Loop
		If Len(FileName) > 0 Then
			CboFiles.Items.Add(FileName)
		End If
		' When there are no names, the form reports this and returns False with Cancel set, so the
		' caller should not show it.
		If CboFiles.Items.Count = 0 Then
			preForm()
			MsgBox("there are no open files.")
			postForm()
			Cancel = True
			DialogResult = Windows.Forms.DialogResult.Cancel
			Return False
		End If
		Dim j As Integer = 0
		For m As Integer = 0 To CboFiles.Items.Count - 1
			If j < Len(CboFiles.Items.Item(m)) * 6 Then j = Len(CboFiles.Items.Item(m)) * 6
			If Not EVEglobals.ExcelApp.ActiveWorkbook Is Nothing Then
				' The match ignores case and surrounding spaces. If several entries match, the
				' last one stays selected.
				If UCase(Trim(CStr(CboFiles.Items.Item(m)))) = UCase(Trim(EVEglobals.ExcelApp.ActiveWorkbook.Name)) Then
					CboFiles.SelectedIndex = m
				End If
			End If
		Next m
		' When no entry matches the active workbook, the first entry is used.
		If CboFiles.SelectedIndex < 0 Then CboFiles.SelectedIndex = 0
		Return True
	End Function
	
	Function GetFile() As evefile
        Dim File As evefile = New evefile
        ' The selected name indexes Excel's Workbooks collection, so it must still name an open
        ' workbook.
        File.SetupBook(EVEglobals.ExcelApp.Workbooks(CboFiles.SelectedItem))
        Return File
    End Function
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Cancel = True
		DialogResult = Windows.Forms.DialogResult.Cancel
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
		Cancel = False
		DialogResult = Windows.Forms.DialogResult.OK
	End Sub
	
	
	Private Sub ReportOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opts.Click
        Dim file As evefile
        Dim r As Calculation = New Calculation
        Dim rop As ReportOptionsLite
        file = GetFile()
        ' Working on a clone keeps the silenceRollups change for this preview load out of the
        ' options handed to the dialog.
        Dim progressOptions As CalculationOptions = options.Clone
        progressOptions.silenceRollups = True
        r.LoadData(file, progressOptions, Nothing, True)
        rop = New ReportOptionsLite(r)
        rop.Options = options
        rop.ShowDialog()
        ' On Cancel, the earlier options stay in place.
        If rop.DialogResult = Windows.Forms.DialogResult.Cancel Then
            rop.Dispose()
            Exit Sub
        End If
        options = rop.Options
        rop.Dispose()
        rop = Nothing
    End Sub

    Private Sub CboFiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboFiles.SelectedIndexChanged
        Application.DoEvents()
        ' Changing the file discards all options chosen so far and reloads the status date from
        ' the newly selected book.
        options = New CalculationOptions
        options.silenceRollups = True
        Me.ValidateEstimateData.Checked = options.EstimateData
        options.calculationtype.writeSettignsString(Me.GetFile().getReportPeriod)
        ReportPeriod.Text = "Status date " & options.calculationtype.printCalculationType
    End Sub

    Private Sub ValidateEstimateData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValidateEstimateData.CheckedChanged
        options.EstimateData = Me.ValidateEstimateData.Checked
    End Sub

    Private Sub ValidateFileOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The checkbox is hidden, but its handler still copies its state into options.
        Me.ValidateEstimateData.Visible = False
    End Sub

    Private Sub SelectReportPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectReportPeriod.Click
        Dim f As New PeriodSelector
        f.Calc = options.calculationtype
        ' On Cancel, the calculation type and the status-date label are left unchanged.
        If f.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            f.Dispose()
            Exit Sub
        End If
        options.calculationtype = f.Calc
        f.Dispose()
        ReportPeriod.Text = "Status date " & options.calculationtype.printCalculationType
    End Sub
End Class
