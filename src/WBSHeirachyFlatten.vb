''' <summary>
''' Writes each task back into the source file's own datasheet, one row per task. Setup must run
''' first: it erases the existing data and puts the next row at 2.
''' </summary>
Friend Class WBSHeirachyFlatten
    Inherits PeriodReportBase
    Dim source As evefile

    Public Overrides Sub AddTask(ByVal currenttask As PeriodDataBase)
        ' This is an implicit narrowing cast, so any object that is not a task raises
        ' InvalidCastException.
        Dim task1 As task = currenttask
        task1.dumpTask(CurrentRow, source.datasheet)
        'we add a dummy resource
        source.datasheet.Cells(CurrentRow, 3).value = "1"
        source.datasheet.Cells(CurrentRow, 4).value = "No"
        CurrentRow = CurrentRow + 1
    End Sub

    Public Overrides Sub Setup()
        source.eraseData()
        ZeroTasks = True
        CurrentRow = 2
    End Sub
    Public Overrides Sub Finish()
        'nothing to do here
    End Sub
    Public Sub New(ByVal sourceFile As evefile, ByVal calc As Calculation)
        MyBase.New(Nothing, calc, sourceFile.Workbook, PeriodReportType.ByWBS)
        source = sourceFile
        HideGridlines = True
        supressHeadings = False
    End Sub
End Class
