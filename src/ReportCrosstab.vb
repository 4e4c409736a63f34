' Writes a detailed crosstab of report items into an Excel worksheet, one row per item per task,
' with one column per period. One ReportCrosstab object exists for each combination of grouping,
' period-or-cumulative mode and cost, work or quantity data. The shared initialise and
' addPRDReports build these objects and put each one into both the full report list and the list
' for its grouping. Each object then runs in order: Setup creates the sheet, fixes the period
' range, checks the row budget and writes heading row 8. AddTask writes a block of rows for one
' task at CurrentRow. Finish adds an unassigned-actuals row, a totals block computed by Calc, and
' the sheet layout. Setup must run first because it sets CurrentRow's starting headings,
' firstperiod, lastperiod and the progress window that the other two use.
Imports Microsoft.Office.Interop

''' <summary>
''' Rows are written down the sheet from CurrentRow, which only ever increases. The column constants
''' below decide where each kind of value goes. Period columns extend to the right from
''' EVECalculatedColDataStart, one column per period in the chosen range.
''' </summary>
Class ReportCrosstab
    Inherits PeriodReportBase

    ''' <summary>
    ''' Progress window created in Setup, with ReportName as its title. AddTask steps it once per
    ''' task and Finish fills it and closes it. Setup closes it itself when the row budget is
    ''' exceeded.
    ''' </summary>
    Public progressForm As frmProgress

    Dim lastrow As Integer
    ''' <summary>
    ''' Options this report was built from. The constructor takes the item set for its data type
    ''' from here, and Setup reads ReportDuration from here to choose firstperiod and lastperiod.
    ''' </summary>
    Public myReportOptions As DetailReportOptions
    ''' <summary>
    ''' Item flags and data type for this report, looked up by data type in the constructor. Each
    ''' per-task flag that is set adds one row per task in AddTask and one or more rows to the
    ''' totals block in Finish. The index flags add rows only to the totals block.
    ''' </summary>
    Protected reportitems As DetailReportItems
    ''' <summary>
    ''' True once the identifying columns for the current task have been written. AddTask clears it
    ''' for each new task and createTaskLine sets it. As a result, only the first row of a task's
    ''' block carries the project, WBS, UID, name and grouping field.
    ''' </summary>
    Dim createdTaskLine As Boolean
    ''' <summary>
    ''' Fixed per object at construction. When False, AddTask and Finish call the rp variant of each
    ''' Print method; when True, they call the plain method. A cumulative report also skips the
    ''' average rows and shows running sums on the unassigned-actuals row.
    ''' </summary>
    Protected CumulativeReport As Boolean
    ''' <summary>
    ''' First and last period shown across the sheet, both inclusive, set by Setup from
    ''' ReportDuration. The actuals loop in Finish puts period i in column EVECalculatedColDataStart
    ''' + i - firstperiod. So the first shown period always lands in that column, whatever its
    ''' number.
    ''' </summary>
    Dim firstperiod As Integer
    Dim lastperiod As Integer

    ''' <summary>
    ''' Column numbers for Cells(row, column). Columns 1 to 5 identify the task. Columns 6 and 8
    ''' hold a two-letter label for the kind of date, and columns 7 and 9 hold the dates. Column 10
    ''' names the row's field, columns 11 to 13 hold To Status, To Complete and Total, and period
    ''' values start at 14.
    ''' </summary>
    Protected Const EVECalculatedColProject As Integer = 1
    Protected Const EVECalculatedColWBS As Integer = 2
    Protected Const EVECalculatedColUID As Integer = 3
    Protected Const EVECalculatedColTask As Integer = 4
    Protected Const EVECalculatedColCA As Integer = 5
    Protected Const EVECalculatedColStartDateType As Integer = 6
    Protected Const EVECalculatedColStartDate As Integer = 7
    Protected Const EVECalculatedColEndDateType As Integer = 8
    Protected Const EVECalculatedColEndDate As Integer = 9
    Protected Const EVECalculatedColType As Integer = 10
    Protected Const EVECalculatedColToStatus As Integer = 11
    Protected Const EVECalculatedColToComplete As Integer = 12
    Protected Const EVECalculatedColTotal As Integer = 13
    ''' <summary>
    ''' Period columns start here and run one per period up to lastperiod. Any fixed column added to
    ''' the row layout must stay to the left of this one, or period values would overwrite it.
    ''' </summary>
    Protected Const EVECalculatedColDataStart As Integer = 14

    ''' <summary>
    ''' Creates the crosstab reports requested by the options. Each report is added to reports and
    ''' to the list for its grouping. Groupings are handled in the fixed order CA, WBS, Project and
    ''' CA by project. GlobalOptions, calcdata and wb are passed unchanged to every report. When no
    ''' grouping flag is set, no report is added and the lists stay as they were.
    ''' </summary>
    Public Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, ByVal reportoptions As DetailReportOptions, ByVal calcdata As Calculation, ByVal reports As List(Of ReportBase), ByVal ByTask As List(Of ReportBase), ByVal ByCA As List(Of ReportBase), ByVal ByProject As List(Of ReportBase), ByVal ByCAByProject As List(Of ReportBase), ByVal wb As Excel.Workbook)
        If reportoptions Is Nothing Then Exit Sub           ' bail out if no report options.
        ' Each grouping whose flag is set gets its own set of reports. All of them share the same
        ' options, calculation and workbook.
        If reportoptions.CA Then addPRDReports(GlobalOptions, reports, ByCA, reportoptions, calcdata, PeriodReportType.byCA, wb)
        ' The WBS grouping is stored in the ByTask list, matching the "by Task" name the
        ' constructor gives it.
        If reportoptions.WBS Then addPRDReports(GlobalOptions, reports, ByTask, reportoptions, calcdata, PeriodReportType.ByWBS, wb)
        If reportoptions.Project Then addPRDReports(GlobalOptions, reports, ByProject, reportoptions, calcdata, PeriodReportType.byProject, wb)
        ' The CA-by-project grouping has its own list, separate from the CA and Project lists.
        If reportoptions.CAByProject Then addPRDReports(GlobalOptions, reports, ByCAByProject, reportoptions, calcdata, PeriodReportType.ByProjectByCA, wb)

    End Sub

    ''' <summary>
    ''' Adds up to six reports for one grouping: period reports first, then cumulative ones. Within
    ''' each mode the order is cost, work, quantity, and a data type is used only when its item set
    ''' is not Nothing. Example: with Period and Cumulative both set and item sets only for cost and
    ''' work, four reports are made in the order cost period, work period, cost cumulative, work
    ''' cumulative. Each object goes into both lists, so the two lists share the same instances.
    ''' </summary>
    Private Shared Sub addPRDReports(ByVal GlobalOptions As GlobalReportOptions, ByVal reports As List(Of ReportBase), ByVal reportgrouping As List(Of ReportBase), ByVal reportoptions As DetailReportOptions, ByVal calcdata As Calculation, ByVal repType As PeriodReportType, ByVal wb As Excel.Workbook)
        Dim Report As ReportCrosstab
        ' The Period flag produces reports built with cumulative False, which print per-period
        ' values.
        If reportoptions.Period Then
            If reportoptions.Report(valueType.typeCost) IsNot Nothing Then
                Report = New ReportCrosstab(GlobalOptions, calcdata, wb, repType, reportoptions, valueType.typeCost, False)
                reports.Add(Report) : reportgrouping.Add(Report)
            End If
            ' A work report is made only when the options hold an item set for work; the same
            ' check guards cost and quantity.
            If reportoptions.Report(valueType.typeWork) IsNot Nothing Then
                Report = New ReportCrosstab(GlobalOptions, calcdata, wb, repType, reportoptions, valueType.typeWork, False)
                reports.Add(Report) : reportgrouping.Add(Report)
            End If
            If reportoptions.Report(valueType.typeQty) IsNot Nothing Then
                Report = New ReportCrosstab(GlobalOptions, calcdata, wb, repType, reportoptions, valueType.typeQty, False)
                reports.Add(Report) : reportgrouping.Add(Report)
            End If
        End If
        ' The Cumulative flag produces a second set built with cumulative True. So one grouping
        ' can yield both a period and a cumulative report for the same data type, each on its own
        ' sheet.
        If reportoptions.Cumulative Then
            If reportoptions.Report(valueType.typeCost) IsNot Nothing Then
                Report = New ReportCrosstab(GlobalOptions, calcdata, wb, repType, reportoptions, valueType.typeCost, True)
                reports.Add(Report) : reportgrouping.Add(Report)
            End If
            If reportoptions.Report(valueType.typeWork) IsNot Nothing Then
                Report = New ReportCrosstab(GlobalOptions, calcdata, wb, repType, reportoptions, valueType.typeWork, True)
                reports.Add(Report) : reportgrouping.Add(Report)
            End If
            If reportoptions.Report(valueType.typeQty) IsNot Nothing Then
                Report = New ReportCrosstab(GlobalOptions, calcdata, wb, repType, reportoptions, valueType.typeQty, True)
                reports.Add(Report) : reportgrouping.Add(Report)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Stores the mode, options and item set, then builds ReportName from fixed pieces. Example: a
    ''' cumulative byProject report gets "Performance Report Detailed Cumulative by Project" before
    ''' the data type suffix is added and the name is finalised. A report type not matched below
    ''' gets no grouping suffix.
    ''' </summary>
    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal Calc As Calculation, ByVal DestBook As Microsoft.Office.Interop.Excel.Workbook, ByVal reportType As PeriodReportType _
            , ByVal ReportOptions As DetailReportOptions, ByVal dataType As valueType _
            , ByVal cumulative As Boolean)
        MyBase.New(GlobalOptions, Calc, DestBook, reportType)
        CumulativeReport = cumulative
        myReportOptions = ReportOptions
        ' The item set for dataType is read without a check. addPRDReports only constructs a
        ' report when this value is not Nothing, because Setup, AddTask and Finish all read its
        ' flags directly.
        reportitems = myReportOptions.Report(dataType)
        ' Task rows start at row 9 because Setup writes the column headings on row 8.
        Me.CurrentRow = 9
        ' Sheet name and title are set here so they are in place before Setup creates the
        ' worksheets and titles the progress window.
        Me.DestSheetName = "PDR"
        Me.ReportName = "Performance Report Detailed"
        ' The mode word comes right after the fixed title and before the grouping suffix.
        If CumulativeReport Then
            Me.ReportName = Me.ReportName & " Cumulative"
        Else
            Me.ReportName = Me.ReportName & " Period"
        End If
        ' The byCA and CA-by-project names use Calc.CAtext, the same text Setup writes as the
        ' heading of column 5. This keeps the title and the column heading in agreement.
        If reportType = PeriodReportType.byCA Then
            Me.ReportName = Me.ReportName & " by " & Calc.CAtext
        ElseIf reportType = PeriodReportType.ByProjectByCA Then
            Me.ReportName = Me.ReportName & " by " & Calc.CAtext & " by Project"
        ElseIf reportType = PeriodReportType.byProject Then
            Me.ReportName = Me.ReportName & " by Project"
        ElseIf reportType = PeriodReportType.ByWBS Then
            Me.ReportName = Me.ReportName & " by Task"
        End If
        ' These two steps run last, so the data type suffix ends up after the grouping suffix.
        AppendDataTypeSuffix(dataType)
        FinaliseReportName()
    End Sub

    ''' <summary>
    ''' Prepares the sheet before any task is added. It creates the worksheets, opens the progress
    ''' window, fixes the period range from ReportDuration, checks the task-row count against 65000,
    ''' and writes heading row 8 with the period dates. If the check fails, it shows a message,
    ''' closes the progress window and returns before any heading is written.
    ''' </summary>
    Public Overrides Sub Setup()
        ' Worksheets must exist before DestSheet is used for the headings below.
        CreateWorkSheets()

        HideGridlines = False

        ' The window is created before the row check so that the early-exit path below can close
        ' it.
        progressForm = progressWindowLocation.GetSharedInstance.NewWindow(ReportName)
        progressForm.Show()

        ' Period range by duration. Example with statusPeriod 5 and Calc.lastperiod 12: ToStatus
        ' gives periods 0 to 5 (six columns), FromStatus gives statusPeriod0 to 12, and any other
        ' setting gives 0 to 12. AddTask and Finish use the same two fields, so the heading dates
        ' and the value columns line up.
        If myReportOptions.ReportDuration = DetailReportOptions.ReportDurations.ToStatus Then
            firstperiod = 0
            lastperiod = Calc.statusPeriod()
        ElseIf myReportOptions.ReportDuration = DetailReportOptions.ReportDurations.FromStatus Then
            firstperiod = Calc.statusPeriod0()
            lastperiod = Calc.lastperiod
        Else
            firstperiod = 0
            lastperiod = Calc.lastperiod
        End If

        ' calculate number of rows from number of tasks and what's being reported on.
        ' rough and ready calculation
        Dim rowcount As Integer = 0
        ' Each of these 21 flags matches exactly one row per task in AddTask, so rowcount is the
        ' number of rows every task will take. The index flags used only in Finish are not
        ' counted.
        If reportitems.EV_E Then rowcount += 1                '   EV    early
        If reportitems.EV_L Then rowcount += 1               '   EV    Late
        If reportitems.EV2_E Then rowcount += 1                      '   ev2    early
        If reportitems.EV2_L Then rowcount += 1                      '   EV2    late
        If reportitems.PV Then rowcount += 1                                   '   PV
        If reportitems.PV2 Then rowcount += 1                                  '   PV2
        If reportitems.AC_E Then rowcount += 1               '   AC    early
        If reportitems.AC_L Then rowcount += 1               '   ac    late
        If reportitems.ESP_E Then rowcount += 1               '   ESP    early
        If reportitems.ESP_L Then rowcount += 1              '   ESP    late
        If reportitems.PSP Then rowcount += 1                                  '   PSP
        If reportitems.SV_E Then rowcount += 1               '   SV(L)    early
        If reportitems.SV_L Then rowcount += 1                       '   SV(L)      late
        If reportitems.CV_E Then rowcount += 1               '   CV    early
        If reportitems.CV_L Then rowcount += 1                       '   CV    late
        If reportitems.SPV_E Then rowcount += 1               '   SPV    early
        If reportitems.SPV_L Then rowcount += 1              '   SPV    late
        If reportitems.P_E Then rowcount += 1               '   P    early
        If reportitems.P_L Then rowcount += 1                '   P    late
        If reportitems.PP_E Then rowcount += 1               '   PP    early
        If reportitems.PP_L Then rowcount += 1               '   PP    late
        ' if a total of more than 65000 rows then bail out.
        If Calc.calculatedTasks * rowcount > 65000 Then
            ' Example: 3500 tasks with 19 flags set gives 66500 rows and stops here, while 3000
            ' tasks with all 21 flags gives 63000 and carries on. The totals block from Finish is
            ' not part of this count. preForm and postForm are called on either side of the
            ' message box.
            preForm()
            MsgBox("You have selected too many rows to report on")
            postForm()
            progressWindowLocation.GetSharedInstance.CloseForm(progressForm)
            Exit Sub
        End If
        ' The bar runs up to the task count in steps of 1, matching the single PerformStep at the
        ' end of each AddTask call.
        progressForm.ProgressBar1.Maximum = Calc.calculatedTasks
        progressForm.ProgressBar1.Step = 1

        ' Heading row 8 covers identifying columns 1 to 5, with column 5 labelled by Calc.CAtext.
        ' Columns 6 and 8 get no heading, because each task row fills them with its own ES/EF,
        ' LS/LF or BS/BF label.
        DestSheet.Cells(8, 1).value = "Project"
        DestSheet.Cells(8, 1).font.bold = True

        DestSheet.Cells(8, 2).value = "WBS"
        DestSheet.Cells(8, 2).font.bold = True

        DestSheet.Cells(8, 3).value = "UID"
        DestSheet.Cells(8, 3).font.bold = True

        DestSheet.Cells(8, 4).value = "Activity"
        DestSheet.Cells(8, 4).font.bold = True

        ' The grouping field heading uses the same text as the report name suffix for byCA
        ' reports.
        DestSheet.Cells(8, 5).value = Calc.CAtext
        DestSheet.Cells(8, 5).font.bold = True

        ' Start and End head date columns 7 and 9. The label in columns 6 and 8 tells which kind
        ' of start and end each row shows.
        DestSheet.Cells(8, 7).value = "Start"
        DestSheet.Cells(8, 7).font.bold = True

        DestSheet.Cells(8, 9).value = "End"
        DestSheet.Cells(8, 9).font.bold = True

        ' Column 10 names the field on each row, such as EV or PV2, in both the task rows and the
        ' totals block.
        DestSheet.Cells(8, EVECalculatedColType).value = "Field"
        DestSheet.Cells(8, EVECalculatedColType).font.bold = True

        ' These three headings sit over the summary columns 11 to 13, between the field name and
        ' the first period column.
        DestSheet.Cells(8, EVECalculatedColToStatus).value = "To Status"
        DestSheet.Cells(8, EVECalculatedColToStatus).font.bold = True

        DestSheet.Cells(8, EVECalculatedColToComplete).value = "To Complete"
        DestSheet.Cells(8, EVECalculatedColToComplete).font.bold = True

        DestSheet.Cells(8, EVECalculatedColTotal).value = "Total"
        DestSheet.Cells(8, EVECalculatedColTotal).font.bold = True

        ' Period date headings go on the same row 8, starting at column 14, one per period from
        ' firstperiod to lastperiod.
        CreateDates(8, EVECalculatedColDataStart, firstperiod, lastperiod)

    End Sub

    ''' <summary>
    ''' Writes one row per enabled item for a task, in a fixed order, starting at CurrentRow and
    ''' leaving CurrentRow on the next free row. Example: with EV_E, PV and SV_E set and CurrentRow
    ''' 9, row 9 gets the task identifiers, ES/EF dates and EV values. Row 10 gets BS/BF dates and
    ''' PV values, row 11 gets ES/EF dates and SV values, and CurrentRow ends at 12. The values
    ''' themselves are printed by methods of the task object into the cell passed to them.
    ''' </summary>
    Public Overrides Sub AddTask(ByVal currenttask As PeriodDataBase)
        ' Cleared so that the first row written for this task also gets its identifying columns.
        createdTaskLine = False

        ' Early row (True argument) holds period or cumulative values from column 14, then the
        ' value at statusPeriod in To Status. It also holds the to-complete value in To Complete
        ' and PrintBAC in Total.
        If reportitems.EV_E Then         ' early
            createTaskLine(currenttask)
            CreateTaskDates(currenttask, offsetConstantEnum.AllEarly)
            ' Non-cumulative reports use the rp method and cumulative ones the plain method. The
            ' same switch is used for every item in this method and in Finish.
            If Not CumulativeReport Then
                currenttask.PrintEVrp(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                currenttask.PrintEV(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            ' From and to are both statusPeriod, so one value goes into the To Status cell. This
            ' plain call is used in period and cumulative reports alike.
            currenttask.PrintEV(reportitems.dataType, True, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToStatus))
            currenttask.PrintEVtc(reportitems.dataType, True, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToComplete))
            ' PrintBAC takes no early or late argument, so the EV and EV(L) rows of a task show
            ' the same Total.
            currenttask.PrintBAC(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV"
            CurrentRow += 1
        End If

        ' Late row: the same calls as EV_E but with False, and LS/LF dates instead of ES/EF.
        If reportitems.EV_L Then         ' late
            createTaskLine(currenttask)
            CreateTaskDates(currenttask, offsetConstantEnum.AllLate)
            If Not CumulativeReport Then
                currenttask.PrintEVrp(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                currenttask.PrintEV(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            currenttask.PrintEV(reportitems.dataType, False, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToStatus))
            currenttask.PrintEVtc(reportitems.dataType, False, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToComplete))
            currenttask.PrintBAC(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV(L)"
            CurrentRow += 1
        End If

        ' EV2 rows follow the EV pattern but use the EV2 methods, with PrintBAC2 in the Total
        ' column.
        If reportitems.EV2_E Then         ' early
            createTaskLine(currenttask)
            CreateTaskDates(currenttask, offsetConstantEnum.AllEarly)
            If Not CumulativeReport Then
                currenttask.PrintEV2rp(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                currenttask.PrintEV2(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            currenttask.PrintEV2(reportitems.dataType, True, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToStatus))
            currenttask.PrintEV2tc(reportitems.dataType, True, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToComplete))
            currenttask.PrintBAC2(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV2"
            CurrentRow += 1
        End If

        If reportitems.EV2_L Then         ' late
            createTaskLine(currenttask)
            CreateTaskDates(currenttask, offsetConstantEnum.AllLate)
            If Not CumulativeReport Then
                currenttask.PrintEV2rp(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                currenttask.PrintEV2(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            currenttask.PrintEV2(reportitems.dataType, False, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToStatus))
            currenttask.PrintEV2tc(reportitems.dataType, False, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToComplete))
            currenttask.PrintBAC2(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV2(L)"
            CurrentRow += 1
        End If

        ' PV has no early or late variant. It takes no Boolean and shows the baseline BS/BF dates.
        If reportitems.PV Then                ' PV
            createTaskLine(currenttask)
            CreateTaskDates(currenttask, offsetConstantEnum.AllBaseline)
            If Not CumulativeReport Then
                currenttask.PrintPVrp(reportitems.dataType, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                currenttask.PrintPV(reportitems.dataType, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            currenttask.PrintPV(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToStatus))
            currenttask.PrintPVtc(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToComplete))
            ' PV shares PrintBAC with the EV rows, so PV, EV and EV(L) of one task show the same
            ' Total.
            currenttask.PrintBAC(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PV"
            CurrentRow += 1
        End If

        ' PV2 mirrors PV, using the PV2 methods and PrintBAC2, so its Total matches the EV2 rows.
        If reportitems.PV2 Then                ' PV2
            createTaskLine(currenttask)
            CreateTaskDates(currenttask, offsetConstantEnum.AllBaseline)
            If Not CumulativeReport Then
                currenttask.PrintPV2rp(reportitems.dataType, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                currenttask.PrintPV2(reportitems.dataType, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            currenttask.PrintPV2(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToStatus))
            currenttask.PrintPV2tc(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToComplete))
            currenttask.PrintBAC2(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PV2"
            CurrentRow += 1
        End If

        ' Actual rows put PrintEAC in the Total column instead of a budget value. They take their
        ' Field label from strAC_E for the report's data type.
        If reportitems.AC_E Then
            createTaskLine(currenttask)
            CreateTaskDates(currenttask, offsetConstantEnum.AllEarly)
            If Not CumulativeReport Then
                currenttask.PrintACrp(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                currenttask.PrintAC(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            currenttask.PrintAC(reportitems.dataType, True, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToStatus))
            currenttask.PrintACtc(reportitems.dataType, True, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToComplete))
            ' PrintEAC takes no early or late argument, so the AC and AC(L) rows of a task show
            ' the same Total.
            currenttask.PrintEAC(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = strAC_E(reportitems.dataType)
            CurrentRow += 1
        End If

        ' Late actual row: the same as AC_E but with False, LS/LF dates and the strAC_L label.
        If reportitems.AC_L Then
            createTaskLine(currenttask)
            CreateTaskDates(currenttask, offsetConstantEnum.AllLate)
            If Not CumulativeReport Then
                currenttask.PrintACrp(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                currenttask.PrintAC(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            currenttask.PrintAC(reportitems.dataType, False, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToStatus))
            currenttask.PrintACtc(reportitems.dataType, False, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToComplete))
            currenttask.PrintEAC(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = strAC_L(reportitems.dataType)
            CurrentRow += 1
        End If

        ' The ESP methods take no data type argument, so these rows hold the same values in cost,
        ' work and quantity reports. Total comes from PrintSP.
        If reportitems.ESP_E Then
            createTaskLine(currenttask)
            CreateTaskDates(currenttask, offsetConstantEnum.AllEarly)
            If Not CumulativeReport Then
                currenttask.PrintESPrp(True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                currenttask.PrintESP(True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            currenttask.PrintESP(True, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToStatus))
            currenttask.PrintESPtc(True, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToComplete))
            currenttask.PrintSP(Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "ESP"
            CurrentRow += 1
        End If

        ' Late ESP row with LS/LF dates. Its Total is the same PrintSP value as the early row.
        If reportitems.ESP_L Then
            createTaskLine(currenttask)
            CreateTaskDates(currenttask, offsetConstantEnum.AllLate)
            If Not CumulativeReport Then
                currenttask.PrintESPrp(False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                currenttask.PrintESP(False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            currenttask.PrintESP(False, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToStatus))
            currenttask.PrintESPtc(False, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToComplete))
            currenttask.PrintSP(Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "ESP(L)"
            CurrentRow += 1
        End If

        ' PSP has no early or late argument and shows baseline dates. Its Total uses PrintSP, as
        ' the ESP rows do.
        If reportitems.PSP Then
            createTaskLine(currenttask)
            CreateTaskDates(currenttask, offsetConstantEnum.AllBaseline)
            If Not CumulativeReport Then
                currenttask.PrintPSPrp(firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                currenttask.PrintPSP(firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            currenttask.PrintPSP(Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToStatus))
            currenttask.PrintPSPtc(Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToComplete))
            currenttask.PrintSP(Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PSP"
            CurrentRow += 1
        End If

        ' Reports on individual variances for each

        If reportitems.SV_E Then
            ' Variance rows fill only the period columns and Total, leaving To Status and To
            ' Complete empty.
            createTaskLine(currenttask)
            CreateTaskDates(currenttask, offsetConstantEnum.AllEarly)
            If Not CumulativeReport Then
                currenttask.PrintSVRP(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                currenttask.PrintSV(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            ' Total is taken at lastperiod, while the other rows' To Status cells use
            ' statusPeriod. With ReportDuration ToStatus, Setup sets lastperiod to statusPeriod,
            ' so both refer to the same period.
            currenttask.PrintSV(reportitems.dataType, True, lastperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "SV"
            CurrentRow += 1
        End If

        ' Late SV row, with the False argument and LS/LF dates.
        If reportitems.SV_L Then
            createTaskLine(currenttask)
            CreateTaskDates(currenttask, offsetConstantEnum.AllLate)
            If Not CumulativeReport Then
                currenttask.PrintSVRP(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                currenttask.PrintSV(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            currenttask.PrintSV(reportitems.dataType, False, lastperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "SV(L)"
            CurrentRow += 1
        End If

        ' CV rows take their Field label from strCV_E or strCV_L, chosen by the report's data
        ' type.
        If reportitems.CV_E Then
            createTaskLine(currenttask)
            CreateTaskDates(currenttask, offsetConstantEnum.AllEarly)
            If Not CumulativeReport Then
                currenttask.PrintCVrp(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                currenttask.PrintCV(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            currenttask.PrintCV(reportitems.dataType, True, lastperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = strCV_E(reportitems.dataType)
            CurrentRow += 1
        End If


        If reportitems.CV_L Then
            createTaskLine(currenttask)
            CreateTaskDates(currenttask, offsetConstantEnum.AllLate)
            If Not CumulativeReport Then
                currenttask.PrintCVrp(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                currenttask.PrintCV(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            currenttask.PrintCV(reportitems.dataType, False, lastperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = strCV_L(reportitems.dataType)
            CurrentRow += 1
        End If

        ' SPV rows follow the SV layout: period columns plus a Total at lastperiod.
        If reportitems.SPV_E Then
            createTaskLine(currenttask)
            CreateTaskDates(currenttask, offsetConstantEnum.AllEarly)
            If Not CumulativeReport Then
                currenttask.PrintSPVrp(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                currenttask.PrintSPV(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            currenttask.PrintSPV(reportitems.dataType, True, lastperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "SPV"
            CurrentRow += 1
        End If

        If reportitems.SPV_L Then
            createTaskLine(currenttask)
            CreateTaskDates(currenttask, offsetConstantEnum.AllLate)
            If Not CumulativeReport Then
                currenttask.PrintSPVrp(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                currenttask.PrintSPV(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            currenttask.PrintSPV(reportitems.dataType, False, lastperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "SPV(L)"
            CurrentRow += 1
        End If

        ' P rows take no data type argument; their Total is the single-period value at lastperiod.
        If reportitems.P_E Then
            createTaskLine(currenttask)
            CreateTaskDates(currenttask, offsetConstantEnum.AllEarly)
            If Not CumulativeReport Then
                currenttask.PrintPrp(True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                currenttask.PrintP(True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            currenttask.PrintP(True, lastperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "P"
            CurrentRow += 1
        End If

        If reportitems.P_L Then
            createTaskLine(currenttask)
            CreateTaskDates(currenttask, offsetConstantEnum.AllLate)
            If Not CumulativeReport Then
                currenttask.PrintPrp(False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                currenttask.PrintP(False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            currenttask.PrintP(False, lastperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "P(L)"
            CurrentRow += 1
        End If

        ' PP rows follow the P layout, using the PP methods.
        If reportitems.PP_E Then
            createTaskLine(currenttask)
            CreateTaskDates(currenttask, offsetConstantEnum.AllEarly)
            If Not CumulativeReport Then
                currenttask.PrintPPrp(True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                currenttask.PrintPP(True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            currenttask.PrintPP(True, lastperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PP"
            CurrentRow += 1
        End If

        If reportitems.PP_L Then
            createTaskLine(currenttask)
            CreateTaskDates(currenttask, offsetConstantEnum.AllLate)
            If Not CumulativeReport Then
                currenttask.PrintPPrp(False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                currenttask.PrintPP(False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            currenttask.PrintPP(False, lastperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PP(L)"
            CurrentRow += 1
        End If


        ' Stepped once per task, even when no item flag is set and no row was written.
        progressForm.ProgressBar1.PerformStep()
    End Sub

    ''' <summary>
    ''' Writes the identifying columns for the current task: project in 1, WBS in 2, UID in 3, task
    ''' name in 4 and the reporting field in 5. It then applies formatCells to columns 2 to 5 with
    ''' the values shown. Every item block calls it, but it acts only once per task.
    ''' </summary>
    Private Sub createTaskLine(ByVal currenttask As PeriodDataBase)
        ' After the first call for a task the flag is set, so later rows of the same block stay
        ' blank in columns 1 to 5. Example: with EV_E and EV_L set, row 9 gets the identifiers and
        ' row 10 does not.
        If createdTaskLine Then Exit Sub
        DestSheet.Cells(CurrentRow, 1).Value = currenttask.Project
        ' The task name goes under the Activity heading in column 4, and ReportingField goes under
        ' the Calc.CAtext heading in column 5.
        DestSheet.Cells(CurrentRow, 4).Value = currenttask.task_Renamed
        formatCells(DestSheet.Cells(CurrentRow, 4), 32)
        DestSheet.Cells(CurrentRow, 2).Value = currenttask.WBS
        formatCells(DestSheet.Cells(CurrentRow, 2), 32)
        DestSheet.Cells(CurrentRow, 3).Value = currenttask.UID
        formatCells(DestSheet.Cells(CurrentRow, 3), 64)
        DestSheet.Cells(CurrentRow, 5).Value = currenttask.ReportingField
        formatCells(DestSheet.Cells(CurrentRow, 5), 32)
        createdTaskLine = True
    End Sub

    ''' <summary>
    ''' Fills the date columns of the current row for the chosen kind. ES/EF use the task's start
    ''' and end, LS/LF its late dates, and BS/BF its baseline dates. It is called for every row, so
    ''' each row of a task shows the dates for its own kind even though the identifiers appear only
    ''' once.
    ''' </summary>
    Private Sub CreateTaskDates(ByVal currenttask As PeriodDataBase, ByVal dataField As offsetConstantEnum)
        If dataField = offsetConstantEnum.AllEarly Then
            DestSheet.Cells(CurrentRow, 6).value = "ES"
            DestSheet.Cells(CurrentRow, 8).value = "EF"
            DestSheet.Cells(CurrentRow, 7).value = currenttask.StartDate()
            DestSheet.Cells(CurrentRow, 9).value = currenttask.EndDate()
        ElseIf dataField = offsetConstantEnum.AllLate Then
            DestSheet.Cells(CurrentRow, 6).value = "LS"
            DestSheet.Cells(CurrentRow, 8).value = "LF"
            DestSheet.Cells(CurrentRow, 7).value = currenttask.lateStartDate()
            DestSheet.Cells(CurrentRow, 9).value = currenttask.lateEndDate()
        ElseIf dataField = offsetConstantEnum.AllBaseline Then
            DestSheet.Cells(CurrentRow, 6).value = "BS"
            DestSheet.Cells(CurrentRow, 8).value = "BF"
            DestSheet.Cells(CurrentRow, 7).value = currenttask.baselineStartDate()
            DestSheet.Cells(CurrentRow, 9).value = currenttask.baselineEndDate()
        End If
        ' Both date cells are formatted on every call, even when dataField matches none of the
        ' three kinds and the cells stay empty.
        formatdaterange(DestSheet.Cells(CurrentRow, 7))
        formatdaterange(DestSheet.Cells(CurrentRow, 9))
    End Sub

    ''' <summary>
    ''' Closes the report in three stages. First comes an optional row for actuals not assigned to
    ''' any task. Next comes a second heading row followed by totals rows computed by Calc across
    ''' all tasks. Last come the page layout and the progress window shutdown. The method continues
    ''' from CurrentRow as left by the last AddTask.
    ''' </summary>
    Public Overrides Sub Finish()
        Dim TotalVal As Double
        Dim atot As Actual
        Dim i As Integer
        ' Unassigned actuals are looked up only when Calc has actuals, and only for the byCA and
        ' ByWBS report types. For other types atot stays Nothing and the whole section is skipped.
        If Calc.HaveActuals Then
            atot = Nothing
            If myReportType = PeriodReportType.byCA Then
                ' Errors from the lookup are ignored, so a missing entry leaves atot as Nothing.
                ' Normal error handling is restored straight after.
                On Error Resume Next
                ' The byCA report reads the ActualsByCA entry stored under the string key shown.
                atot = Calc.actuals.ActualsByCA("~*~")
                On Error GoTo 0
            ElseIf ReportType = PeriodReportType.ByWBS Then
                On Error Resume Next
                ' The ByWBS report reads the actuals held without a WBS.
                atot = Calc.actuals.ActualsWithoutWBS
                On Error GoTo 0
            End If
            If atot IsNot Nothing Then
                ' This section appears only when the report has an AC row and the stored actual
                ' total cost is above zero, whatever the report's data type. Example: a work
                ' report with AC_L set and actualTotalCost 0 writes nothing here.
                If (reportitems.AC_E Or reportitems.AC_L) And (atot.actualTotalCost > 0) Then
                    ' Writes a blank row, then a row of period dates from column 14, then the data
                    ' row, so the actuals line has its own date headings.
                    CurrentRow += 1
                    CreateDates(CurrentRow, EVECalculatedColDataStart, firstperiod, lastperiod)
                    CurrentRow += 1
                    If atot.actualTotalCost > 0 Then
                        ' no id - not known.
                        If myReportType = PeriodReportType.byCA Then
                            ' Labels depend on grouping. A byCA report marks the WBS as N/A and
                            ' the grouping field as Unspecified; the ByWBS report does the
                            ' reverse.
                            DestSheet.Cells(CurrentRow, 2).value = "N/A"
                            DestSheet.Cells(CurrentRow, 5).value = "Unspecified"
                        Else
                            DestSheet.Cells(CurrentRow, 2).value = "Unspecified WBS"
                            DestSheet.Cells(CurrentRow, 5).value = "N/A"
                        End If
                        DestSheet.Cells(CurrentRow, 3).value = "N/A"
                        ' Column 10 names this row. Columns 11 and 12 stay empty, so only Total
                        ' and the period columns carry values.
                        DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "AC/Accrued"
                        ' The Total column takes the total for the report's data type. If no type
                        ' matches, the cell stays empty but is still formatted.
                        If reportitems.dataType = valueType.typeCost Then
                            DestSheet.Cells(CurrentRow, EVECalculatedColTotal).value = atot.actualTotalCost
                        ElseIf reportitems.dataType = valueType.typeWork Then
                            DestSheet.Cells(CurrentRow, EVECalculatedColTotal).value = atot.actualTotalWork
                        ElseIf reportitems.dataType = valueType.typeQty Then
                            DestSheet.Cells(CurrentRow, EVECalculatedColTotal).value = atot.actualTotalQty
                        End If
                        FormatRange(DestSheet.Cells(CurrentRow, EVECalculatedColTotal), reportitems.dataType)
                        ' TotalVal restarts at zero for the running sum of the report's data type
                        ' used by cumulative reports. For example, actual values of 100, 50 and 25
                        ' give cells of 100, 150 and 175.
                        TotalVal = 0
                        ' Period i goes to column EVECalculatedColDataStart + i - firstperiod, from
                        ' firstperiod up to Calc.LastActualsPeriod. Periods before firstperiod are
                        ' only added to TotalVal.
                        For i = 0 To Calc.LastActualsPeriod
                            ' Stays 0 when the data type matches none of the three branches, so
                            ' the row then shows zeros.
                            Dim periodValue As Double = 0
                            If reportitems.dataType = valueType.typeCost Then
                                periodValue = atot.ActualCost(i)
                            ElseIf reportitems.dataType = valueType.typeWork Then
                                periodValue = atot.ActualWork(i)
                            ElseIf reportitems.dataType = valueType.typeQty Then
                                periodValue = atot.ActualQty(i)
                            End If
                            ' Adding before the skip below keeps periods before firstperiod in the
                            ' running sum. Example: with firstperiod 2 and values 10, 20 and 30
                            ' for periods 0 to 2, column 14 shows 30 in a period report and 60 in
                            ' a cumulative one.
                            TotalVal += periodValue
                            ' Periods before the shown range write no cell.
                            If i < firstperiod Then Continue For
                            If Not CumulativeReport Then
                                DestSheet.Cells(CurrentRow, EVECalculatedColDataStart + i - firstperiod).value = periodValue
                            Else
                                DestSheet.Cells(CurrentRow, EVECalculatedColDataStart + i - firstperiod).value = TotalVal
                            End If
                            FormatRange(DestSheet.Cells(CurrentRow, EVECalculatedColDataStart + i - firstperiod), reportitems.dataType)
                        Next
                        ' Moves past the actuals row, so the gap and heading below start after it.
                        CurrentRow += 1
                    End If
                End If
            End If
        End If

        ' Writes one blank row, then a heading row for the totals block with period dates and the
        ' Field, To Status, To Complete and Total labels. Columns 1 to 9 get no headings here.
        CurrentRow += 1
        CreateDates(CurrentRow, EVECalculatedColDataStart, firstperiod, lastperiod)
        DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "Field"
        DestSheet.Cells(CurrentRow, EVECalculatedColType).font.bold = True

        DestSheet.Cells(CurrentRow, EVECalculatedColToStatus).value = "To Status"
        DestSheet.Cells(CurrentRow, EVECalculatedColToStatus).font.bold = True

        DestSheet.Cells(CurrentRow, EVECalculatedColToComplete).value = "To Complete"
        DestSheet.Cells(CurrentRow, EVECalculatedColToComplete).font.bold = True

        DestSheet.Cells(CurrentRow, EVECalculatedColTotal).value = "Total"
        DestSheet.Cells(CurrentRow, EVECalculatedColTotal).font.bold = True

        ' Totals rows start on the row after this heading.
        CurrentRow += 1

        ' Totals rows mirror the task rows but are printed by Calc across all tasks, in the same
        ' order as AddTask. "Total" goes in column 9, where task rows hold their end date.
        If reportitems.EV_E Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintEVrp(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintEV(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            Calc.PrintEV(reportitems.dataType, True, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToStatus))
            Calc.PrintEVtc(reportitems.dataType, True, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToComplete))
            Calc.PrintBAC(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV"
            CurrentRow += 1
            ' Average rows are written only in period reports with Averages set: average, average
            ' variance, split average and split average variance. The split pair also receive
            ' statusPeriod. Example: EV_E with Averages in a period report writes five rows; in a
            ' cumulative report it writes one.
            If Not CumulativeReport And reportitems.Averages Then
                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintEVaverage(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV (Average)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintEVAverageVariance(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV (Average Variance)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintEVsplitAverage(reportitems.dataType, True, firstperiod, lastperiod, Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV (Split Average)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintEVsplitAverageVariance(reportitems.dataType, True, firstperiod, lastperiod, Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV (Split Average Variance)"
                CurrentRow += 1
            End If
        End If

        ' Late EV totals use False and add (L) to every label, including the average rows.
        If reportitems.EV_L Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintEVrp(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintEV(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            Calc.PrintEV(reportitems.dataType, False, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToStatus))
            Calc.PrintEVtc(reportitems.dataType, False, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToComplete))
            Calc.PrintBAC(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV(L)"
            CurrentRow += 1
            If Not CumulativeReport And reportitems.Averages Then
                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintEVaverage(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV(L) (Average)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintEVAverageVariance(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV(L) (Average Variance)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintEVsplitAverage(reportitems.dataType, False, firstperiod, lastperiod, Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV(L) (Split Average)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintEVsplitAverageVariance(reportitems.dataType, False, firstperiod, lastperiod, Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV(L) (Split Average Variance)"
                CurrentRow += 1
            End If
        End If

        ' EV2 totals follow the EV pattern, with PrintBAC2 in Total and EV2 labels.
        If reportitems.EV2_E Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintEV2rp(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintEV2(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            Calc.PrintEV2(reportitems.dataType, True, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToStatus))
            Calc.PrintEV2tc(reportitems.dataType, True, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToComplete))
            Calc.PrintBAC2(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV2"
            CurrentRow += 1
            If Not CumulativeReport And reportitems.Averages Then
                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintEV2average(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV2 (Average)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintEV2AverageVariance(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV2 (Average Variance)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintEV2splitAverage(reportitems.dataType, True, firstperiod, lastperiod, Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV2 (Split Average)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintEV2splitAverageVariance(reportitems.dataType, True, firstperiod, lastperiod, Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV2 (Split Average Variance)"
                CurrentRow += 1
            End If
        End If

        If reportitems.EV2_L Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintEV2rp(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintEV2(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            Calc.PrintEV2(reportitems.dataType, False, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToStatus))
            Calc.PrintEV2tc(reportitems.dataType, False, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToComplete))
            Calc.PrintBAC2(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV2(L)"
            CurrentRow += 1
            If Not CumulativeReport And reportitems.Averages Then
                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintEV2average(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV2(L) (Average)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintEV2AverageVariance(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV2(L) (Average Variance)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintEV2splitAverage(reportitems.dataType, False, firstperiod, lastperiod, Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV2(L) (Split Average)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintEV2splitAverageVariance(reportitems.dataType, False, firstperiod, lastperiod, Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "EV2(L) (Split Average Variance)"
                CurrentRow += 1
            End If
        End If

        ' PV totals take no early or late argument, and neither do their average methods.
        If reportitems.PV Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintPVrp(reportitems.dataType, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintPV(reportitems.dataType, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            Calc.PrintPV(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToStatus))
            Calc.PrintPVtc(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToComplete))
            Calc.PrintBAC(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PV"
            CurrentRow += 1
            If Not CumulativeReport And reportitems.Averages Then
                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintPVaverage(reportitems.dataType, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PV (Average)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintPVAverageVariance(reportitems.dataType, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PV (Average Variance)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintPVsplitAverage(reportitems.dataType, firstperiod, lastperiod, Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PV (Split Average)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintPVsplitAverageVariance(reportitems.dataType, firstperiod, lastperiod, Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PV (Split Average Variance)"
                CurrentRow += 1
            End If
        End If

        ' PV2 totals mirror PV, with PrintBAC2 in Total.
        If reportitems.PV2 Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintPV2rp(reportitems.dataType, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintPV2(reportitems.dataType, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            Calc.PrintPV2(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToStatus))
            Calc.PrintPV2tc(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToComplete))
            Calc.PrintBAC2(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PV2"
            CurrentRow += 1
            If Not CumulativeReport And reportitems.Averages Then
                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintPV2average(reportitems.dataType, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PV2 (Average)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintPV2AverageVariance(reportitems.dataType, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PV2 (Average Variance)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintPV2splitAverage(reportitems.dataType, firstperiod, lastperiod, Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PV2 (Split Average)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintPV2splitAverageVariance(reportitems.dataType, firstperiod, lastperiod, Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PV2 (Split Average Variance)"
                CurrentRow += 1
            End If
        End If

        ' Actual totals put PrintEAC in Total. Their average labels are strAC_E for the data type
        ' plus a suffix.
        If reportitems.AC_E Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintACrp(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintAC(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            Calc.PrintAC(reportitems.dataType, True, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToStatus))
            Calc.PrintACtc(reportitems.dataType, True, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToComplete))
            Calc.PrintEAC(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = strAC_E(reportitems.dataType)
            CurrentRow += 1
            If Not CumulativeReport And reportitems.Averages Then
                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintACaverage(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = strAC_E(reportitems.dataType) & " (Average)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintACaverageVariance(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = strAC_E(reportitems.dataType) & " (Average Variance)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintACsplitAverage(reportitems.dataType, True, firstperiod, lastperiod, Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = strAC_E(reportitems.dataType) & " (Split Average)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintACsplitAverageVariance(reportitems.dataType, True, firstperiod, lastperiod, Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = strAC_E(reportitems.dataType) & " (Split Average Variance)"
                CurrentRow += 1
            End If
        End If

        ' Late actual totals, labelled with strAC_L.
        If reportitems.AC_L Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintACrp(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintAC(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            Calc.PrintAC(reportitems.dataType, False, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToStatus))
            Calc.PrintACtc(reportitems.dataType, False, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToComplete))
            Calc.PrintEAC(reportitems.dataType, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = strAC_L(reportitems.dataType)
            CurrentRow += 1
            If Not CumulativeReport And reportitems.Averages Then
                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintACaverage(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = strAC_L(reportitems.dataType) & " (Average)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintACaverageVariance(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = strAC_L(reportitems.dataType) & " (Average Variance)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintACsplitAverage(reportitems.dataType, False, firstperiod, lastperiod, Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = strAC_L(reportitems.dataType) & " (Split Average)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintACsplitAverageVariance(reportitems.dataType, False, firstperiod, lastperiod, Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = strAC_L(reportitems.dataType) & " (Split Average Variance)"
                CurrentRow += 1
            End If
        End If

        ' ESP totals take no data type argument, so they are identical in each data type's report.
        If reportitems.ESP_E Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintESPrp(True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintESP(True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            Calc.PrintESP(True, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToStatus))
            Calc.PrintESPtc(True, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToComplete))
            Calc.PrintSP(Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "ESP"
            CurrentRow += 1
            If Not CumulativeReport And reportitems.Averages Then
                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintESPaverage(True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "ESP (Average)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintESPAverageVariance(True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "ESP (Average Variance)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintESPsplitAverage(True, firstperiod, lastperiod, Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "ESP (Split Average)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintESPsplitAverageVariance(True, firstperiod, lastperiod, Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "ESP (Split Average Variance)"
                CurrentRow += 1
            End If
        End If

        If reportitems.ESP_L Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintESPrp(False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintESP(False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            Calc.PrintESP(False, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToStatus))
            Calc.PrintESPtc(False, Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToComplete))
            Calc.PrintSP(Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "ESP(L)"
            CurrentRow += 1
            If Not CumulativeReport And reportitems.Averages Then
                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintESPaverage(False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "ESP(L) (Average)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintESPAverageVariance(False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "ESP(L) (Average Variance)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintESPsplitAverage(False, firstperiod, lastperiod, Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "ESP(L) (Split Average)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintESPsplitAverageVariance(False, firstperiod, lastperiod, Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "ESP(L) (Split Average Variance)"
                CurrentRow += 1
            End If
        End If

        ' PSP totals follow the ESP layout, with no early or late argument.
        If reportitems.PSP Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintPSPrp(firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintPSP(firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            Calc.PrintPSP(Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToStatus))
            Calc.PrintPSPtc(Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColToComplete))
            Calc.PrintSP(Calc.statusPeriod(), Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PSP"
            CurrentRow += 1
            If Not CumulativeReport And reportitems.Averages Then
                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintPSPaverage(firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PSP (Average)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintPSPAverageVariance(firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PSP (Average Variance)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintPSPsplitAverage(firstperiod, lastperiod, Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PSP (Split Average)"
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 9).value = "Total"
                Calc.PrintPSPsplitAverageVariance(firstperiod, lastperiod, Calc.statusPeriod(), DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
                DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PSP (Split Average Variance)"
                CurrentRow += 1
            End If
        End If

        ' do variances
        If reportitems.SV_E Then
            ' Variance totals fill the period columns and a Total at lastperiod. They have no
            ' average rows and leave To Status and To Complete empty.
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintSVRP(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintSV(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            Calc.PrintSV(reportitems.dataType, True, lastperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "SV"
            CurrentRow += 1
        End If

        If reportitems.SV_L Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintSVRP(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintSV(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            Calc.PrintSV(reportitems.dataType, False, lastperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "SV(L)"
            CurrentRow += 1
        End If

        ' CV totals are labelled with strCV_E or strCV_L for the data type.
        If reportitems.CV_E Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintCVrp(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintCV(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            Calc.PrintCV(reportitems.dataType, True, lastperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = strCV_E(reportitems.dataType)
            CurrentRow += 1
        End If

        If reportitems.CV_L Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintCVrp(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintCV(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            Calc.PrintCV(reportitems.dataType, False, lastperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = strCV_L(reportitems.dataType)
            CurrentRow += 1
        End If

        ' SPV totals follow the SV layout.
        If reportitems.SPV_E Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintSPVrp(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintSPV(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            Calc.PrintSPV(reportitems.dataType, True, lastperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "SPV"
            CurrentRow += 1
        End If

        If reportitems.SPV_L Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintSPVrp(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintSPV(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            Calc.PrintSPV(reportitems.dataType, False, lastperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "SPV(L)"
            CurrentRow += 1
        End If

        ' P and PP totals take no data type argument; their Total is the value at lastperiod.
        If reportitems.P_E Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintPrp(True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintP(True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            Calc.PrintP(True, lastperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "P"
            CurrentRow += 1
        End If

        If reportitems.P_L Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintPrp(False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintP(False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            Calc.PrintP(False, lastperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "P(L)"
            CurrentRow += 1
        End If

        If reportitems.PP_E Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintPPrp(True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintPP(True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            Calc.PrintPP(True, lastperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PP"
            CurrentRow += 1
        End If
        If reportitems.PP_L Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintPPrp(False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintPP(False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            Calc.PrintPP(False, lastperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColTotal))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PP(L)"
            CurrentRow += 1
        End If

        ' Index rows appear only in the totals block and fill only the period columns. No per-task
        ' rows exist for them, and Setup's row count leaves them out. The early and late flags
        ' each add one row for SPI, CPI, SRI, TCPI(BAC) and TCPI(EAC), written in pairs, early
        ' then late.
        If reportitems.EV_Indicies_E Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintSPIrp(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintSPI(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "SPI"
            CurrentRow += 1
        End If
        If reportitems.EV_Indicies_L Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintSPIrp(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintSPI(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "SPI(L)"
            CurrentRow += 1
        End If

        If reportitems.EV_Indicies_E Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintCPIrp(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintCPI(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            ' CPI labels come from strCPI_E or strCPI_L by data type; the other index labels are
            ' fixed text.
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = strCPI_E(reportitems.dataType)
            CurrentRow += 1
        End If
        If reportitems.EV_Indicies_L Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintCPIrp(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintCPI(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = strCPI_L(reportitems.dataType)
            CurrentRow += 1
        End If

        ' SRI rows use the same period-or-cumulative switch as SPI.
        If reportitems.EV_Indicies_E Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintSRIrp(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintSRI(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "SRI"
            CurrentRow += 1
        End If
        If reportitems.EV_Indicies_L Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintSRIrp(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintSRI(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "SRI(L)"
            CurrentRow += 1
        End If
        ' TCPI(BAC) and then TCPI(EAC) rows follow, each as an early-then-late pair with the same
        ' switch.
        If reportitems.EV_Indicies_E Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintTCPIbacRP(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintTCPIbac(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "TCPI(BAC)"
            CurrentRow += 1
        End If
        If reportitems.EV_Indicies_L Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintTCPIbacRP(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintTCPIbac(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "TCPI(BAC)(L)"
            CurrentRow += 1
        End If

        If reportitems.EV_Indicies_E Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintTCPIeacRP(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintTCPIeac(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "TCPI(EAC)"
            CurrentRow += 1
        End If
        If reportitems.EV_Indicies_L Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintTCPIeacRP(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintTCPIeac(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "TCPI(EAC)(L)"
            CurrentRow += 1
        End If

        ' PPI rows have their own pair of flags and take no data type argument.
        If reportitems.P_Indicies_E Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintPPIrp(True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintPPI(True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PPI"
            CurrentRow += 1
        End If
        If reportitems.P_Indicies_L Then
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            If Not CumulativeReport Then
                Calc.PrintPPIrp(False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            Else
                Calc.PrintPPI(False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            End If
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PPI(L)"
            CurrentRow += 1
        End If

        ' The ES index rows call the same method in period and cumulative reports, so
        ' CumulativeReport does not change them. Each fills only the period columns. The label and
        ' the column 9 "Total" are written after the values, on the same row.
        If reportitems.ES_Indicies_E Then
            Calc.PrintSS(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "SS"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_L Then
            Calc.PrintSS(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "SS(L)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_E Then
            Calc.PrintSF(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "SF"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_L Then
            Calc.PrintSF(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "SF(L)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_E Then
            Calc.PrintED(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "ED"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_L Then
            Calc.PrintED(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "ED(L)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If

        ' BS, BF and PD take no early or late argument, so one row of each is written when either
        ' ES index flag is set.
        If reportitems.ES_Indicies_E Or reportitems.ES_Indicies_L Then
            Calc.PrintBS(reportitems.dataType, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "BS"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_E Or reportitems.ES_Indicies_L Then
            Calc.PrintBF(reportitems.dataType, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "BF"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_E Or reportitems.ES_Indicies_L Then
            Calc.PrintPD(reportitems.dataType, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "PD"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If

        ' ES(cum) has both an early and a late row; the (cum) label is used in both report modes.
        If reportitems.ES_Indicies_E Then
            Calc.PrintES(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "ES(cum)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_L Then
            Calc.PrintES(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "ES(cum)(L)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_E Or reportitems.ES_Indicies_L Then
            ' AT(cum) is written once for either flag, always with the True argument.
            Calc.PrintAT(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "AT(cum)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If

        ' SV(t), SV(t)%, SPI(t), TSPI (PD), TSPI (ED) and VAC(t) each follow as an early row then
        ' a late row, in that order.
        If reportitems.ES_Indicies_E Then
            Calc.PrintSVt(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "SV(t)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_L Then
            Calc.PrintSVt(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "SV(t)(L)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_E Then
            Calc.PrintSVtPercent(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "SV(t)%"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_L Then
            Calc.PrintSVtPercent(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "SV(t)%(L)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_E Then
            Calc.PrintSPIt(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "SPI(t)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_L Then
            Calc.PrintSPIt(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "SPI(t)(L)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_E Then
            Calc.PrintTSPIpd(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "TSPI (PD)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_L Then
            Calc.PrintTSPIpd(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "TSPI(PD)(L)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_E Then
            Calc.PrintTSPIed(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "TSPI (ED)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_L Then
            Calc.PrintTSPIed(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "TSPI(ED)(L)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_E Then
            Calc.PrintVACt(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "VAC(t)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_L Then
            Calc.PrintVACt(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "VAC(t)(L)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_E Then
            ' The IEAC rows follow in three forms for IEAC1 (days, date and the t form), then
            ' IEAC2(t), IEAC3(t) and IEAC4(t). Each is written early then late.
            Calc.PrintIEACt(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "IEAC1(Days)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_L Then
            Calc.PrintIEACt(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "IEAC1(Days)(L)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_E Then
            Calc.PrintIEACTdate(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "IEAC1(t)(Date)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_L Then
            Calc.PrintIEACTdate(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "IEAC1(t)(Date)(L)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_E Then
            Calc.PrintIEAC1t(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "IEAC1(t)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_L Then
            Calc.PrintIEAC1t(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "IEAC1(t)(L)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_E Then
            Calc.PrintIEAC2t(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "IEAC2(t)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_L Then
            Calc.PrintIEAC2t(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "IEAC2(t)(L)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_E Then
            Calc.PrintIEAC3t(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "IEAC3(t)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_L Then
            Calc.PrintIEAC3t(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "IEAC3(t)(L)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_E Then
            Calc.PrintIEAC4t(reportitems.dataType, True, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "IEAC4(t)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If
        If reportitems.ES_Indicies_L Then
            Calc.PrintIEAC4t(reportitems.dataType, False, firstperiod, lastperiod, DestSheet.Cells(CurrentRow, EVECalculatedColDataStart))
            DestSheet.Cells(CurrentRow, EVECalculatedColType).value = "IEAC4(t)(L)"
            DestSheet.Cells(CurrentRow, 9).value = "Total"
            CurrentRow += 1
        End If


        ' Final layout after all rows. FinishReport runs, the bar is shown full, splitWindow is
        ' called at heading row 8 and the Total column, and page headers get the project name.
        ' RepeatHeadingRows is given row 8 as both first and last heading row, and the progress
        ' window closes.
        FinishReport()
        ' Set straight to the maximum so the bar ends full even if fewer steps were taken.
        progressForm.ProgressBar1.Value = progressForm.ProgressBar1.Maximum
        splitWindow(DestSheet, 8, EVECalculatedColTotal)
        addPageHeaders(DestSheet.PageSetup, Calc.projectname(), True, DestSheet)
        RepeatHeadingRows(DestSheet, 8, 8)
        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)

    End Sub

End Class
