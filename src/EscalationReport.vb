Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' Writes the "Escalations" worksheet of cost values per period. Project totals come first, then
''' one block per CA child with weighting detail, and the CA blocks are skipped when summary is set.
''' </summary>
Class EscalationReport
    Inherits PeriodReportBase
    Dim col As Integer

    ''' <summary>
    ''' Supplies the summary flag, which decides whether PrintCAGroup writes anything at all.
    ''' </summary>
    Protected myReportOptions As EscalationReportOptions

    ''' <summary>
    ''' Created in the constructor with a single CA field, so it exists before AddTask and Setup.
    ''' Every task goes into it and Finish prints from it.
    ''' </summary>
    Protected TopLevelGrouping As Grouping

    ''' <summary>
    ''' Does nothing when reportoptions is Nothing. Otherwise it creates exactly one ByWBS report,
    ''' whatever the per-type items say, and adds it to both lists.
    ''' </summary>
    Public Shared Sub initialise(ByVal GlobalOptions As GlobalReportOptions, _
                                ByVal reportoptions As EscalationReportOptions, _
                                ByVal calcdata As Calculation, _
                                ByVal reports As List(Of ReportBase), _
                                ByVal ByTask As List(Of ReportBase), _
                                ByVal wb As Excel.Workbook)
        If reportoptions Is Nothing Then
            Exit Sub
        End If

        Dim QtyReport As New EscalationReport(GlobalOptions, calcdata, wb, reportoptions, PeriodReportType.ByWBS)
        reports.Add(QtyReport)
        ByTask.Add(QtyReport)
    End Sub
    ''' <summary>
    ''' Tasks only go into the grouping. The base AddTask is not called here, and the sheet is
    ''' written from the grouping in Finish.
    ''' </summary>
    Public Overrides Sub AddTask(ByVal currentTask As PeriodDataBase)

        Me.TopLevelGrouping.addtask(currentTask)


    End Sub
    Private Const startCol As Integer = 1
    Dim lastcol As Integer = 0
    ''' <summary>
    ''' Layout: title on row 8, headings on row 9, data from row 10. Columns hold CA (1), weighting
    ''' index (2), field name (3), total (4), and period values from column 5. Finish repeats rows 8
    ''' and 9 as print headings.
    ''' </summary>
    Private Const titleRow As Integer = 8
    Private Const headingrow As Integer = 9, startrow As Integer = 10

    Private Const colCA As Integer = 1, colIndex As Integer = 2, colField As Integer = 3, colTotal As Integer = 4, colStart As Integer = 5

    ''' <summary>
    ''' Writes two total rows (PV and PV(RP)) with BAC in the total column, then each CA child
    ''' block, then four escalation total rows. Example with summary True: rows 10 and 11 hold PV
    ''' and PV(RP), every PrintCAGroup call returns at once, and rows 12 to 15 hold the escalation
    ''' totals. With summary False, row 12 is left blank and the CA blocks start at row 13.
    ''' </summary>
    Private Sub PrintGroup(ByVal currentgroup As Grouping)
        'Here we add all the totals to the column for the top level group.

        DestSheet.Cells(CurrentRow, 1).Value = "Total"
        DestSheet.Cells(CurrentRow, 3).Value = "PV"
        currentgroup.PrintPV(valueType.typeCost, 0, Calc.lastperiod, DestSheet.Cells(CurrentRow, colStart))
        ' BAC is printed for the status period alone, from statusPeriod0 to statusPeriod0, into
        ' the total column. The period values go from period 0 to lastperiod starting at column 5.
        currentgroup.PrintBAC(valueType.typeCost, Calc.statusPeriod0, Calc.statusPeriod0, DestSheet.Cells(CurrentRow, colTotal))
        CurrentRow += 1


        DestSheet.Cells(CurrentRow, 1).Value = "Total"
        DestSheet.Cells(CurrentRow, 3).Value = "PV(RP)"
        currentgroup.PrintPVrp(valueType.typeCost, 0, Calc.lastperiod, DestSheet.Cells(CurrentRow, colStart))
        currentgroup.PrintBAC(valueType.typeCost, Calc.statusPeriod0, Calc.statusPeriod0, DestSheet.Cells(CurrentRow, colTotal))
        CurrentRow += 1

        If myReportOptions.summary = False Then
            CurrentRow += 1 ' leave a blank line otherwise...
        End If
        Dim childgroup As Grouping
        ' CA blocks appear in the order that children.Values yields them. Each block moves
        ' CurrentRow on past its own rows.
        For Each childgroup In currentgroup.children.Values
            PrintCAGroup(childgroup)
        Next

        ' These project totals come after the CA blocks, so they always appear at the bottom of
        ' the sheet.
        DestSheet.Cells(CurrentRow, 1).Value = "Total"
        DestSheet.Cells(CurrentRow, 3).Value = "Escalation {RP}"
        currentgroup.PrintEscalationRP(valueType.typeCost, 0, Calc.lastperiod, DestSheet.Cells(CurrentRow, colStart))
        CurrentRow += 1

        DestSheet.Cells(CurrentRow, 1).Value = "Total"
        DestSheet.Cells(CurrentRow, 3).Value = "Escalation"
        currentgroup.PrintEscalation(valueType.typeCost, 0, Calc.lastperiod, DestSheet.Cells(CurrentRow, colStart))
        CurrentRow += 1

        DestSheet.Cells(CurrentRow, 1).Value = "Total"
        DestSheet.Cells(CurrentRow, 3).Value = "Escalated PV {RP}"
        currentgroup.PrintEscalatedPVrp(valueType.typeCost, 0, Calc.lastperiod, DestSheet.Cells(CurrentRow, colStart))
        CurrentRow += 1
        DestSheet.Cells(CurrentRow, 1).Value = "Total"
        DestSheet.Cells(CurrentRow, 3).Value = "Escalated PV"
        currentgroup.PrintEscalatedPV(valueType.typeCost, 0, Calc.lastperiod, DestSheet.Cells(CurrentRow, colStart))
        CurrentRow += 1
    End Sub

    ''' <summary>
    ''' Writes one CA's block: PV and PV(RP) rows, then rows for each weighting from A to G whose
    ''' weight is non-zero, then escalation totals if any weighting was written, then a blank row.
    ''' Example with non-zero weights A and C: 2 rows, then 2 for A, 9 for C, 4 totals and 1 blank,
    ''' which is 18 rows.
    ''' </summary>
    Private Sub PrintCAGroup(ByVal currentgroup As Grouping)
        Dim CA As CAInfo

        Dim first As Boolean = False

        If myReportOptions.summary Then Exit Sub

        ' Gets the CA's details, including its weightings, from the CA container. CType throws
        ' InvalidCastException if the factory returns something other than a CACollection.
        CA = CType(OBSCollection.CAContainerFactory(CAfieldType.CA), CACollection).getRealCADetails(currentgroup.CA)

        ' The first row is labelled with task_Renamed, while every later row in the block uses
        ' currentgroup.CA.
        DestSheet.Cells(CurrentRow, 1).Value = currentgroup.task_Renamed
        DestSheet.Cells(CurrentRow, 3).Value = "PV"
        DestSheet.Cells(CurrentRow, 2).Value = "Total"

        currentgroup.PrintPV(valueType.typeCost, 0, Calc.lastperiod, DestSheet.Cells(CurrentRow, colStart))
        ' Column 2 reads "Total" on these two rows, so they can be told apart from the
        ' per-weighting rows, which carry the weighting index there.
        currentgroup.PrintBAC(valueType.typeCost, Calc.statusPeriod0, Calc.statusPeriod0, DestSheet.Cells(CurrentRow, colTotal))
        CurrentRow += 1


        DestSheet.Cells(CurrentRow, 1).Value = currentgroup.CA
        DestSheet.Cells(CurrentRow, 3).Value = "PV(RP)"
        DestSheet.Cells(CurrentRow, 2).Value = "Total"

        currentgroup.PrintPVrp(valueType.typeCost, 0, Calc.lastperiod, DestSheet.Cells(CurrentRow, colStart))
        currentgroup.PrintBAC(valueType.typeCost, Calc.statusPeriod0, Calc.statusPeriod0, DestSheet.Cells(CurrentRow, colTotal))
        CurrentRow += 1

        Dim index As CAInfo.Weighting
        ' Steps through the Weighting values from A to G inclusive, in enum order.
        For index = CAInfo.Weighting.A To CAInfo.Weighting.G
            ' Weightings that isZero reports as zero produce no rows at all.
            If isZero(CA.weightings(index)) = False Then
                ' Any non-zero weighting, including A on its own, turns on the CA's escalation
                ' total rows below.
                first = True

                DestSheet.Cells(CurrentRow, 1).Value = currentgroup.CA
                DestSheet.Cells(CurrentRow, 2).Value = strWeightIndex(index)
                DestSheet.Cells(CurrentRow, 3).Value = "PV(RP) Weighting"
                currentgroup.PrintPVrpWeighted(valueType.typeCost, index, 0, Calc.lastperiod, DestSheet.Cells(CurrentRow, colStart))
                CurrentRow += 1

                DestSheet.Cells(CurrentRow, 1).Value = currentgroup.CA
                DestSheet.Cells(CurrentRow, 2).Value = strWeightIndex(index)
                DestSheet.Cells(CurrentRow, 3).Value = "PV Weighting"
                currentgroup.PrintPVWeighted(valueType.typeCost, index, 0, Calc.lastperiod, DestSheet.Cells(CurrentRow, colStart))
                CurrentRow += 1

                ' Weighting A gets only the two weighted PV rows. Weightings B to G also get base
                ' index, escalation index, escalation percent, weighted escalation and weighted
                ' escalated PV rows, which is seven more rows each.
                If index <> CAInfo.Weighting.A Then
                    DestSheet.Cells(CurrentRow, 1).Value = currentgroup.CA
                    DestSheet.Cells(CurrentRow, 2).Value = strWeightIndex(index)
                    DestSheet.Cells(CurrentRow, 3).Value = "Base Index"
                    currentgroup.PrintBaseIndex(valueType.typeCost, index, 0, Calc.lastperiod, DestSheet.Cells(CurrentRow, colStart))
                    CurrentRow += 1

                    DestSheet.Cells(CurrentRow, 1).Value = currentgroup.CA
                    DestSheet.Cells(CurrentRow, 2).Value = strWeightIndex(index)
                    DestSheet.Cells(CurrentRow, 3).Value = "Escalation Index"
                    currentgroup.PrintEscalationIndex(valueType.typeCost, index, 0, Calc.lastperiod, DestSheet.Cells(CurrentRow, colStart))
                    CurrentRow += 1


                    DestSheet.Cells(CurrentRow, 1).Value = currentgroup.CA
                    DestSheet.Cells(CurrentRow, 2).Value = strWeightIndex(index)
                    DestSheet.Cells(CurrentRow, 3).Value = "Escalation Percent"
                    currentgroup.PrintEscalationPercent(valueType.typeCost, index, 0, Calc.lastperiod, DestSheet.Cells(CurrentRow, colStart))
                    CurrentRow += 1


                    DestSheet.Cells(CurrentRow, 1).Value = currentgroup.CA
                    DestSheet.Cells(CurrentRow, 2).Value = strWeightIndex(index)
                    DestSheet.Cells(CurrentRow, 3).Value = "Escalation {RP}"

                    currentgroup.PrintEscalationWeightedRP(valueType.typeCost, index, 0, Calc.lastperiod, DestSheet.Cells(CurrentRow, colStart))
                    CurrentRow += 1

                    DestSheet.Cells(CurrentRow, 1).Value = currentgroup.CA
                    DestSheet.Cells(CurrentRow, 2).Value = strWeightIndex(index)
                    DestSheet.Cells(CurrentRow, 3).Value = "Escalation"

                    currentgroup.PrintEscalationWeighted(valueType.typeCost, index, 0, Calc.lastperiod, DestSheet.Cells(CurrentRow, colStart))
                    CurrentRow += 1

                    DestSheet.Cells(CurrentRow, 1).Value = currentgroup.CA
                    DestSheet.Cells(CurrentRow, 2).Value = strWeightIndex(index)
                    DestSheet.Cells(CurrentRow, 3).Value = "Escalated PV {RP}"

                    currentgroup.PrintEscalatedPVweightedRP(valueType.typeCost, index, 0, Calc.lastperiod, DestSheet.Cells(CurrentRow, colStart))
                    CurrentRow += 1
                    DestSheet.Cells(CurrentRow, 1).Value = currentgroup.CA
                    DestSheet.Cells(CurrentRow, 2).Value = strWeightIndex(index)
                    DestSheet.Cells(CurrentRow, 3).Value = "Escalated PV"

                    currentgroup.PrintEscalatedPVweighted(valueType.typeCost, index, 0, Calc.lastperiod, DestSheet.Cells(CurrentRow, colStart))
                    CurrentRow += 1
                End If
            End If
        Next
        ' Only written when at least one weighting was non-zero, so a CA with all weights zero
        ' shows just its PV and PV(RP) rows.
        If first Then
            DestSheet.Cells(CurrentRow, 1).Value = currentgroup.CA
            DestSheet.Cells(CurrentRow, 2).Value = "Total"
            DestSheet.Cells(CurrentRow, 3).Value = "Escalation {RP}"
            currentgroup.PrintEscalationRP(valueType.typeCost, 0, Calc.lastperiod, DestSheet.Cells(CurrentRow, colStart))
            CurrentRow += 1
            DestSheet.Cells(CurrentRow, 1).Value = currentgroup.CA
            DestSheet.Cells(CurrentRow, 2).Value = "Total"
            DestSheet.Cells(CurrentRow, 3).Value = "Escalation"
            currentgroup.PrintEscalation(valueType.typeCost, 0, Calc.lastperiod, DestSheet.Cells(CurrentRow, colStart))
            CurrentRow += 1

            DestSheet.Cells(CurrentRow, 1).Value = currentgroup.CA
            DestSheet.Cells(CurrentRow, 2).Value = "Total"
            DestSheet.Cells(CurrentRow, 3).Value = "Escalated PV {RP}"
            currentgroup.PrintEscalatedPVrp(valueType.typeCost, 0, Calc.lastperiod, DestSheet.Cells(CurrentRow, colStart))
            CurrentRow += 1
            DestSheet.Cells(CurrentRow, 1).Value = currentgroup.CA
            DestSheet.Cells(CurrentRow, 2).Value = "Total"
            DestSheet.Cells(CurrentRow, 3).Value = "Escalated PV"
            currentgroup.PrintEscalatedPV(valueType.typeCost, 0, Calc.lastperiod, DestSheet.Cells(CurrentRow, colStart))
            CurrentRow += 1
        End If

        ' A blank row separates one CA block from the next, and from the project totals that
        ' follow the last block.
        CurrentRow += 1
 
    End Sub
    ''' <summary>
    ''' The grouping must be prepared before PrintGroup reads it. The window split is then reset to
    ''' freeze headings and columns through the total column, and rows 8 and 9 (title and headings)
    ''' repeat on each printed page.
    ''' </summary>
    Public Overrides Sub Finish()
        'OK here we go.
        Me.TopLevelGrouping.prepareForUse()
        PrintGroup(Me.TopLevelGrouping)

        FinishReport()

        splitWindow(Me.DestSheet, headingrow, colTotal)
        RepeatHeadingRows(Me.DestSheet, 8, 9)
    End Sub
    ''' <summary>
    ''' Writes the column headings on row 9 and the period dates from column 5 for periods 0 to
    ''' lastperiod. It then puts CurrentRow at row 10, where PrintGroup starts writing.
    ''' </summary>
    Public Overrides Sub Setup()
        CreateWorkSheets()
        CreateHeadings()
        ' A first split at the heading row with no frozen columns. Finish replaces it with a split
        ' at the total column.
        splitWindow(Me.DestSheet, headingrow, 0)
        DestSheet.Cells(headingrow, colCA).Value = "CA"
        DestSheet.Cells(headingrow, colField).Value = "Field"

        DestSheet.Cells(headingrow, colTotal).Value = "Total"

        CreateDates(headingrow, colStart, 0, Calc.lastperiod)


        CurrentRow = startrow

        Me.TopLevelGrouping.Project = Calc.projectname
    End Sub
    ''' <summary>
    ''' The report name is set before FinaliseReportName is called. The grouping is built here
    ''' rather than in Setup, so tasks can be added as soon as the object exists.
    ''' </summary>
    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal Calc As Calculation, ByVal DestBook As Excel.Workbook, ByVal reportoptions As EscalationReportOptions, ByVal reportType As PeriodReportType)
        MyBase.New(GlobalOptions, Calc, DestBook, reportType)
        Dim fields As New Stack(Of CAfieldType)

        Me.myReportOptions = reportoptions


        HideGridlines = False

        DestSheetName = "Escalations"

        Me.ReportName = "Escalation Report: "

        FinaliseReportName()


        fields.Push(CAfieldType.CA)
        Me.TopLevelGrouping = New Grouping(fields, CAfieldType.None, "", 0, Nothing, Calc.datafile, Calc)
    End Sub
    ''' <summary>
    ''' Maps a CA field to its display label. Any field not listed gives an empty string.
    ''' </summary>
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
''' Settings for one data type. OptionsExist always returns True, so finalising never discards an
''' item.
''' </summary>
Class EscalationReportItems
    Inherits ReportOptionsBase

    Public dataType As valueType

    ''' <summary>
    ''' Because this always returns True, EscalationReportOptions.FinaliseOptions keeps all three
    ''' items.
    ''' </summary>
    Public Overrides Function OptionsExist() As Boolean
        Return True
    End Function

    Public Overrides Sub FinaliseOptions()
    End Sub
    Public Sub New(ByVal itemType As valueType)
        dataType = itemType
    End Sub
End Class
''' <summary>
''' Holds the summary flag and one item per data type. EscalationReport reads only summary from it
''' and always prints cost values.
''' </summary>
Class EscalationReportOptions
    Inherits ReportOptionsBase

    Public summary As Boolean
    Protected myCostOptions As EscalationReportItems
    Protected myQtyOptions As EscalationReportItems
    Protected myWorkOptions As EscalationReportItems

    ''' <summary>
    ''' Always True, so this options object never reports itself empty.
    ''' </summary>
    Public Overrides Function OptionsExist() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Expects all three items to be non-Nothing, as the constructor leaves them. Because each item
    ''' always reports that it exists, none is set to Nothing.
    ''' </summary>
    Public Overrides Sub FinaliseOptions()
        myCostOptions.FinaliseOptions()
        If myCostOptions.OptionsExist = False Then
            myCostOptions = Nothing
        End If

        myWorkOptions.FinaliseOptions()
        If myWorkOptions.OptionsExist = False Then
            myWorkOptions = Nothing
        End If

        myQtyOptions.FinaliseOptions()
        If myQtyOptions.OptionsExist = False Then
            myQtyOptions = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Returns the item for the given type. Any other valueType throws ApplicationException.
    ''' </summary>
    Default Public ReadOnly Property ReportOptions(ByVal dataType As valueType) As EscalationReportItems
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

    ''' <summary>
    ''' Creates all three items. summary keeps its default of False, so the full per-CA detail is
    ''' written unless it is changed.
    ''' </summary>
    Public Sub New()
        myCostOptions = New EscalationReportItems(valueType.typeCost)
        myWorkOptions = New EscalationReportItems(valueType.typeWork)
        myQtyOptions = New EscalationReportItems(valueType.typeQty)
    End Sub

End Class
