' Builds an Excel sheet named "Project Controls" with one row per task, showing earned-value
' figures for cost, work and quantity side by side, mostly as live formulas so that actuals,
' estimates to complete and a factor f can be edited in the sheet. The shared initialise builds
' the report and adds it to both report lists, unless no options are given or the user declines to
' replace an existing sheet. Setup must run first: it makes the sheet, writes the headings and
' sets CurrentRow to 2. Each AddTask call then fills CurrentRow and moves down one row, and Finish
' runs last because it formats columns up to CurrentRow and protects the sheet. With
' ScheduleOfRates on, each row also gets rate columns, and its cost cells are rewritten as work or
' quantity times a rate.
Imports Excel = Microsoft.Office.Interop.Excel

Class ProjectControlSheet : Inherits PeriodReportBase

    ''' <summary>
    ''' Factory entry point. Nothing is created when reportoptions is Nothing, and nothing is
    ''' registered when the constructor set cancel because the user kept the old sheet. The same
    ''' instance is added to both reports and ByTask.
    ''' </summary>
    Public Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, ByVal reportoptions As ProjectControlsSheetOption, ByVal calcdata As Calculation, ByVal reports As List(Of ReportBase), ByVal ByTask As List(Of ReportBase), ByVal wb As Excel.Workbook)
        If reportoptions Is Nothing Then Exit Sub
        Dim summaryreport As New ProjectControlSheet(GlobalOptions, calcdata, wb, reportoptions, PeriodReportType.ByWBS)
        If summaryreport.cancel = True Then Exit Sub

        ' Only reached when the user agreed to the delete, or no sheet of that name existed.
        reports.Add(summaryreport)
        ByTask.Add(summaryreport)

    End Sub

    ''' <summary>
    ''' Set in the constructor. Its ScheduleOfRates flag is read in Setup, AddTask and Finish, so it
    ''' must not change between those calls, or the headings, rows and unprotected ranges will not
    ''' match.
    ''' </summary>
    Private repoptions As ProjectControlsSheetOption

    ''' <summary>
    ''' Set to True only when the user answers No to deleting the existing sheet. The constructor
    ''' then exits before the sheet name is set, and initialise drops the object.
    ''' </summary>
    Public cancel As Boolean = False

    Private Const startrow As Integer = 2

    ''' <summary>
    ''' Both writers fill the same CurrentRow, so the increment must come after both. The
    ''' schedule-of-rates pass must run second, because it overwrites cost cells that
    ''' AddControls1Task has just filled.
    ''' </summary>
    Public Overrides Sub AddTask(ByVal currentTask As PeriodDataBase)
        AddControls1Task(currentTask)
        If repoptions.ScheduleOfRates = True Then
            AddControls2Task(currentTask)
        End If
        CurrentRow += 1
    End Sub

    ''' <summary>
    ''' Writes the full row: identity fields, then three parallel blocks for cost, work and
    ''' quantity, then classification fields. Within each block the formulas chain as EV = BAC ×
    ''' AC%C, AC%C = AC / EAC' (0 when EAC' is 0), EAC = AC + ETC, CPI = EV / AC, CPR = 1 / CPI, f =
    ''' 1, ETC' = ETC × f and EAC' = AC + ETC'. For example, with BAC 1000, AC 300, ETC 500 and f 1:
    ''' EAC' = 800, AC%C = 0.375, EV = 375, CPI = 1.25 and CPR = 0.8.
    ''' </summary>
    Public Sub AddControls1Task(ByVal currentTask As PeriodDataBase)
        DestSheet.Cells.Item(CurrentRow, Control1Cols.project).Value = currentTask.Project
        DestSheet.Cells.Item(CurrentRow, Control1Cols.uid).Value = currentTask.UID
        ' The GUID comes through a cast to task. CType throws InvalidCastException when the row's
        ' object is not a task, so every object passed in here must be one.
        DestSheet.Cells.Item(CurrentRow, Control1Cols.guid).Value = CType(currentTask, task).GUID
        DestSheet.Cells.Item(CurrentRow, Control1Cols.level).Value = currentTask.Level
        ' The summary flag is written as the text "Yes" or "No" rather than as a Boolean.
        If currentTask.Summary = True Then
            DestSheet.Cells.Item(CurrentRow, Control1Cols.summary).Value = "Yes"
        Else
            DestSheet.Cells.Item(CurrentRow, Control1Cols.summary).Value = "No"
        End If
        DestSheet.Cells.Item(CurrentRow, Control1Cols.task).Value = currentTask.task_Renamed
        DestSheet.Cells.Item(CurrentRow, Control1Cols.EVPercentCompC).Value = currentTask.RealPercentCompleteC
        DestSheet.Cells.Item(CurrentRow, Control1Cols.EVPercentCompW).Value = currentTask.RealPercentCompleteW
        DestSheet.Cells.Item(CurrentRow, Control1Cols.EVPercentCompQ).Value = currentTask.RealPercentCompleteQ
        DestSheet.Cells.Item(CurrentRow, Control1Cols.Earlystart).Value = currentTask.StartDate
        DestSheet.Cells.Item(CurrentRow, Control1Cols.EarlyFinish).Value = currentTask.EndDate
        ' Each reference is col2Str of a column followed by the row number, so every formula
        ' points only at cells on its own row. It may point at cells filled further down in this
        ' method, because Excel evaluates formulas after all the cells exist.
        DestSheet.Cells.Item(CurrentRow, Control1Cols.EV).Formula = "=" & col2Str(Control1Cols.BAC) & CurrentRow & "*" & col2Str(Control1Cols.ACPercentComp) & CurrentRow
        ' The Print calls are handed the target cell and fill it themselves. The status period is
        ' passed as both period arguments.
        currentTask.PrintBAC(valueType.typeCost, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells.Item(CurrentRow, Control1Cols.BAC))
        DestSheet.Cells.Item(CurrentRow, Control1Cols.BAC2).Value = currentTask.BAC2Value
        ' Percent complete divides by EAC', not EAC, so an edited f flows through to it. Raising f
        ' to 1.2 in the example gives ETC' = 600, EAC' = 900, AC%C = 0.333 and EV = 333.33. The
        ' zero test avoids a #DIV/0! when nothing is left to spend.
        DestSheet.Cells.Item(CurrentRow, Control1Cols.ACPercentComp).Formula = "=if(" & col2Str(Control1Cols.EACnew) & CurrentRow & "=0,0," & col2Str(Control1Cols.AC) & CurrentRow & "/" & col2Str(Control1Cols.EACnew) & CurrentRow & ")"
        currentTask.PrintAC(valueType.typeCost, True, Calc.statusPeriod, Calc.statusPeriod, DestSheet.Cells.Item(CurrentRow, Control1Cols.AC))
        currentTask.PrintETC(valueType.typeCost, True, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells.Item(CurrentRow, Control1Cols.ETC))
        DestSheet.Cells.Item(CurrentRow, Control1Cols.EAC).Formula = "=" & col2Str(Control1Cols.AC) & CurrentRow & "+" & col2Str(Control1Cols.ETC) & CurrentRow
        ' CPI falls back to 1 when AC is 0, which avoids dividing by zero. It also falls back to 1
        ' when ETC is 0, even though AC is known.
        DestSheet.Cells.Item(CurrentRow, Control1Cols.CPI).Formula = "=if(" & col2Str(Control1Cols.AC) & CurrentRow & "=0,1,IF(" & col2Str(Control1Cols.ETC) & CurrentRow & "=0,1," & col2Str(Control1Cols.EV) & CurrentRow & "/" & col2Str(Control1Cols.AC) & CurrentRow & "))"
        ' CPR is the reciprocal of CPI. CPI is 0 only when EV is 0 (BAC or AC%C is 0), and the
        ' guard then shows 1 instead of an error.
        DestSheet.Cells.Item(CurrentRow, Control1Cols.CPR).Formula = "=if(" & col2Str(Control1Cols.CPI) & CurrentRow & "=0,1," & 1 & "/" & col2Str(Control1Cols.CPI) & CurrentRow & ")"

        ' f starts at 1, so ETC' equals ETC and EAC' equals EAC until a user edits f.
        DestSheet.Cells.Item(CurrentRow, Control1Cols.F).Value = 1
        DestSheet.Cells.Item(CurrentRow, Control1Cols.ETCnew).Formula = "=" & col2Str(Control1Cols.ETC) & CurrentRow & "*" & col2Str(Control1Cols.F) & CurrentRow
        DestSheet.Cells.Item(CurrentRow, Control1Cols.EACnew).Formula = "=" & col2Str(Control1Cols.AC) & CurrentRow & "+" & col2Str(Control1Cols.ETCnew) & CurrentRow
        ' ESP scales the SP value written just below by the same cost percent complete that drives
        ' EV.
        DestSheet.Cells.Item(CurrentRow, Control1Cols.ESP).Formula = "=" & col2Str(Control1Cols.SP) & CurrentRow & "*" & col2Str(Control1Cols.ACPercentComp) & CurrentRow
        currentTask.PrintSP(Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells.Item(CurrentRow, Control1Cols.SP))
        ' The work block repeats the cost block's chain on the work columns, with its own f (FW)
        ' and its own percent complete (AC W %C).
        DestSheet.Cells.Item(CurrentRow, Control1Cols.EVW).Formula = "=" & col2Str(Control1Cols.BACW) & CurrentRow & "*" & col2Str(Control1Cols.ACWPercentComp) & CurrentRow
        currentTask.PrintBAC(valueType.typeWork, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells.Item(CurrentRow, Control1Cols.BACW))
        DestSheet.Cells.Item(CurrentRow, Control1Cols.BACW2).Value = currentTask.BACW2value
        DestSheet.Cells.Item(CurrentRow, Control1Cols.ACWPercentComp).Formula = "=if(" & col2Str(Control1Cols.EACWnew) & CurrentRow & "=0,0," & col2Str(Control1Cols.ACW) & CurrentRow & "/" & col2Str(Control1Cols.EACWnew) & CurrentRow & ")"
        currentTask.PrintAC(valueType.typeWork, True, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells.Item(CurrentRow, Control1Cols.ACW))
        currentTask.PrintETC(valueType.typeWork, True, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells.Item(CurrentRow, Control1Cols.ETCW))
        DestSheet.Cells.Item(CurrentRow, Control1Cols.EACW).Formula = "=" & col2Str(Control1Cols.ACW) & CurrentRow & "+" & col2Str(Control1Cols.ETCW) & CurrentRow
        DestSheet.Cells.Item(CurrentRow, Control1Cols.CPIW).Formula = "=if(" & col2Str(Control1Cols.ACW) & CurrentRow & "=0,1,IF(" & col2Str(Control1Cols.ETCW) & CurrentRow & "=0,1," & col2Str(Control1Cols.EVW) & CurrentRow & "/" & col2Str(Control1Cols.ACW) & CurrentRow & "))"
        DestSheet.Cells.Item(CurrentRow, Control1Cols.CPRW).Formula = "=if(" & col2Str(Control1Cols.CPIW) & CurrentRow & "=0,1," & 1 & "/" & col2Str(Control1Cols.CPIW) & CurrentRow & ")"
        DestSheet.Cells.Item(CurrentRow, Control1Cols.FW).Value = 1
        DestSheet.Cells.Item(CurrentRow, Control1Cols.ETCWnew).Formula = "=" & col2Str(Control1Cols.ETCW) & CurrentRow & "*" & col2Str(Control1Cols.FW) & CurrentRow
        DestSheet.Cells.Item(CurrentRow, Control1Cols.EACWnew).Formula = "=" & col2Str(Control1Cols.ACW) & CurrentRow & "+" & col2Str(Control1Cols.ETCWnew) & CurrentRow
        ' The quantity block is the same chain again on the quantity columns. Its percent complete
        ' depends only on quantity actuals and estimates.
        DestSheet.Cells.Item(CurrentRow, Control1Cols.EVQ).Formula = "=" & col2Str(Control1Cols.BACQ) & CurrentRow & "*" & col2Str(Control1Cols.ACQPercentComp) & CurrentRow
        currentTask.PrintBAC(valueType.typeQty, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells.Item(CurrentRow, Control1Cols.BACQ))
        DestSheet.Cells.Item(CurrentRow, Control1Cols.BACQ2).Value = currentTask.BACQ2value
        DestSheet.Cells.Item(CurrentRow, Control1Cols.ACQPercentComp).Formula = "=if(" & col2Str(Control1Cols.EACQnew) & CurrentRow & "=0,0," & col2Str(Control1Cols.ACQ) & CurrentRow & "/" & col2Str(Control1Cols.EACQnew) & CurrentRow & ")"
        currentTask.PrintAC(valueType.typeQty, True, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells.Item(CurrentRow, Control1Cols.ACQ))
        currentTask.PrintETC(valueType.typeQty, True, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells.Item(CurrentRow, Control1Cols.ETCQ))
        DestSheet.Cells.Item(CurrentRow, Control1Cols.EACQ).Formula = "=" & col2Str(Control1Cols.ACQ) & CurrentRow & "+" & col2Str(Control1Cols.ETCQ) & CurrentRow
        DestSheet.Cells.Item(CurrentRow, Control1Cols.CPIQ).Formula = "=if(" & col2Str(Control1Cols.ACQ) & CurrentRow & "=0,1,IF(" & col2Str(Control1Cols.ETCQ) & CurrentRow & "=0,1," & col2Str(Control1Cols.EVQ) & CurrentRow & "/" & col2Str(Control1Cols.ACQ) & CurrentRow & "))"
        DestSheet.Cells.Item(CurrentRow, Control1Cols.CPRQ).Formula = "=if(" & col2Str(Control1Cols.CPIQ) & CurrentRow & "=0,1," & 1 & "/" & col2Str(Control1Cols.CPIQ) & CurrentRow & ")"
        DestSheet.Cells.Item(CurrentRow, Control1Cols.FQ).Value = 1
        DestSheet.Cells.Item(CurrentRow, Control1Cols.ETCQnew).Formula = "=" & col2Str(Control1Cols.ETCQ) & CurrentRow & "*" & col2Str(Control1Cols.FQ) & CurrentRow
        DestSheet.Cells.Item(CurrentRow, Control1Cols.EACQnew).Formula = "=" & col2Str(Control1Cols.ACQ) & CurrentRow & "+" & col2Str(Control1Cols.ETCQnew) & CurrentRow

        ' Descriptive fields are copied straight from the task, with no formulas.
        DestSheet.Cells.Item(CurrentRow, Control1Cols.QtyUnit).Value = currentTask.QtyUnit
        DestSheet.Cells.Item(CurrentRow, Control1Cols.WBS).Value = currentTask.WBS
        DestSheet.Cells.Item(CurrentRow, Control1Cols.CA).Value = currentTask.ReportingField
        DestSheet.Cells.Item(CurrentRow, Control1Cols.OBS).Value = currentTask.OBS
        DestSheet.Cells.Item(CurrentRow, Control1Cols.Resource).Value = currentTask.Resource
        DestSheet.Cells.Item(CurrentRow, Control1Cols.Stage).Value = currentTask.Stage
        DestSheet.Cells.Item(CurrentRow, Control1Cols.Area).Value = currentTask.Area
        DestSheet.Cells.Item(CurrentRow, Control1Cols.User1).Value = currentTask.userdefined1
        DestSheet.Cells.Item(CurrentRow, Control1Cols.User2).Value = currentTask.userdefined2

    End Sub

    ''' <summary>
    ''' Runs only under ScheduleOfRates. It picks a driver for cost: work if the task has work, else
    ''' quantity, else none. Three rates are computed as cost over driver (BAC, BAC2 and EAC). The
    ''' cost BAC, BAC2, AC and ETC cells are then rewritten as driver × rate, so editing AW, ETCW or
    ''' f on a work row changes cost.
    ''' </summary>
    Private Sub AddControls2Task(ByVal currenttask As PeriodDataBase)
        If currenttask.hasWork = True Then
            ' The variables named *cost hold work amounts, the denominators of the rates.
            Dim baccost As Double = currenttask.BAC(Calc.statusPeriod(), valueType.typeWork)
            Dim bac2cost As Double = currenttask.BACW2value
            Dim eaccost As Double = currenttask.EAC(Calc.statusPeriod(), valueType.typeWork)
            ' A zero driver gives a rate of 0 rather than an error, so every cost formula built on
            ' that rate below shows 0.
            If Misc.isZero(baccost) Then
                DestSheet.Cells.Item(CurrentRow, Control2Cols.BACRate).Value = 0
            Else
                ' Example: cost BAC 5000 over work BAC 100 gives a BAC rate of 50, so the BAC cell
                ' becomes BACW × 50 and still shows 5000 until BACW changes.
                DestSheet.Cells.Item(CurrentRow, Control2Cols.BACRate).Value = currenttask.BAC(Calc.statusPeriod(), valueType.typeCost) / baccost
            End If
            If Misc.isZero(bac2cost) Then
                DestSheet.Cells.Item(CurrentRow, Control2Cols.BAC2Rate).Value = 0
            Else
                DestSheet.Cells.Item(CurrentRow, Control2Cols.BAC2Rate).Value = currenttask.BAC2Value / bac2cost
            End If
            If Misc.isZero(eaccost) Then
                DestSheet.Cells.Item(CurrentRow, Control2Cols.EACRate).Value = 0
            Else
                DestSheet.Cells.Item(CurrentRow, Control2Cols.EACRate).Value = currenttask.EAC(Calc.statusPeriod(), valueType.typeCost) / eaccost
            End If
            ' The rates are written as fixed values, not formulas, and formatted as cost because
            ' they are cost per unit of work.
            Misc.formatcostrange(DestSheet.Cells.Item(CurrentRow, Control2Cols.BACRate))
            Misc.formatcostrange(DestSheet.Cells.Item(CurrentRow, Control2Cols.BAC2Rate))
            Misc.formatcostrange(DestSheet.Cells.Item(CurrentRow, Control2Cols.EACRate))

            ' This replaces the figure PrintBAC wrote in AddControls1Task with a formula tied to
            ' the rate column.
            DestSheet.Cells.Item(CurrentRow, Control1Cols.BAC).Formula = "=" & col2Str(Control1Cols.BACW) & CurrentRow & "*" & col2Str(Control2Cols.BACRate) & CurrentRow
            Misc.formatcostrange(DestSheet.Cells.Item(CurrentRow, Control1Cols.BAC))
            DestSheet.Cells.Item(CurrentRow, Control1Cols.BAC2).Formula = "=" & col2Str(Control1Cols.BACW2) & CurrentRow & "*" & col2Str(Control2Cols.BAC2Rate) & CurrentRow
            Misc.formatcostrange(DestSheet.Cells.Item(CurrentRow, Control1Cols.BAC2))
            ' Cost percent complete is rebased here on EAC instead of EAC'.
            DestSheet.Cells.Item(CurrentRow, Control1Cols.ACPercentComp).Formula = "=if(" & col2Str(Control1Cols.EAC) & CurrentRow & "=0,0," & col2Str(Control1Cols.AC) & CurrentRow & "/" & col2Str(Control1Cols.EAC) & CurrentRow & ")"
            Misc.formatPercentRange(DestSheet.Cells.Item(CurrentRow, Control1Cols.ACPercentComp))
            ' AC uses the EAC rate, not the BAC rate. If AW = 40 and the EAC rate is 52, AC
            ' becomes 2080.
            DestSheet.Cells.Item(CurrentRow, Control1Cols.AC).Formula = "=" & col2Str(Control1Cols.ACW) & CurrentRow & "*" & col2Str(Control2Cols.EACRate) & CurrentRow
            Misc.formatcostrange(DestSheet.Cells.Item(CurrentRow, Control1Cols.AC))
            ' ETC takes ETCW', so the work factor f, not the cost f, now scales the cost estimate.
            DestSheet.Cells.Item(CurrentRow, Control1Cols.ETC).Formula = "=" & col2Str(Control1Cols.ETCWnew) & CurrentRow & "*" & col2Str(Control2Cols.EACRate) & CurrentRow
            Misc.formatcostrange(DestSheet.Cells.Item(CurrentRow, Control1Cols.ETC))
            ' Each editable range gets a per-row title such as "BACRate5". Only one branch runs
            ' for a row, so "AC", "ETC" and "F" with the row number are used once per row,
            ' whichever column they point at.
            unprotectCells(DestSheet.Cells.Item(CurrentRow, Control2Cols.BACRate), "BACRate" & CurrentRow)
            unprotectCells(DestSheet.Cells.Item(CurrentRow, Control2Cols.BAC2Rate), "BAC2Rate" & CurrentRow)
            unprotectCells(DestSheet.Cells.Item(CurrentRow, Control2Cols.EACRate), "EACRate" & CurrentRow)
            ' On work rows the editable actual, ETC and f are the work cells, because the cost
            ' cells are now formulas over them.
            unprotectCells(DestSheet.Cells.Item(CurrentRow, Control1Cols.ACW), "AC" & CurrentRow)
            unprotectCells(DestSheet.Cells.Item(CurrentRow, Control1Cols.ETCW), "ETC" & CurrentRow)
            unprotectCells(DestSheet.Cells.Item(CurrentRow, Control1Cols.FW), "F" & CurrentRow)

            ' Work drives this row, so the cost block from CPI to SP and the whole quantity block
            ' are emptied. ClearContents removes values and formulas but keeps the cell
            ' formatting.
            clearCost()
            clearQty()
        ElseIf currenttask.hasQty = True Then
            Dim baccost As Double = currenttask.BAC(Calc.statusPeriod(), valueType.typeQty)
            Dim bac2cost As Double = currenttask.BACQ2value
            Dim eaccost As Double = currenttask.EAC(Calc.statusPeriod(), valueType.typeQty)
            If Misc.isZero(baccost) Then
                DestSheet.Cells.Item(CurrentRow, Control2Cols.BACRate).Value = 0
            Else
                DestSheet.Cells.Item(CurrentRow, Control2Cols.BACRate).Value = currenttask.BAC(Calc.statusPeriod(), valueType.typeCost) / baccost
            End If
            If Misc.isZero(bac2cost) Then
                DestSheet.Cells.Item(CurrentRow, Control2Cols.BAC2Rate).Value = 0
            Else
                DestSheet.Cells.Item(CurrentRow, Control2Cols.BAC2Rate).Value = currenttask.BAC2Value / bac2cost
            End If
            If Misc.isZero(eaccost) Then
                DestSheet.Cells.Item(CurrentRow, Control2Cols.EACRate).Value = 0
            Else
                DestSheet.Cells.Item(CurrentRow, Control2Cols.EACRate).Value = currenttask.EAC(Calc.statusPeriod(), valueType.typeCost) / eaccost
            End If
            Misc.formatcostrange(DestSheet.Cells.Item(CurrentRow, Control2Cols.BACRate))
            Misc.formatcostrange(DestSheet.Cells.Item(CurrentRow, Control2Cols.BAC2Rate))
            Misc.formatcostrange(DestSheet.Cells.Item(CurrentRow, Control2Cols.EACRate))

            DestSheet.Cells.Item(CurrentRow, Control1Cols.BAC).Formula = "=" & col2Str(Control1Cols.BACQ) & CurrentRow & "*" & col2Str(Control2Cols.BACRate) & CurrentRow
            Misc.formatcostrange(DestSheet.Cells.Item(CurrentRow, Control1Cols.BAC))
            DestSheet.Cells.Item(CurrentRow, Control1Cols.BAC2).Formula = "=" & col2Str(Control1Cols.BACQ2) & CurrentRow & "*" & col2Str(Control2Cols.BAC2Rate) & CurrentRow
            Misc.formatcostrange(DestSheet.Cells.Item(CurrentRow, Control1Cols.BAC2))
            DestSheet.Cells.Item(CurrentRow, Control1Cols.ACPercentComp).Formula = "=if(" & col2Str(Control1Cols.EAC) & CurrentRow & "=0,0," & col2Str(Control1Cols.AC) & CurrentRow & "/" & col2Str(Control1Cols.EAC) & CurrentRow & ")"
            Misc.formatPercentRange(DestSheet.Cells.Item(CurrentRow, Control1Cols.ACPercentComp))
            DestSheet.Cells.Item(CurrentRow, Control1Cols.AC).Formula = "=" & col2Str(Control1Cols.ACQ) & CurrentRow & "*" & col2Str(Control2Cols.EACRate) & CurrentRow
            Misc.formatcostrange(DestSheet.Cells.Item(CurrentRow, Control1Cols.AC))
            ' ETC cost here is ETCQ' × EAC rate, so the quantity f drives the cost estimate.
            DestSheet.Cells.Item(CurrentRow, Control1Cols.ETC).Formula = "=" & col2Str(Control1Cols.ETCQnew) & CurrentRow & "*" & col2Str(Control2Cols.EACRate) & CurrentRow
            Misc.formatcostrange(DestSheet.Cells.Item(CurrentRow, Control1Cols.ETC))
            unprotectCells(DestSheet.Cells.Item(CurrentRow, Control2Cols.BACRate), "BACRate" & CurrentRow)
            unprotectCells(DestSheet.Cells.Item(CurrentRow, Control2Cols.BAC2Rate), "BAC2Rate" & CurrentRow)
            unprotectCells(DestSheet.Cells.Item(CurrentRow, Control2Cols.EACRate), "EACRate" & CurrentRow)
            unprotectCells(DestSheet.Cells.Item(CurrentRow, Control1Cols.ACQ), "AC" & CurrentRow)
            unprotectCells(DestSheet.Cells.Item(CurrentRow, Control1Cols.ETCQ), "ETC" & CurrentRow)
            unprotectCells(DestSheet.Cells.Item(CurrentRow, Control1Cols.FQ), "F" & CurrentRow)

            clearCost()
            clearWork()
        Else
            unprotectCells(DestSheet.Cells.Item(CurrentRow, Control1Cols.AC), "AC" & CurrentRow)
            unprotectCells(DestSheet.Cells.Item(CurrentRow, Control1Cols.ETC), "ETC" & CurrentRow)
            unprotectCells(DestSheet.Cells.Item(CurrentRow, Control1Cols.F), "F" & CurrentRow)
            clearWork()
            clearQty()
        End If
    End Sub

    ''' <summary>
    ''' Clears this row's cells between the CPI and SP columns. It is only used on rows where work
    ''' or quantity drives cost.
    ''' </summary>
    Private Sub clearCost()
        DestSheet.Range(DestSheet.Cells.Item(CurrentRow, Control1Cols.CPI), DestSheet.Cells.Item(CurrentRow, Control1Cols.SP)).ClearContents()
    End Sub

    ''' <summary>
    ''' Clears the work block from EVW to EACW' on the current row.
    ''' </summary>
    Private Sub clearWork()
        DestSheet.Range(DestSheet.Cells.Item(CurrentRow, Control1Cols.EVW), DestSheet.Cells.Item(CurrentRow, Control1Cols.EACWnew)).ClearContents()
    End Sub

    ''' <summary>
    ''' Clears the quantity block from EVQ to EACQ' on the current row.
    ''' </summary>
    Private Sub clearQty()
        DestSheet.Range(DestSheet.Cells.Item(CurrentRow, Control1Cols.EVQ), DestSheet.Cells.Item(CurrentRow, Control1Cols.EACQnew)).ClearContents()
    End Sub
    ''' <summary>
    ''' Must be the last call on this report: it relies on CurrentRow being one past the last data
    ''' row, and it protects the sheet. Without ScheduleOfRates, the editable columns are opened
    ''' here as whole ranges; with it, each row was opened in AddControls2Task.
    ''' </summary>
    Public Overrides Sub Finish()
        If repoptions.ScheduleOfRates = False Then
            FinishControls1()
        End If
        ' Formatting ranges run from the heading row 1 to CurrentRow, which is one blank row past
        ' the data. Cells cleared by the clear helpers keep their formats.
        Misc.formatPercentRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.EVPercentCompC), DestSheet.Cells.Item(CurrentRow, Control1Cols.EVPercentCompC)))
        Misc.formatPercentRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.EVPercentCompW), DestSheet.Cells.Item(CurrentRow, Control1Cols.EVPercentCompW)))
        Misc.formatPercentRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.EVPercentCompQ), DestSheet.Cells.Item(CurrentRow, Control1Cols.EVPercentCompQ)))
        Misc.formatdaterange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.Earlystart), DestSheet.Cells.Item(CurrentRow, Control1Cols.Earlystart)))
        Misc.formatdaterange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.EarlyFinish), DestSheet.Cells.Item(CurrentRow, Control1Cols.EarlyFinish)))
        Misc.formatcostrange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.EV), DestSheet.Cells.Item(CurrentRow, Control1Cols.EV)))
        Misc.formatcostrange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.BAC2), DestSheet.Cells.Item(CurrentRow, Control1Cols.BAC2)))
        Misc.formatPercentRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.ACPercentComp), DestSheet.Cells.Item(CurrentRow, Control1Cols.ACPercentComp)))
        Misc.formatcostrange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.EAC), DestSheet.Cells.Item(CurrentRow, Control1Cols.EAC)))
        Misc.formatIndexRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.CPI), DestSheet.Cells.Item(CurrentRow, Control1Cols.CPI)))
        Misc.formatIndexRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.CPR), DestSheet.Cells.Item(CurrentRow, Control1Cols.CPR)))
        Misc.formatIndexRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.F), DestSheet.Cells.Item(CurrentRow, Control1Cols.F)))
        Misc.formatcostrange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.ETCnew), DestSheet.Cells.Item(CurrentRow, Control1Cols.ETCnew)))
        Misc.formatcostrange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.EACnew), DestSheet.Cells.Item(CurrentRow, Control1Cols.EACnew)))
        Misc.formatcostrange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.ESP), DestSheet.Cells.Item(CurrentRow, Control1Cols.ESP)))
        Misc.FormatWorkRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.EVW), DestSheet.Cells.Item(CurrentRow, Control1Cols.EVW)))
        Misc.FormatWorkRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.BACW2), DestSheet.Cells.Item(CurrentRow, Control1Cols.BACW2)))
        Misc.formatPercentRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.ACWPercentComp), DestSheet.Cells.Item(CurrentRow, Control1Cols.ACWPercentComp)))
        Misc.FormatWorkRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.EACW), DestSheet.Cells.Item(CurrentRow, Control1Cols.EACW)))
        Misc.FormatWorkRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.CPIW), DestSheet.Cells.Item(CurrentRow, Control1Cols.CPIW)))
        Misc.FormatWorkRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.CPRW), DestSheet.Cells.Item(CurrentRow, Control1Cols.CPRW)))
        Misc.formatIndexRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.FW), DestSheet.Cells.Item(CurrentRow, Control1Cols.FW)))
        Misc.FormatWorkRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.ETCWnew), DestSheet.Cells.Item(CurrentRow, Control1Cols.ETCWnew)))
        Misc.FormatWorkRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.EACWnew), DestSheet.Cells.Item(CurrentRow, Control1Cols.EACWnew)))
        Misc.FormatQtyRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.EVQ), DestSheet.Cells.Item(CurrentRow, Control1Cols.EVQ)))
        Misc.FormatQtyRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.BACQ2), DestSheet.Cells.Item(CurrentRow, Control1Cols.BACQ2)))
        Misc.formatPercentRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.ACQPercentComp), DestSheet.Cells.Item(CurrentRow, Control1Cols.ACQPercentComp)))
        Misc.FormatQtyRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.EACQ), DestSheet.Cells.Item(CurrentRow, Control1Cols.EACQ)))
        Misc.FormatQtyRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.CPIQ), DestSheet.Cells.Item(CurrentRow, Control1Cols.CPIQ)))
        Misc.FormatQtyRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.CPRQ), DestSheet.Cells.Item(CurrentRow, Control1Cols.CPRQ)))
        Misc.formatIndexRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.FQ), DestSheet.Cells.Item(CurrentRow, Control1Cols.FQ)))
        Misc.FormatQtyRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.ETCQnew), DestSheet.Cells.Item(CurrentRow, Control1Cols.ETCQnew)))
        Misc.FormatQtyRange(DestSheet.Range(DestSheet.Cells(1, Control1Cols.EACQnew), DestSheet.Cells.Item(CurrentRow, Control1Cols.EACQnew)))
        ' AutoFit runs before the GUID column is hidden, then the heading row is set to repeat on
        ' printed pages.
        DestSheet.Columns.AutoFit()
        DestSheet.Columns.Item(Control1Cols.guid).EntireColumn.Hidden = True
        Misc.RepeatHeadingRows(DestSheet, 1, 1)
        ' Protect comes last. Ranges registered in AllowEditRanges stay editable afterwards, and
        ' every other cell is locked.
        DestSheet.Protect()
    End Sub

    ''' <summary>
    ''' Opens each editable column over the data rows only, from row 2 to CurrentRow - 1, with one
    ''' title per column. With no rows added, CurrentRow is still 2, so each range spans rows 1 to 2
    ''' and includes the heading row.
    ''' </summary>
    Public Sub FinishControls1()
        unprotectCells(DestSheet.Range(DestSheet.Cells.Item(2, Control1Cols.AC), DestSheet.Cells.Item(CurrentRow - 1, Control1Cols.AC)), "AC")
        unprotectCells(DestSheet.Range(DestSheet.Cells.Item(2, Control1Cols.ETC), DestSheet.Cells.Item(CurrentRow - 1, Control1Cols.ETC)), "ETC")
        unprotectCells(DestSheet.Range(DestSheet.Cells.Item(2, Control1Cols.F), DestSheet.Cells.Item(CurrentRow - 1, Control1Cols.F)), "f")
        unprotectCells(DestSheet.Range(DestSheet.Cells.Item(2, Control1Cols.ACW), DestSheet.Cells.Item(CurrentRow - 1, Control1Cols.ACW)), "ACW")
        unprotectCells(DestSheet.Range(DestSheet.Cells.Item(2, Control1Cols.ETCW), DestSheet.Cells.Item(CurrentRow - 1, Control1Cols.ETCW)), "ETCW")
        unprotectCells(DestSheet.Range(DestSheet.Cells.Item(2, Control1Cols.FW), DestSheet.Cells.Item(CurrentRow - 1, Control1Cols.FW)), "fW")
        unprotectCells(DestSheet.Range(DestSheet.Cells.Item(2, Control1Cols.ACQ), DestSheet.Cells.Item(CurrentRow - 1, Control1Cols.ACQ)), "ACq")
        unprotectCells(DestSheet.Range(DestSheet.Cells.Item(2, Control1Cols.ETCQ), DestSheet.Cells.Item(CurrentRow - 1, Control1Cols.ETCQ)), "ETCq")
        unprotectCells(DestSheet.Range(DestSheet.Cells.Item(2, Control1Cols.FQ), DestSheet.Cells.Item(CurrentRow - 1, Control1Cols.FQ)), "fq")
    End Sub

    ''' <summary>
    ''' CurrentRow is set to 2 because row 1 holds the headings written next. The rate headings are
    ''' added only under ScheduleOfRates, matching the extra columns AddTask fills.
    ''' </summary>
    Public Overrides Sub Setup()
        CreateWorkSheets()
        CurrentRow = 2
        SetupControls1()
        If repoptions.ScheduleOfRates = True Then
            SetupControls2()
        End If
        Utils.splitWindow(DestSheet, 1, 6)
    End Sub

    ''' <summary>
    ''' Writes the heading row for every Control1Cols column. The work and quantity indices are
    ''' labelled WPI/WPR and QPI/QPR, and all three factor columns share the label "f".
    ''' </summary>
    Public Sub SetupControls1()
        DestSheet.Cells.Item(1, Control1Cols.project).Value = "Project"
        DestSheet.Cells.Item(1, Control1Cols.uid).Value = "UID"
        DestSheet.Cells.Item(1, Control1Cols.guid).Value = "GUID"
        DestSheet.Cells.Item(1, Control1Cols.level).Value = "Level"
        DestSheet.Cells.Item(1, Control1Cols.summary).Value = "Sumamry"
        DestSheet.Cells.Item(1, Control1Cols.task).Value = "Name"
        DestSheet.Cells.Item(1, Control1Cols.EVPercentCompC).Value = "EV % Complete C"
        DestSheet.Cells.Item(1, Control1Cols.EVPercentCompW).Value = "EV % Complete W"
        DestSheet.Cells.Item(1, Control1Cols.EVPercentCompQ).Value = "EV % Complete Q"
        DestSheet.Cells.Item(1, Control1Cols.Earlystart).Value = "Early Start"
        DestSheet.Cells.Item(1, Control1Cols.EarlyFinish).Value = "Early Finish"
        DestSheet.Cells.Item(1, Control1Cols.EV).Value = "EV"
        DestSheet.Cells.Item(1, Control1Cols.BAC).Value = "BAC"
        DestSheet.Cells.Item(1, Control1Cols.BAC2).Value = "BAC2"
        DestSheet.Cells.Item(1, Control1Cols.ACPercentComp).Value = "AC %C"
        DestSheet.Cells.Item(1, Control1Cols.AC).Value = "AC"
        DestSheet.Cells.Item(1, Control1Cols.ETC).Value = "ETC"
        DestSheet.Cells.Item(1, Control1Cols.EAC).Value = "EAC"
        DestSheet.Cells.Item(1, Control1Cols.CPI).Value = "CPI"
        DestSheet.Cells.Item(1, Control1Cols.CPR).Value = "CPR"
        DestSheet.Cells.Item(1, Control1Cols.F).Value = "f"
        DestSheet.Cells.Item(1, Control1Cols.ETCnew).Value = "ETC'"
        DestSheet.Cells.Item(1, Control1Cols.EACnew).Value = "EAC'"
        DestSheet.Cells.Item(1, Control1Cols.ESP).Value = "ESP/R"
        DestSheet.Cells.Item(1, Control1Cols.SP).Value = "SP"
        DestSheet.Cells.Item(1, Control1Cols.EVW).Value = "EVW"
        DestSheet.Cells.Item(1, Control1Cols.BACW).Value = "BACW"
        DestSheet.Cells.Item(1, Control1Cols.BACW2).Value = "BACW2"
        DestSheet.Cells.Item(1, Control1Cols.ACWPercentComp).Value = "AW %C"
        DestSheet.Cells.Item(1, Control1Cols.ACW).Value = "AW"
        DestSheet.Cells.Item(1, Control1Cols.ETCW).Value = "ETCW"
        DestSheet.Cells.Item(1, Control1Cols.EACW).Value = "EACW"
        DestSheet.Cells.Item(1, Control1Cols.CPIW).Value = "WPI"
        DestSheet.Cells.Item(1, Control1Cols.CPRW).Value = "WPR"
        DestSheet.Cells.Item(1, Control1Cols.FW).Value = "f"
        DestSheet.Cells.Item(1, Control1Cols.ETCWnew).Value = "ETCW'"
        DestSheet.Cells.Item(1, Control1Cols.EACWnew).Value = "EACW'"
        DestSheet.Cells.Item(1, Control1Cols.EVQ).Value = "EVQ"
        DestSheet.Cells.Item(1, Control1Cols.BACQ).Value = "BACQ"
        DestSheet.Cells.Item(1, Control1Cols.BACQ2).Value = "BACQ2"
        DestSheet.Cells.Item(1, Control1Cols.ACQPercentComp).Value = "AQ %C"
        DestSheet.Cells.Item(1, Control1Cols.ACQ).Value = "AQ"
        DestSheet.Cells.Item(1, Control1Cols.ETCQ).Value = "ETCQ"
        DestSheet.Cells.Item(1, Control1Cols.EACQ).Value = "EACQ"
        DestSheet.Cells.Item(1, Control1Cols.CPIQ).Value = "QPI"
        DestSheet.Cells.Item(1, Control1Cols.CPRQ).Value = "QPR"
        DestSheet.Cells.Item(1, Control1Cols.FQ).Value = "f"
        DestSheet.Cells.Item(1, Control1Cols.ETCQnew).Value = "ETCQ'"
        DestSheet.Cells.Item(1, Control1Cols.EACQnew).Value = "EACQ'"
        DestSheet.Cells.Item(1, Control1Cols.QtyUnit).Value = "Qty Unit"
        DestSheet.Cells.Item(1, Control1Cols.WBS).Value = "WBS"
        DestSheet.Cells.Item(1, Control1Cols.CA).Value = "CA"
        DestSheet.Cells.Item(1, Control1Cols.OBS).Value = "OBS"
        DestSheet.Cells.Item(1, Control1Cols.Resource).Value = "Resource"
        DestSheet.Cells.Item(1, Control1Cols.Stage).Value = "Stage/Phase"
        DestSheet.Cells.Item(1, Control1Cols.Area).Value = "Area/Facility"
        DestSheet.Cells.Item(1, Control1Cols.User1).Value = "Userdefined 1"
        DestSheet.Cells.Item(1, Control1Cols.User2).Value = "Userdefined 2"
    End Sub

    ''' <summary>
    ''' Headings for the three rate columns that AddControls2Task fills.
    ''' </summary>
    Public Sub SetupControls2()
        DestSheet.Cells.Item(1, Control2Cols.BACRate).Value = "BAC Rate"
        DestSheet.Cells.Item(1, Control2Cols.BAC2Rate).Value = "BAC2 Rate"
        DestSheet.Cells.Item(1, Control2Cols.EACRate).Value = "EAC Rate"
    End Sub

    ''' <summary>
    ''' Registers the range as an allow-edit range under the given title and colours its fill so
    ''' editable cells stand out. The range only becomes the sole editable area once Finish calls
    ''' Protect.
    ''' </summary>
    Private Sub unprotectCells(ByVal src As Excel.Range, ByVal title As String)
        DestSheet.Protection.AllowEditRanges.Add(title, src)
        src.Interior.ColorIndex = 6
    End Sub

    ''' <summary>
    ''' MyBase.New runs first, so the base fields set below keep their values afterwards. If a
    ''' "Project Controls" sheet already exists, the user chooses between deleting it and
    ''' cancelling.
    ''' </summary>
    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal Calc As Calculation, ByVal DestBook As Excel.Workbook, ByVal reportoptions As ProjectControlsSheetOption, ByVal reportType As PeriodReportType)
        MyBase.New(GlobalOptions, Calc, DestBook, reportType)
        HideGridlines = False
        ZeroTasks = True
        repoptions = reportoptions
        If Utils.WorksheetExists("Project Controls", DestBook) Then
            ' Answering No sets cancel and exits at once, leaving the old sheet and never setting
            ' the sheet or report name.
            If MsgBox("A project Controls sheet already exists. Do you want to delete it?", vbYesNo) = MsgBoxResult.No Then cancel = True : Exit Sub
            Dim val As Boolean = False
            ' Display alerts are switched off so Excel's delete confirmation does not prompt a
            ' second time, then restored once the delete is done.
            Utils.setDisplayAlerts(val)
            DestBook.Worksheets("Project Controls").Delete()
            Utils.restoreDisplayAlerts()
        End If
        ' This is the same name checked above, so the new sheet takes the place of the one just
        ' deleted.
        DestSheetName = "Project Controls"
        ReportName = "Project Controls Sheet"
        FinaliseReportName()
    End Sub
End Class
