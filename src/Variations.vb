' Builds an Excel worksheet that lists only the tasks carrying a variation, arranged in a grouping
' hierarchy with a heading row and a total row for each group, then a grand total row. The shared
' initialise creates one report and registers it. The constructor builds the Grouping from a stack
' of fields, and AddTask feeds qualifying tasks into it. Setup prepares the sheet and points
' CurrentRow at the first data row. Finish then prints the groups recursively and applies the
' totals, shading, borders and widths, so Setup and every AddTask call are expected before Finish.
' The column cursor col, CurrentRow, the firstrow flag and the recorded column positions are
' instance state shared by all these steps.
Imports Microsoft.Office.Interop

Friend Class VariationsReport
    Inherits PeriodReportBase

    ''' <summary>
    ''' Returns without registering anything when no options were given. Otherwise the report is
    ''' always built with the ByWBS period type and added only to reports and ByTask, leaving the CA
    ''' and project lists untouched.
    ''' </summary>
    Public Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, ByVal reportoptions As VariationsReportOptions, ByVal calcdata As Calculation, ByVal reports As List(Of ReportBase), _
                         ByVal ByTask As List(Of ReportBase), ByVal ByCA As List(Of ReportBase), ByVal ByProject As List(Of ReportBase), ByVal ByCAByProject As List(Of ReportBase), ByVal wb As Excel.Workbook)

        If reportoptions Is Nothing Then Exit Sub

        Dim newreport As New VariationsReport(GlobalOptions, calcdata, wb, reportoptions, PeriodReportType.ByWBS)

        reports.Add(newreport)
        ByTask.Add(newreport)
    End Sub

    Public Overrides Sub AddTask(ByVal currentTask As PeriodDataBase)
        ' Tasks whose Variation is None are dropped here, so they never reach the grouping and
        ' never appear on the sheet.
        If currentTask.Variation <> VariationType.None Then
            TopLevelGrouping.addtask(currentTask)
        End If
    End Sub

    ''' <summary>
    ''' True from construction until the first row is written. While it is set, addheading writes
    ''' the labels into heading row 9 and records StartVar and EndVar.
    ''' </summary>
    Private firstrow As Boolean

    Protected myReportOptions As VariationsReportOptions
    Protected TopLevelGrouping As Grouping

    ''' <summary>
    ''' Maps a sheet row number to the grouping level of the group heading or total written there.
    ''' PrintGroup fills it and Finish reads it to shade those rows.
    ''' </summary>
    Protected RowColours As New Dictionary(Of Integer, Integer)

    ''' <summary>
    ''' Column cursor shared by addheading, PrintGroup and Finish. Each row resets it to startCol
    ''' before writing.
    ''' </summary>
    Private col As Integer

    Private Const startCol As Integer = 1
    Private lastcol As Integer = 0
    ''' <summary>
    ''' Row 8 is the caption band above the columns (Createborders merges it over multi-column
    ''' blocks), row 9 holds the column labels, and data starts at row 10.
    ''' </summary>
    Private Const titleRow As Integer = 8
    Private Const headingrow As Integer = 9
    Private Const startrow As Integer = 10

    ''' <summary>
    ''' Each of these stays 0 until its column is written. Createborders ignores 0, so columns
    ''' switched off in the options get no borders.
    ''' </summary>
    Private DateStart As Integer = 0
    Private DateEnd As Integer = 0
    Private colProject As Integer = 0
    Private colwbs As Integer = 0
    Private colDescription As Integer = 0
    Private ColCA As Integer = 0
    Private ColOBS As Integer = 0
    Private ColResource As Integer = 0
    Private ColStage As Integer = 0
    Private ColArea As Integer = 0
    Private ColUser1 As Integer = 0
    Private ColUser2 As Integer = 0
    Private ColUnits As Integer = 0
    Private StartVar As Integer = 0
    Private EndVar As Integer = 0

    ''' <summary>
    ''' Writes one row at CurrentRow, starting at col. Optional columns come in a fixed order and
    ''' each advances col, so column positions depend only on the options and are the same on every
    ''' row. For example, with only Project and WBS switched on, Project is column 1, WBS is 2,
    ''' Activity is 3 and the four variation columns are 4 to 7.
    ''' </summary>
    Public Sub addheading(ByVal currenttask As PeriodDataBase, ByVal level As Integer)
        If myReportOptions.includeProject Then
            Me.DestSheet.Cells(Me.CurrentRow, col).Value = currenttask.Project
            If firstrow Then
                Me.DestSheet.Cells(9, col).Value = "Project"
            End If

            colProject = col
            col += 1
        End If

        If myReportOptions.includeWBS Then
            Me.DestSheet.Cells(Me.CurrentRow, col).Value = currenttask.WBS
            formatCells(Me.DestSheet.Cells(Me.CurrentRow, col), 32)
            If firstrow Then Me.DestSheet.Cells(9, col).Value = "WBS"
            colwbs = col
            col += 1
        End If

        ' Indents two spaces per level below 1, so level 3 gets four spaces. Math.Max stops a
        ' level of 0 or less from producing a negative count for Space.
        Me.DestSheet.Cells(Me.CurrentRow, col).Value = Space(Math.Max((level - 1) * 2, 0)) & currenttask.task_Renamed
        If firstrow Then
            Me.DestSheet.Cells(9, col).Value = "Activity"
            formatCells(Me.DestSheet.Cells(Me.CurrentRow, col), 32)
        End If
        colDescription = col
        col += 1
        If myReportOptions.includeCA Then
            Me.DestSheet.Cells(Me.CurrentRow, col).Value = currenttask.CA
            formatCells(Me.DestSheet.Cells(Me.CurrentRow, col), 32)
            If firstrow Then Me.DestSheet.Cells(9, col).Value = Calc.CAtext
            ColCA = col
            col += 1
        End If

        If myReportOptions.includeOBS Then
            Me.DestSheet.Cells(Me.CurrentRow, col).Value = currenttask.OBS
            formatCells(Me.DestSheet.Cells(Me.CurrentRow, col), 32)
            If firstrow Then Me.DestSheet.Cells(9, col).Value = "OBS"
            ColOBS = col
            col += 1
        End If

        If myReportOptions.includeResource Then
            Me.DestSheet.Cells(Me.CurrentRow, col).Value = currenttask.Resource
            formatCells(Me.DestSheet.Cells(Me.CurrentRow, col), 32)
            If firstrow Then Me.DestSheet.Cells(9, col).Value = "Resource"
            ColResource = col
            col += 1
        End If

        If myReportOptions.includeStage Then
            Me.DestSheet.Cells(Me.CurrentRow, col).Value = currenttask.Stage
            formatCells(Me.DestSheet.Cells(Me.CurrentRow, col), 32)
            If firstrow Then Me.DestSheet.Cells(9, col).Value = "Stage"
            ColStage = col
            col += 1
        End If
        If myReportOptions.includeArea Then
            Me.DestSheet.Cells(Me.CurrentRow, col).Value = currenttask.Area
            formatCells(Me.DestSheet.Cells(Me.CurrentRow, col), 32)
            If firstrow Then Me.DestSheet.Cells(9, col).Value = "Area"
            ColArea = col
            col += 1
        End If

        If myReportOptions.includeUser1 Then
            Me.DestSheet.Cells(Me.CurrentRow, col).Value = currenttask.userdefined1
            If firstrow Then
                Me.DestSheet.Cells(9, col).Value = "User Defined 1"
                formatCells(Me.DestSheet.Cells(Me.CurrentRow, col), 32)
            End If
            ColUser1 = col
            col += 1
        End If

        If myReportOptions.includeUser2 Then
            Me.DestSheet.Cells(Me.CurrentRow, col).Value = currenttask.userdefined2
            formatCells(Me.DestSheet.Cells(Me.CurrentRow, col), 32)
            If firstrow Then Me.DestSheet.Cells(9, col).Value = "User Defined 2"
            ColUser2 = col
            col += 1
        End If

        If myReportOptions.IncludeUnits Then
            Me.DestSheet.Cells(Me.CurrentRow, col).Value = currenttask.QtyUnit
            formatCells(Me.DestSheet.Cells(Me.CurrentRow, col), 32)
            If firstrow Then Me.DestSheet.Cells(9, col).Value = "Qty. Unit"
            ColUnits = col
            col += 1
        End If


        If myReportOptions.IncludeDates Then
            If firstrow Then
                Me.DestSheet.Cells(9, col).Value = "Start"
                Me.DestSheet.Cells(9, col + 1).Value = "End"
            End If
            Me.DestSheet.Cells(Me.CurrentRow, col).Value = currenttask.StartDate
            formatdaterange(Me.DestSheet.Cells(Me.CurrentRow, col))

            Me.DestSheet.Cells(Me.CurrentRow, col + 1).Value = currenttask.EndDate
            formatdaterange(Me.DestSheet.Cells(Me.CurrentRow, col + 1))

            DateStart = col
            DateEnd = col + 1

            col += 2
        End If

        ' StartVar and EndVar are recorded only on the first row. The four variation columns are
        ' consecutive, so Finish can border them as one block.
        If firstrow Then
            Me.DestSheet.Cells(9, col).Value = "Cost Variation"
            StartVar = col
        End If
        ' Each printVariation call writes the task's variation of the given value type into the
        ' cell passed to it.
        currenttask.printVariation(valueType.typeCost, Me.DestSheet.Cells(Me.CurrentRow, col))
        col += 1
        If firstrow Then Me.DestSheet.Cells(9, col).Value = "SP Variation"
        currenttask.printVariation(valueType.typeSP, Me.DestSheet.Cells(Me.CurrentRow, col))
        col += 1
        If firstrow Then Me.DestSheet.Cells(9, col).Value = "Work Variation"
        currenttask.printVariation(valueType.typeWork, Me.DestSheet.Cells(Me.CurrentRow, col))
        col += 1

        If firstrow Then
            Me.DestSheet.Cells(9, col).Value = "Qty Variation"
            EndVar = col
        End If
        currenttask.printVariation(valueType.typeQty, Me.DestSheet.Cells(Me.CurrentRow, col))
        col += 1

    End Sub

    ''' <summary>
    ''' Resets the cursor, writes the row, moves to the next row and clears firstrow. Whichever data
    ''' or total row is written first therefore also writes the heading labels.
    ''' </summary>
    Sub AddTaskValue(ByVal currentTask As PeriodDataBase, ByVal level As Integer)
        col = startCol
        addheading(currentTask, level)
        CurrentRow = CurrentRow + 1
        firstrow = False
    End Sub

    ''' <summary>
    ''' Walks the grouping depth first. A low-level group prints as a single data row. A group at
    ''' level 1 or deeper prints a shaded description row, then its child groups, then its own child
    ''' tasks one level deeper, then a shaded total row. The top group (level 0) prints only its
    ''' children, and Finish writes its grand total.
    ''' </summary>
    Private Sub PrintGroup(ByVal currentgroup As Grouping)
        If currentgroup.IsLowLevel Then
            AddTaskValue(currentgroup, currentgroup.groupingLevel)
        Else

            If currentgroup.groupingLevel >= 1 Then
                ' Skips the Project and WBS columns so the description lands in the Activity
                ' column, matching the layout in addheading.
                col = startCol
                If myReportOptions.includeProject Then
                    col += 1
                End If

                If myReportOptions.includeWBS Then
                    col += 1
                End If

                RowColours.Add(CurrentRow, currentgroup.groupingLevel)
                ' The level is at least 1 here, so the indent count is never negative.
                Me.DestSheet.Cells(Me.CurrentRow, col).Value = Space((currentgroup.groupingLevel - 1) * 2) & currentgroup.GroupDescription()
                formatCells(Me.DestSheet.Cells(Me.CurrentRow, col), 32)
                Me.CurrentRow = Me.CurrentRow + 1
            End If

            For Each currentchild As Grouping In currentgroup.children.Values
                PrintGroup(currentchild)
            Next
            If currentgroup.groupingLevel >= 1 Then
                For Each currentchild As task In currentgroup.childTasks
                    AddTaskValue(currentchild, currentgroup.groupingLevel + 1)

                Next
            End If
            If currentgroup.groupingLevel >= 1 Then
                ' Renaming the group itself makes addheading print "Total: <description>" in the
                ' Activity column of the total row.
                currentgroup.task_Renamed = "Total: " & currentgroup.GroupDescription()
                RowColours.Add(CurrentRow, currentgroup.groupingLevel)
                ' Passes the group as the task, so its aggregated values fill the total row
                ' through printVariation.
                AddTaskValue(currentgroup, currentgroup.groupingLevel)
            End If
        End If

    End Sub

    Public Overrides Sub Finish()

        TopLevelGrouping.prepareForUse()
        PrintGroup(TopLevelGrouping)
        Dim backgroundcolour As Integer

        ' The top grouping viewed as a PeriodDataBase, used to print the grand total variations.
        Dim t As PeriodDataBase = TopLevelGrouping

        ' Recomputes the column positions by skipping in the same order as addheading, so the
        ' Totals row lines up with the data. Any column added to addheading must be skipped here
        ' too.
        col = startCol
        If myReportOptions.includeProject Then col += 1
        If myReportOptions.includeWBS Then col += 1
        Me.DestSheet.Cells(Me.CurrentRow, col).Value = "Totals"
        col += 1

        If myReportOptions.includeCA Then col += 1

        If myReportOptions.includeOBS Then col += 1

        If myReportOptions.includeResource Then col += 1

        If myReportOptions.includeStage Then col += 1

        If myReportOptions.includeArea Then col += 1

        If myReportOptions.includeUser1 Then col += 1

        If myReportOptions.includeUser2 Then col += 1

        If myReportOptions.IncludeUnits Then col += 1

        If myReportOptions.IncludeDates Then
            Me.DestSheet.Cells(Me.CurrentRow, col).Value = TopLevelGrouping.StartDate
            formatdaterange(Me.DestSheet.Cells(Me.CurrentRow, col))

            Me.DestSheet.Cells(Me.CurrentRow, col + 1).Value = TopLevelGrouping.EndDate
            formatdaterange(Me.DestSheet.Cells(Me.CurrentRow, col + 1))

            col += 2
        End If
        t.printVariation(valueType.typeCost, Me.DestSheet.Cells(Me.CurrentRow, col))
        col += 1
        t.printVariation(valueType.typeSP, Me.DestSheet.Cells(Me.CurrentRow, col))
        col += 1
        t.printVariation(valueType.typeWork, Me.DestSheet.Cells(Me.CurrentRow, col))
        col += 1
        t.printVariation(valueType.typeQty, Me.DestSheet.Cells(Me.CurrentRow, col))
        ' After this step col is one past the last variation column, so col - 1 is the last used
        ' column for the shading ranges.
        col += 1

        ' Levels 1 to 3 get darker-to-lighter grey; deeper levels get the lightest.
        For Each thing As Integer In RowColours.Keys
            Select Case RowColours.Item(thing)
                Case 1
                    backgroundcolour = RGB(185, 185, 185)
                Case 2
                    backgroundcolour = RGB(208, 208, 208)
                Case Is >= 3
                    backgroundcolour = RGB(232, 232, 232)
            End Select
            ' Shades from column 1 to the last variation column. Only levels of 1 or more are ever
            ' recorded, so one of the cases always sets the colour.
            Me.DestSheet.Range(Me.DestSheet.Cells(thing, 1), Me.DestSheet.Cells(thing, col - 1)).Interior.Color = backgroundcolour
        Next


        Me.FinishReport()
        ' Borders the two date columns together and widens them until their combined width is at
        ' least 8.14. Each call below passes 0, which borders a single column without widening it.
        Me.Createborders(DateStart, DateEnd, 8.14)

        Me.Createborders(colProject, colProject, 0)
        Me.Createborders(colwbs, colwbs, 0)
        Me.Createborders(colDescription, colDescription, 0)
        Me.Createborders(ColCA, ColCA, 0)
        Me.Createborders(ColOBS, ColOBS, 0)
        Me.Createborders(ColResource, ColResource, 0)
        Me.Createborders(ColStage, ColStage, 0)
        Me.Createborders(ColArea, ColArea, 0)
        Me.Createborders(ColUser1, ColUser1, 0)
        Me.Createborders(ColUser2, ColUser2, 0)
        Me.Createborders(ColUnits, ColUnits, 0)

        ' Borders the four variation columns as one block, and Createborders merges row 8 across
        ' them.
        Me.Createborders(StartVar, EndVar, 0)

        ' Fills the header band (rows 8 to 9) with colour index 40 and the grand total row with
        ' 34, each up to the last variation column.
        Me.DestSheet.Range(Me.DestSheet.Cells(8, 1), Me.DestSheet.Cells(headingrow, col - 1)).Interior.ColorIndex = 40
        Me.DestSheet.Range(Me.DestSheet.Cells(Me.CurrentRow, 1), Me.DestSheet.Cells(Me.CurrentRow, col - 1)).Interior.ColorIndex = 34
        RepeatHeadingRows(Me.DestSheet, 8, headingrow)
    End Sub
    ''' <summary>
    ''' Does nothing for a 0 column or a reversed range. It applies thin borders via bordercells
    ''' twice: once to the block from row 8 to the totals row, and once to the data rows from 10 to
    ''' the row above the totals. If the block's combined width is below width, the shortfall is
    ''' spread evenly over its columns. For example, widths 3 and 4 against 8.14 add 0.57 to each
    ''' column.
    ''' </summary>
    Private Sub Createborders(ByVal firstCol As Integer, ByVal endcol As Integer, ByVal width As Double)
        If firstCol <= endcol And firstCol > 0 And endcol > 0 Then
            Dim mySheet As Excel.Worksheet = Me.DestSheet
            bordercells(mySheet.Range(mySheet.Cells(8, firstCol), mySheet.Cells(Me.CurrentRow, endcol)), Excel.XlBorderWeight.xlThin)
            bordercells(mySheet.Range(mySheet.Cells(startrow, firstCol), mySheet.Cells(Me.CurrentRow - 1, endcol)), Excel.XlBorderWeight.xlThin)

            If firstCol < endcol Then
                mergeCells(mySheet.Range(mySheet.Cells(8, firstCol), mySheet.Cells(8, endcol)))
            End If

            Dim totalwidth As Double = 0
            For counter As Integer = firstCol To endcol
                totalwidth += mySheet.Columns(counter).ColumnWidth
            Next
            If totalwidth < width Then
                Dim extraWidth As Double = (width - totalwidth) / (endcol - firstCol + 1)
                For counter As Integer = firstCol To endcol
                    mySheet.Columns(counter).ColumnWidth = mySheet.Columns(counter).ColumnWidth + extraWidth
                Next
            End If

        End If
    End Sub

    Public Overrides Sub Setup()
        CreateWorkSheets()
        CreateHeadings()

        ' Splits the window at row 9, the heading row.
        splitWindow(Me.DestSheet, 9, 0)


        ' Data writing starts at row 10. The top grouping's Project is set from the calculation's
        ' project name.
        Me.CurrentRow = startrow
        Me.TopLevelGrouping.Project = Calc.projectname
    End Sub

    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal Calc As Calculation, ByVal DestBook As Excel.Workbook, _
    ByVal reportoptions As VariationsReportOptions, ByVal reportType As PeriodReportType)
        MyBase.New(GlobalOptions, Calc, DestBook, reportType)

        ' Field stack used to build the grouping. Being last in, first out, its top is Variation,
        ' then the report field, then Task. For ReportField Area the order from the top is
        ' Variation, Area, Task. For Task it is Variation, Task. For None it is only Variation.
        Dim fieldsused As New Stack(Of CAfieldType)

        myReportOptions = reportoptions

        Me.HideGridlines = False
        firstrow = True

        Me.DestSheetName = "Variation"

        ' GetGroupingName returns an empty string for any field it does not list, which leaves the
        ' name ending in "by ".
        Me.ReportName = "Variation Report by " & GetGroupingName(reportoptions.ReportField)

        FinaliseReportName()


        If reportoptions.ReportField <> CAfieldType.None Then
            fieldsused.Push(CAfieldType.Task)

            If reportoptions.ReportField <> CAfieldType.Task Then
                fieldsused.Push(reportoptions.ReportField)
            End If
        End If

        fieldsused.Push(CAfieldType.Variation)

        TopLevelGrouping = New Grouping(fieldsused, CAfieldType.None, "", 0, Nothing, Calc.datafile, Calc)
    End Sub


    Private Function GetGroupingName(ByVal field As CAfieldType) As String
        Select Case field
            Case CAfieldType.Area
                Return "Area"

            Case CAfieldType.Awarded
                Return "Awarded"

            Case CAfieldType.CA
                Return "CA"

            Case CAfieldType.CAResource
                Return "CA and Resource"

            Case CAfieldType.Comitted
                Return "Comitted"

            Case CAfieldType.ContractType
                Return "Contract/Purchase Order"

            Case CAfieldType.None
                Return "None"

            Case CAfieldType.OBS
                Return "OBS"

            Case CAfieldType.Project
                Return "Project"

            Case CAfieldType.Resource
                Return "Resource"

            Case CAfieldType.Stage
                Return "Stage"

            Case CAfieldType.Task
                Return "Task"

            Case CAfieldType.User1
                Return "User Defined 1"

            Case CAfieldType.User2
                Return "User Defined 2"

            Case Else
                Return ""
        End Select
    End Function
