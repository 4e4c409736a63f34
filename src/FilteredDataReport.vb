' Lists the filtered tasks on a sheet, one row per task, under a bold, underlined heading row with
' a window split. initialise creates one report only when options exist and adds it to both lists.
' The constructor opens a progress form sized to the task count. Setup writes the headings and
' points CurrentRow at the first data row. Each AddTask has the task write itself to that row, and
' Finish completes the report and closes the form.
Imports Excel = Microsoft.Office.Interop.Excel

Friend Class FilteredDataReport
    Inherits PeriodReportBase
    ' ITEMS ON THE OUTPUT FILE
    Protected Const HeadingRow As Integer = 7
    Protected Const dataStart As Integer = 8
    '   REPORT OPTIONS
    Protected options As FilteredDataReportOptions
    Private progressForm As frmProgress

    Public Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, _
                                 ByVal reportoptions As FilteredDataReportOptions, _
                                 ByVal calc As Calculation, _
                                 ByVal reports As Generic.List(Of ReportBase), _
                                 ByVal ByTask As Generic.List(Of ReportBase), _
                                 ByVal wb As Microsoft.Office.Interop.Excel.Workbook)
        ' Only the options object being Nothing blocks the report; its enabled flag is not
        ' consulted here.
        If reportoptions Is Nothing Then Exit Sub
        Dim myreport As FilteredDataReport
        myreport = New FilteredDataReport(GlobalOptions, wb, calc, reportoptions)
        reports.Add(myreport)
        ByTask.Add(myreport)
    End Sub

    Public Overrides Sub Setup()
        Call CreateWorkSheets()
        ' The headings leave columns 19, 20, 25, 30, 32, 41 and 43 blank. Their order must match
        ' the column layout that each task's dumpTask writes.
        DestSheet.Cells(HeadingRow, 1).value = "Project"
        DestSheet.Cells(HeadingRow, 2).value = "Unique ID"
        DestSheet.Cells(HeadingRow, 3).value = "Level"
        DestSheet.Cells(HeadingRow, 4).value = "Summary"
        DestSheet.Cells(HeadingRow, 5).value = "Name"
        DestSheet.Cells(HeadingRow, 6).value = "Early Start"
        DestSheet.Cells(HeadingRow, 7).value = "Early Finish"
        DestSheet.Cells(HeadingRow, 8).value = "Baseline Start"
        DestSheet.Cells(HeadingRow, 9).value = "Baseline Finish"
        DestSheet.Cells(HeadingRow, 10).value = "Baseline2 Start"
        DestSheet.Cells(HeadingRow, 11).value = "Baseline2 Finish"
        DestSheet.Cells(HeadingRow, 12).value = "Late Start"
        DestSheet.Cells(HeadingRow, 13).value = "Late Finish"
        DestSheet.Cells(HeadingRow, 14).value = "%Comp Cost"
        DestSheet.Cells(HeadingRow, 15).value = "BAC"
        DestSheet.Cells(HeadingRow, 16).value = "BAC2"
        DestSheet.Cells(HeadingRow, 17).value = "EAC"
        DestSheet.Cells(HeadingRow, 18).value = "SP"
        DestSheet.Cells(HeadingRow, 21).value = "%Comp Work"
        DestSheet.Cells(HeadingRow, 22).value = "BACW"
        DestSheet.Cells(HeadingRow, 23).value = "BACW2"
        DestSheet.Cells(HeadingRow, 24).value = "EACW"
        DestSheet.Cells(HeadingRow, 26).value = "%Comp Qty"
        DestSheet.Cells(HeadingRow, 27).value = "BACQ"
        DestSheet.Cells(HeadingRow, 28).value = "BACQ2"
        DestSheet.Cells(HeadingRow, 29).value = "EACQ"
        DestSheet.Cells(HeadingRow, 31).value = "Qty. Unit"
        DestSheet.Cells(HeadingRow, 33).value = "WBS"
        DestSheet.Cells(HeadingRow, 34).value = "CA"
        DestSheet.Cells(HeadingRow, 35).value = "OBS"
        DestSheet.Cells(HeadingRow, 36).value = "Resource"
        DestSheet.Cells(HeadingRow, 38).value = "Area/Facility"
        DestSheet.Cells(HeadingRow, 37).value = "Stage/Phase"
        DestSheet.Cells(HeadingRow, 39).value = "User Defined 1"
        DestSheet.Cells(HeadingRow, 40).value = "User Defined 2"
        DestSheet.Cells(HeadingRow, 42).value = "Profile"


        With DestSheet
            ' The bold and border formatting spans columns 1 to 43, one column past the last
            ' heading at 42.
            .Range(.Cells(HeadingRow, 1), .Cells(HeadingRow, 43)).Font.Bold = True
            ' Underline the row of headings and the columns at the end of the columns
            .Range(.Cells(HeadingRow, 1), .Cells(HeadingRow, 43)).Borders( _
                Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
            .Range(.Cells(HeadingRow, 1), .Cells(HeadingRow, 43)).Borders( _
                Excel.XlBordersIndex.xlEdgeBottom).Weight = Excel.XlBorderWeight.xlThin
            .Range(.Cells(HeadingRow, 1), .Cells(HeadingRow, 43)).Borders( _
                Excel.XlBordersIndex.xlEdgeBottom).Color = RGB(0, 0, 0)
        End With

        ' Splits the window at the heading row, so the seven top rows stay above the split.
        Call Utils.splitWindow(DestSheet, HeadingRow, 0)


        CurrentRow = dataStart
    End Sub

    Public Overrides Sub AddTask(ByVal currenttask As PeriodDataBase)
        ' The cast throws InvalidCastException for any PeriodDataBase that is not a task. Rows are
        ' written in the order tasks arrive.
        CType(currenttask, task).dumpTask(CurrentRow, DestSheet)
        CurrentRow = CurrentRow + 1
    End Sub

    Public Overrides Sub Finish()
        FinishReport()
        ' Forces the bar to its maximum whatever value it has reached.
        progressForm.ProgressBar1.Value = progressForm.ProgressBar1.Maximum
        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)
    End Sub

    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, _
                   ByRef wb As Microsoft.Office.Interop.Excel.Workbook, _
                   ByRef currentCalc As Calculation, _
                   ByVal reportoptions As FilteredDataReportOptions)
        ' Unlike the graph reports, this class assigns the options, calculation and workbook
        ' itself after calling the parameterless base constructor.
        MyBase.new()
        GlobalReportOpts = GlobalOptions
        options = reportoptions
        ReportName = "Filtered Data Report"
        DestSheetName = "FDR"
        Calc = currentCalc
        DestBook = wb
        ' Called only after ReportName and DestSheetName are set.
        Call FinaliseReportName()
        'display form
        progressForm = progressWindowLocation.GetSharedInstance.NewWindow(ReportName)
        progressForm.Show()
        ' The maximum is one unit per task in the calculation, with a step of 1.
        progressForm.ProgressBar1.Maximum = Calc.TaskCount
        progressForm.ProgressBar1.Step = 1
    End Sub
End Class
