' Builds the Commitments worksheet. initialise registers a report only when the commitments
' options ask for it. Setup creates a root Grouping keyed on CA and opens a progress meter,
' AddTask feeds each task into that grouping, and Finish writes a header row, one row per CA group
' and the page settings. Setup must run before AddTask and Finish, because group and progress are
' only created there. The constructor sets DataFile before Setup uses it.
Option Strict On

Friend Class CommitmentsReport
    Inherits PeriodReportBase

    ''' <summary>
    ''' Values are 1-based Excel column numbers, so each member fixes where its column appears in
    ''' both the header row and the data rows.
    ''' </summary>
    Enum Cols
        CA = 1
        Description = 2
        BAC = 3
        PCOM = 4
        SCOM = 5
        ACOM = 6
        CBV = 7
        CSV = 8

    End Enum

    Private progress As ProgressMeter

    ''' <summary>
    ''' Returns without adding anything when the commitments options are Nothing or myCostOptions is
    ''' False; otherwise the same instance goes into both lists.
    ''' </summary>
    Public Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, ByVal reports As List(Of ReportBase), ByVal reportgrouping As List(Of ReportBase), ByVal calcdata As Calculation, ByVal wb As Microsoft.Office.Interop.Excel.Workbook)

        If GlobalOptions.commitmentsReportOpts Is Nothing Then
            Return
        End If


        If GlobalOptions.commitmentsReportOpts.myCostOptions = True Then
            Dim newrep As New CommitmentsReport(GlobalOptions, calcdata, wb)
            reports.Add(newrep)
            reportgrouping.Add(newrep)


        End If


    End Sub

    Overrides Sub AddTask(ByVal currentTask As PeriodDataBase)

        group.addtask(currentTask)

    End Sub

    Private group As Grouping
    Private DataFile As evefile

    Public Overrides Sub Finish()
        ' Row 8 holds the header; the RepeatHeadingRows call below uses the same row, so both must
        ' change together.
        Me.CurrentRow = 8

        CType(Me.DestSheet.Cells(CurrentRow, Cols.CA), Microsoft.Office.Interop.Excel.Range).Value = "CA"
        CType(Me.DestSheet.Cells(CurrentRow, Cols.Description), Microsoft.Office.Interop.Excel.Range).Value = "Description"
        CType(Me.DestSheet.Cells(CurrentRow, Cols.BAC), Microsoft.Office.Interop.Excel.Range).Value = "BAC"
        CType(Me.DestSheet.Cells(CurrentRow, Cols.PCOM), Microsoft.Office.Interop.Excel.Range).Value = "PCOM"
        CType(Me.DestSheet.Cells(CurrentRow, Cols.SCOM), Microsoft.Office.Interop.Excel.Range).Value = "SCOM"
        CType(Me.DestSheet.Cells(CurrentRow, Cols.ACOM), Microsoft.Office.Interop.Excel.Range).Value = "ACOM"
        CType(Me.DestSheet.Cells(CurrentRow, Cols.CBV), Microsoft.Office.Interop.Excel.Range).Value = "CBV"
        CType(Me.DestSheet.Cells(CurrentRow, Cols.CSV), Microsoft.Office.Interop.Excel.Range).Value = "CSV"

        Utils.splitWindow(DestSheet, CurrentRow, 2)


        CurrentRow += 1

        ' Data rows start on row 9, directly beneath the header, and each CA written advances
        ' CurrentRow by one.
        DumpGrouping(group)


        FinishReport()
        Misc.RepeatHeadingRows(Me.DestSheet, 8, 8)
        progress.Completed()
        progress.Close()

    End Sub

    Protected Sub DumpGrouping(ByVal currentGroup As Grouping)


        ' Only the level-0 root is descended into; any other group is printed as a single row and
        ' its children are not visited, so each child of the root yields one row.
        If currentGroup.groupingLevel = 0 Then
            For Each child As Grouping In currentGroup.children.Values
                DumpGrouping(child)
            Next
        Else
            DumpCA(currentGroup)

        End If
    End Sub
    Protected Sub DumpCA(ByVal currentGroup As Grouping)

        CType(DestSheet.Cells(CurrentRow, Cols.CA), Microsoft.Office.Interop.Excel.Range).Value = currentGroup.CA
        Utils.formatCells(CType(DestSheet.Cells(CurrentRow, Cols.CA), Microsoft.Office.Interop.Excel.Range), 32)
        CType(DestSheet.Cells(CurrentRow, Cols.Description), Microsoft.Office.Interop.Excel.Range).Value = currentGroup.task_Renamed
        Utils.formatCells(CType(DestSheet.Cells(CurrentRow, Cols.Description), Microsoft.Office.Interop.Excel.Range), 32)

        ' Every Print call gets the status period as both of its period arguments and writes
        ' straight into the cell for its column.
        currentGroup.PrintBAC(valueType.typeCost, Calc.statusPeriod(), Calc.statusPeriod(), CType(Me.DestSheet.Cells(CurrentRow, Cols.BAC), Microsoft.Office.Interop.Excel.Range))
        currentGroup.PrintPCOMdate(Calc.statusPeriod(), Calc.statusPeriod(), CType(Me.DestSheet.Cells(CurrentRow, Cols.PCOM), Microsoft.Office.Interop.Excel.Range))
        currentGroup.PrintSCOMdate(True, Calc.statusPeriod(), Calc.statusPeriod(), CType(DestSheet.Cells(CurrentRow, Cols.SCOM), Microsoft.Office.Interop.Excel.Range))
        currentGroup.PrintACOMdate(Calc.statusPeriod(), Calc.statusPeriod(), CType(Me.DestSheet.Cells(CurrentRow, Cols.ACOM), Microsoft.Office.Interop.Excel.Range))
        currentGroup.PrintCBV(True, Calc.statusPeriod(), Calc.statusPeriod(), CType(Me.DestSheet.Cells(CurrentRow, Cols.CBV), Microsoft.Office.Interop.Excel.Range))
        currentGroup.PrintCSV(True, Calc.statusPeriod(), Calc.statusPeriod(), CType(Me.DestSheet.Cells(CurrentRow, Cols.CSV), Microsoft.Office.Interop.Excel.Range))

        CurrentRow += 1

    End Sub


    Public Overrides Sub Setup()
        Dim tc As New Stack(Of CAfieldType)

        tc.Push(CAfieldType.CA) ' Then by CA

        ' The root is built with level 0, which is what DumpGrouping treats as the node to recurse
        ' through rather than print.
        group = New Grouping(tc, CAfieldType.None, "", 0, Nothing, DataFile, Calc)
        CreateWorkSheets()

        progress = ProgressManager.GetSharedInstance.CreateProgressMeter("Commitments Report")
        ' The meter is set to 1 of 5 here and only marked completed and closed at the end of
        ' Finish.
        progress.SetMax(5)
        progress.SetCurrentProgress(1)

    End Sub


    Public Sub New(ByVal options As GlobalReportOptions, ByVal calc As Calculation, ByVal destbook As Microsoft.Office.Interop.Excel.Workbook)
        MyBase.New(options, calc, destbook, PeriodReportType.ByWBS)
        ' DataFile is taken from the calculation here because Setup passes it into the root
        ' Grouping.
        Me.DataFile = calc.datafile
        HideGridlines = False
        DestSheetName = "Commitments"
        ReportName = "Commitments Report"

        Me.FinaliseReportName()

    End Sub


End Class