End Class

''' <summary>
''' Holds the column switches, the grouping field and one VariationsReportItems each for cost, work
''' and quantity. There is no SP entry, so the indexer throws for SP and for any other type.
''' </summary>
Friend Class VariationsReportOptions
    Inherits ReportOptionsBase
    Protected myCostOptions As New VariationsReportItems(valueType.typeCost)
    Protected myWorkOptions As New VariationsReportItems(valueType.typeWork)
    Protected myQtyOptions As New VariationsReportItems(valueType.typeQty)
    Public IncludeDates As Boolean

    Public includeProject As Boolean
    Public includeWBS As Boolean
    Public includeCA As Boolean
    Public includeOBS As Boolean
    Public includeResource As Boolean
    Public includeStage As Boolean
    Public includeArea As Boolean
    Public includeUser1 As Boolean
    Public includeUser2 As Boolean
    Public IncludeUnits As Boolean

    Public ReportField As CAfieldType

    Public Overrides Function OptionsExist() As Boolean
        ' True unless FinaliseOptions has cleared all three items. Because
        ' VariationsReportItems.OptionsExist always returns True, FinaliseOptions as written never
        ' clears any of them.
        OptionsExist = Not (myCostOptions Is Nothing And myQtyOptions Is Nothing And myWorkOptions Is Nothing)
    End Function
    ''' <summary>
    ''' Finalises each item and drops any that reports no options. OptionsExist and the indexer then
    ''' see Nothing for a dropped item.
    ''' </summary>
    Public Overrides Sub FinaliseOptions()
        myCostOptions.FinaliseOptions()
        If Not myCostOptions.OptionsExist() Then myCostOptions = Nothing
        myWorkOptions.FinaliseOptions()
        If Not myWorkOptions.OptionsExist() Then myWorkOptions = Nothing
        myQtyOptions.FinaliseOptions()
        If Not myQtyOptions.OptionsExist() Then myQtyOptions = Nothing
    End Sub

    ''' <summary>
    ''' Indexer mapping a value type to its item. It may return Nothing after FinaliseOptions drops
    ''' an item.
    ''' </summary>
    Default Public ReadOnly Property ReportOptions(ByVal dataType As valueType) As VariationsReportItems
        Get
            Select Case dataType
                Case valueType.typeCost
                    Return myCostOptions
                Case valueType.typeWork
                    Return myWorkOptions
                Case valueType.typeQty
                    Return myQtyOptions
                Case Else
                    Throw New ApplicationException("Invalid Datatype passed to DetailedReportOptions.ReportOptions")
            End Select
        End Get
    End Property

End Class

''' <summary>
''' Tags an options item with its value type. It always reports that options exist and has nothing
''' to finalise.
''' </summary>
Friend Class VariationsReportItems
    Inherits ReportOptionsBase
    Public dataType As valueType

    Public Overrides Function OptionsExist() As Boolean
        OptionsExist = True
    End Function
    Public Overrides Sub FinaliseOptions()
        'Nothing to do.
    End Sub

    Public Sub New(ByVal DataType As valueType)
        Me.dataType = DataType
    End Sub
End Class
