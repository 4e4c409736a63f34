' Builds an Excel worksheet that sets each task's values from the previous reporting period beside
' its values for the current status period, with a variance formula for each measure. Setup writes
' the headings and fixes the column layout. AddTask collects tasks into a grouping tree. Finish
' then loads the previous-period rows into dictionaries keyed by GUID and walks the tree, writing
' one row per task and a total row after each group. Previous-period rows that no task claims are
' summed into a single "Deleted Tasks" row. Running totals for each open group live on three
' stacks, one each for cost, work and quantity.
Option Explicit On
Imports Microsoft.Office.Interop

''' <summary>
''' The column layout is fixed in Setup, and the fill methods must then repeat it exactly. For each
''' enabled value type, cost first, then work, then quantity, there is a block of three sections:
''' last period (8 columns), this period (8 columns) and variance (4 columns).
''' </summary>
Friend Class ProjectVariationsReport
	Inherits PeriodReportBase

	''' <summary>
	''' Registers the report only when options for it exist. It is always created with the ByWBS
	''' period type, and the same instance goes into both lists, so both callers share one object.
	''' </summary>
	Shared Sub initalise(ByVal GlobalOptions As GlobalReportOptions, ByVal reportoptions As ProjectVariationsReportOptions, ByVal calcdata As Calculation, ByVal reports As List(Of ReportBase), ByVal ByTask As List(Of ReportBase), ByVal wb As Excel.Workbook)
		Dim tmp As ProjectVariationsReport
		If reportoptions Is Nothing Then Exit Sub
        tmp = New ProjectVariationsReport(GlobalOptions, calcdata, wb,  reportoptions, PeriodReportType.ByWBS)
        reports.Add(tmp)
        ByTask.Add(tmp)

	End Sub

	''' <summary>
	''' Holds one accumulator per group that PrintGroup has entered and not yet closed, innermost on
	''' top. Each task's previous-period values are added to every entry, so a group's total
	''' includes all nested descendants without group totals being passed upward.
	''' </summary>
	Protected totalsCost As New Stack(Of LastTaskItem), totalsWork As New Stack(Of LastTaskItem), totalsQty As New Stack(Of LastTaskItem)
	Protected myReportOptions As ProjectVariationsReportOptions
	Protected TopLevelGrouping As Grouping
	''' <summary>
	''' Previous-period values keyed by trimmed GUID string, filled by readdata. An entry is removed
	''' when a task or lost task claims it, so whatever is left at the top-level group counts as
	''' deleted tasks.
	''' </summary>
	Private LastCost As New Dictionary(Of String, LastTaskItem), LastWork As New Dictionary(Of String, LastTaskItem), LastQty As New Dictionary(Of String, LastTaskItem)
	''' <summary>
	''' Running sums of the unclaimed previous-period entries, written as the single "Deleted Tasks"
	''' row.
	''' </summary>
	Private OrphanedCost As New LastTaskItem, OrphanedWork As New LastTaskItem, OrphanedQty As New LastTaskItem
	''' <summary>
	''' Holds one row of previous-period values for one value type. It also serves as a running
	''' total for a group or for the orphaned items.
	''' </summary>
	Protected Class LastTaskItem
		Public EV As Double, BAC As Double, ACpct, AC As Double, ETC As Double, EAC As Double, ESP As Double, SP As Double
		''' <summary>
		''' Adds each amount field, but recomputes ACpct from the combined AC and EAC instead of
		''' adding percentages. For example, AC 50/EAC 100 plus AC 30/EAC 100 gives AC 80, EAC 200
		''' and ACpct 0.4, not 1.0.
		''' </summary>
		Public Sub Add(ByVal item2 As LastTaskItem)
			EV += item2.EV
			BAC += item2.BAC
			AC += item2.AC
			ETC += item2.ETC
			EAC += item2.EAC
			' A zero EAC total leaves ACpct at 0, which avoids a division by zero.
			If isZero(EAC) Then
				ACpct = 0
			Else
				ACpct = AC / EAC
			End If
			ESP += item2.ESP
			SP += item2.SP
		End Sub
	End Class

	''' <summary>
	''' The last column of the outline and code structure block, set in Setup and used by pretify
	''' for merging and borders.
	''' </summary>
	Protected colStructureEnd As Integer

	''' <summary>
	''' Row 8 holds the merged section titles, row 9 holds the column captions, and data rows start
	''' at row 10.
	''' </summary>
	Private Const headingrow As Integer = 8
	Private Const Heading2row As Integer = 9
	Private Const rowstart As Integer = 10

	''' <summary>
	''' These are column offsets within one value-type block, measured from the block's start
	''' column. The last-period section covers offsets 0 to 7.
	''' </summary>
	Private Const OffEVlast As Integer = 0
	Private Const OffBAClast As Integer = 1
	Private Const OffACPctlast As Integer = 2
	Private Const OffAClast As Integer = 3
	Private Const OffETClast As Integer = 4
	Private Const OffEAClast As Integer = 5
	Private Const OffESPlast As Integer = 6
	Private Const OffSPlast As Integer = 7
	Private Const OffSectionLast As Integer = 0
	Private Const offWidthLast As Integer = OffSPlast - OffSectionLast
	''' <summary>
	''' ESP and SP appear only for cost when the SP option is set. Otherwise each of the first two
	''' sections shrinks by two columns and the variance section by one.
	''' </summary>
	Private Const offNoCostLast As Integer = -2

	''' <summary>
	''' The this-period section starts at offset 8. Later sections are shifted left by any columns
	''' dropped before them.
	''' </summary>
	Private Const OffEVthis As Integer = 8
	Private Const OffBACthis As Integer = 9
	Private Const OffACPctthis As Integer = 10
	Private Const OffACthis As Integer = 11
	Private Const OffETCthis As Integer = 12
	Private Const OffEACthis As Integer = 13
	Private Const OffESPthis As Integer = 14
	Private Const OffSPthis As Integer = 15
	Private Const OffSectionthis As Integer = 8
	Private Const offWidththis As Integer = OffSPthis
	Private Const offNoCostThis As Integer = -2

	''' <summary>
	''' The variance section covers EV, AC, ESP and AC% at offsets 16 to 19.
	''' </summary>
	Private Const OffEVvar As Integer = 16
	Private Const offACvar As Integer = 17
	Private Const offESPvar As Integer = 18
	Private Const offACpctvar As Integer = 19
	Private Const OffSectionvar As Integer = 16
	Private Const offWidthvar As Integer = offACpctvar
	Private Const offNoCostVar As Integer = -1

	''' <summary>
	''' The full block width is 20. Adding the negative offset gives 15 columns for a block without
	''' ESP and SP: 20 - 2 - 2 - 1 = 15.
	''' </summary>
	Private Const offWidth As Integer = offACpctvar + 1

	''' <summary>
	''' Writes the headings for one value-type block starting at the shared start column, then moves
	''' start past the block. This only works if Setup has already set start to the first column
	''' after the structure block.
	''' </summary>
	Private Sub headings(ByVal type As valueType, ByVal items As ProjectVariationsReportItems)
		Dim offset As Integer = 0
		Dim typestring As String
		Select Case type
			Case valueType.typeCost
				typestring = "Cost"
			Case valueType.typeWork
				typestring = "Work"
			Case valueType.typeQty
				typestring = "Quantity"
			Case Else
				typestring = ""
		End Select
		' Only the last-period columns get whole-column number formats here, with a percent format
		' on the AC% column.
		DestSheet.Cells(headingrow, start + 0 + offset).Value = ("Last Report Period Valuation " & typestring)
		DestSheet.Cells(Heading2row, start + 0 + offset).Value = ("EV")
		FormatRange(DestSheet.Columns(start + 0 + offset), type)
		DestSheet.Cells(Heading2row, start + 1 + offset).Value = ("BAC")
		FormatRange(DestSheet.Columns(start + 1 + offset), type)
		DestSheet.Cells(Heading2row, start + 2 + offset).Value = (strAC_E(type) & "%")
		formatPercentRange(CType(DestSheet.Columns(start + 2 + offset), Excel.Range))
		DestSheet.Cells(Heading2row, start + 3 + offset).Value = (strAC_E(type))
		FormatRange(DestSheet.Columns(start + 3 + offset), type)
		DestSheet.Cells(Heading2row, start + 4 + offset).Value = ("ETC")
		FormatRange(DestSheet.Columns(start + 4 + offset), type)
		DestSheet.Cells(Heading2row, start + 5 + offset).Value = ("EAC")
		FormatRange(DestSheet.Columns(start + 5 + offset), type)
		' With ESP and SP absent, offset becomes -2, so every later heading in this block moves
		' two columns to the left.
		If type = valueType.typeCost And items.SP Then
			DestSheet.Cells(Heading2row, start + 6 + offset).Value = ("ESP")
			FormatRange(DestSheet.Columns(start + 6 + offset), type)
			DestSheet.Cells(Heading2row, start + 7 + offset).Value = ("SP")
			FormatRange(DestSheet.Columns(start + 7 + offset), type)
		Else
			offset += offNoCostLast
		End If
		'-----------------------------------------------
		DestSheet.Cells(headingrow, start + 8 + offset).Value = ("This Report Period Valuation " & typestring)
		' This is the same EV through EAC sequence as the last-period section, moved by 8 columns
		' plus any shrink so far.
		DestSheet.Cells(Heading2row, start + 8 + offset).Value = ("EV")
		DestSheet.Cells(Heading2row, start + 9 + offset).Value = ("BAC")
		DestSheet.Cells(Heading2row, start + 10 + offset).Value = (strAC_E(type) & "%")
		DestSheet.Cells(Heading2row, start + OffACthis + offset).Value = (strAC_E(type))
		DestSheet.Cells(Heading2row, start + OffETCthis + offset).Value = ("ETC")
		DestSheet.Cells(Heading2row, start + OffEACthis + offset).Value = ("EAC")
		If type = valueType.typeCost And items.SP Then
			DestSheet.Cells(Heading2row, start + OffESPthis + offset).Value = ("ESP")
			DestSheet.Cells(Heading2row, start + 15 + offset).Value = ("SP")
		Else
			offset += offNoCostLast
		End If
		'-----------------------------------------------
		DestSheet.Cells(headingrow, start + 16 + offset).Value = ("Current Valuation " & typestring)
		DestSheet.Cells(Heading2row, start + 16 + offset).Value = ("EV")
		DestSheet.Cells(Heading2row, start + offACvar + offset).Value = (strAC_E(type))
		If type = valueType.typeCost And items.SP Then
			DestSheet.Cells(Heading2row, start + offESPvar + offset).Value = ("ESP")
		Else
			' Without ESP, the %C caption moves one more column left, next to the AC variance
			' column.
			offset += offNoCostVar
		End If
		DestSheet.Cells(Heading2row, start + 19 + offset).Value = ("%C")
		'-----------------------------------------------
		start = start + (offWidth + offset)
	End Sub

	''' <summary>
	''' Collects tasks into the grouping tree only. Nothing is written to the sheet until Finish.
	''' </summary>
	Public Overrides Sub AddTask(ByVal currentTask As PeriodDataBase)
		TopLevelGrouping.addtask(currentTask)
	End Sub

	''' <summary>
	''' A column cursor shared by every writing method. Each method assumes it points at the next
	''' free column and leaves it after the last column it used.
	''' </summary>
	Private start As Integer
	Private TitleEnd As Integer
	''' <summary>
	''' Writes one data row at CurrentRow: first the structure columns, then a metrics block for
	''' each enabled value type. It then shades total rows by grouping level and moves to the next
	''' row.
	''' </summary>
	Public Sub AddTaskValue(ByVal currentTask As PeriodDataBase, ByVal level As Integer)
		' Each row starts again at column 1, because the metric writers leave start at the end of
		' the previous row.
		start = 1
		If myReportOptions.project Then
			DestSheet.Cells(CurrentRow, start).Value = (currentTask.Project)
			start = start + 1
		End If

		' Task rows fill UID, level, summary and name. Grouping rows write only a name and then
		' skip those columns so later columns stay aligned with the headings.
		If TypeOf currentTask Is task Then
			If myReportOptions.UID Then
				DestSheet.Cells(CurrentRow, start).Value = (currentTask.UID)
				start = start + 1
			End If

			If myReportOptions.level Then
				DestSheet.Cells(CurrentRow, start).Value = (currentTask.Level)
				start = start + 1
			End If

			If myReportOptions.summary Then
                If currentTask.Summary Then
                    DestSheet.Cells(CurrentRow, start).Value = ("Yes")
                Else
                    DestSheet.Cells(CurrentRow, start).Value = ("No")
                End If
				start = start + 1
			End If

			' Indents the name three spaces per level below 1. Level 3, for example, gives six
			' leading spaces.
			DestSheet.Cells(CurrentRow, start).Value = (Space((level - 1) * 3) & currentTask.task_Renamed)
			start = start + 1
		Else
			' Low-level groupings print their plain name. Other groupings print "Total: " plus the
			' name, or just "Total" at level 0, which is the grand-total row.
			If CType(currentTask, Grouping).IsLowLevel Then
				DestSheet.Cells(CurrentRow, start).Value = (Space((level - 1) * 3) & currentTask.task_Renamed)
			Else
				If level Then
                    DestSheet.Cells(CurrentRow, start).Value = (Space((level - 1) * 3) & "Total: " & currentTask.task_Renamed)
                Else
                    DestSheet.Cells(CurrentRow, start).Value = ("Total")
                End If

			End If
			' This counts the name column, then one column for each enabled UID, level or summary
			' column. Those cells are left blank on grouping rows.
			start = start + 1
			If myReportOptions.UID Then
				start = start + 1
			End If
			If myReportOptions.level Then
				start = start + 1
			End If
			If myReportOptions.summary Then
				start = start + 1
			End If
		End If

        If myReportOptions.wbs Then
            DestSheet.Cells(CurrentRow, start).Value = (currentTask.WBS)
            start = start + 1
        End If

		If myReportOptions.CA Then
            DestSheet.Cells(CurrentRow, start).Value = (currentTask.CA)
			start = start + 1
		End If
		If myReportOptions.OBS Then
            DestSheet.Cells(CurrentRow, start).Value = (currentTask.OBS)
			start = start + 1
		End If
		If myReportOptions.Resource Then
            DestSheet.Cells(CurrentRow, start).Value = (currentTask.Resource)
			start = start + 1
		End If
		If myReportOptions.Stage Then
            DestSheet.Cells(CurrentRow, start).Value = (currentTask.Stage)
			start = start + 1
		End If
		If myReportOptions.area Then
            DestSheet.Cells(CurrentRow, start).Value = (currentTask.Area)
			start = start + 1
		End If
        If myReportOptions.user1 Then
            DestSheet.Cells(CurrentRow, start).Value = (currentTask.userdefined1)
            start = start + 1
        End If
        If myReportOptions.user2 Then
            DestSheet.Cells(CurrentRow, start).Value = (currentTask.userdefined2)
            start = start + 1
        End If

        If myReportOptions.QuantityUnit Then
            DestSheet.Cells(CurrentRow, start).Value = (currentTask.QtyUnit)
            start = start + 1
        End If

		' The value types go in the order cost, work, quantity, the same order that headings and
		' pretifyData use, so the blocks line up.
		If myReportOptions(valueType.typeCost) IsNot Nothing Then AddCurrentMetrics(currentTask, valueType.typeCost, myReportOptions(valueType.typeCost))
		If myReportOptions(valueType.typeWork) IsNot Nothing Then AddCurrentMetrics(currentTask, valueType.typeWork, myReportOptions(valueType.typeWork))
		If myReportOptions(valueType.typeQty) IsNot Nothing Then AddCurrentMetrics(currentTask, valueType.typeQty, myReportOptions(valueType.typeQty))

        ' Only levels 1 to 3 get a grey fill, darker for the outer levels. Level 0 and deeper
        ' levels stay unshaded. start - 1 is the last column written on this row.
        If TypeOf currentTask Is Grouping Then
            If Not (CType(currentTask, Grouping).IsLowLevel) Then
                Select Case CType(currentTask, Grouping).groupingLevel
                    Case 1
                        DestSheet.Range(DestSheet.Cells(CurrentRow, 1), DestSheet.Cells(CurrentRow, start - 1)).Interior.Color = RGB(185, 185, 185)
                    Case 2
                        DestSheet.Range(DestSheet.Cells(CurrentRow, 1), DestSheet.Cells(CurrentRow, start - 1)).Interior.Color = RGB(208, 208, 208)
                    Case 3
                        DestSheet.Range(DestSheet.Cells(CurrentRow, 1), DestSheet.Cells(CurrentRow, start - 1)).Interior.Color = RGB(232, 232, 232)
                End Select
            End If
        End If

		' The row advances only after all blocks are written, because AddCurrentMetrics builds its
		' formulas with the current row number.
		CurrentRow = CurrentRow + 1
	End Sub

	''' <summary>
	''' Loads the previous period from the sheet named in the options, within the calculation's data
	''' workbook. Each row becomes three items (cost, work and quantity) stored under the row's
	''' GUID.
	''' </summary>
	Public Sub readdata()
        Dim items As Excel.Range, currentGUIDstring As String, currentitem As LastTaskItem
        Dim currentwork As LastTaskItem, currentQty As LastTaskItem

        ' The sheet is found by name, so a missing sheet name makes this lookup fail before any
        ' row is read.
        Dim datafile As Excel.Worksheet = Calc.datafile.Workbook.Worksheets(myReportOptions.SourceSheetName)

        ' Row 1 is taken as a header row. Reading stops at the first row whose column 1 is empty.
        Dim rowindex As Integer = 2
        While CType(datafile.Cells(rowindex, 1), Excel.Range).Value IsNot Nothing
            ' Apostrophes are stripped and the GUID is trimmed so it matches task GUIDs. A blank
            ' GUID becomes an empty key.
            If CType(datafile.Cells(rowindex, common.Control1Cols.guid), Excel.Range).Value IsNot Nothing Then
                currentGUIDstring = Trim(stripApostrophy(CType(datafile.Cells(rowindex, common.Control1Cols.guid), Excel.Range).Value.ToString))
            Else
                ' Dictionary.Add throws on a duplicate key, so two rows with the same GUID, or two
                ' with a blank GUID, stop the load.
                currentGUIDstring = ""
            End If
            currentitem = New LastTaskItem
            currentwork = New LastTaskItem
            currentQty = New LastTaskItem

            currentitem.BAC = CType(datafile.Cells(rowindex, common.Control1Cols.BAC), Excel.Range).Value
            currentwork.BAC = CType(datafile.Cells(rowindex, common.Control1Cols.BACW), Excel.Range).Value
            currentQty.BAC = CType(datafile.Cells(rowindex, common.Control1Cols.BACQ), Excel.Range).Value

            ' Cost EAC prefers the EACnew column and falls back to EAC. Work and quantity have no
            ' fallback column, so they become 0.
            If CType(datafile.Cells(rowindex, common.Control1Cols.EACnew), Excel.Range).Value IsNot Nothing Then
                currentitem.EAC = CType(datafile.Cells(rowindex, common.Control1Cols.EACnew), Excel.Range).Value
            Else
                currentitem.EAC = CType(datafile.Cells(rowindex, common.Control1Cols.EAC), Excel.Range).Value
            End If

            If CType(datafile.Cells(rowindex, common.Control1Cols.EACWnew), Excel.Range).Value IsNot Nothing Then
                currentwork.EAC = CType(datafile.Cells(rowindex, common.Control1Cols.EACWnew), Excel.Range).Value
            Else
                currentwork.EAC = 0
            End If

            If CType(datafile.Cells(rowindex, common.Control1Cols.EACQnew), Excel.Range).Value IsNot Nothing Then
                currentQty.EAC = CType(datafile.Cells(rowindex, common.Control1Cols.EACQnew), Excel.Range).Value
            Else
                currentQty.EAC = 0
            End If

            ' Percent-complete values are taken as stored, not recomputed from AC and EAC. Add
            ' recomputes them only when items are summed.
            currentitem.ACpct = CType(datafile.Cells(rowindex, common.Control1Cols.ACPercentComp), Excel.Range).Value
            currentwork.ACpct = CType(datafile.Cells(rowindex, common.Control1Cols.ACWPercentComp), Excel.Range).Value
            currentQty.ACpct = CType(datafile.Cells(rowindex, common.Control1Cols.ACQPercentComp), Excel.Range).Value

            currentitem.EV = CType(datafile.Cells(rowindex, common.Control1Cols.EV), Excel.Range).Value
            currentwork.EV = CType(datafile.Cells(rowindex, common.Control1Cols.EVW), Excel.Range).Value
            currentQty.EV = CType(datafile.Cells(rowindex, common.Control1Cols.EVQ), Excel.Range).Value

            currentitem.AC = CType(datafile.Cells(rowindex, common.Control1Cols.AC), Excel.Range).Value
            currentwork.AC = CType(datafile.Cells(rowindex, common.Control1Cols.ACW), Excel.Range).Value
            currentQty.AC = CType(datafile.Cells(rowindex, common.Control1Cols.ACQ), Excel.Range).Value

            currentitem.ETC = CType(datafile.Cells(rowindex, common.Control1Cols.ETCnew), Excel.Range).Value
            currentwork.ETC = CType(datafile.Cells(rowindex, common.Control1Cols.ETCWnew), Excel.Range).Value
            currentQty.ETC = CType(datafile.Cells(rowindex, common.Control1Cols.ETCQnew), Excel.Range).Value

            ' Only the cost item gets ESP and SP. The work and quantity items keep zero for both.
            currentitem.ESP = CType(datafile.Cells(rowindex, common.Control1Cols.ESP), Excel.Range).Value
            currentitem.SP = CType(datafile.Cells(rowindex, common.Control1Cols.SP), Excel.Range).Value

            ' All three dictionaries get the same key for every row, so they stay in step with
            ' each other.
            LastCost.Add(currentGUIDstring, currentitem)
            LastWork.Add(currentGUIDstring, currentwork)
            LastQty.Add(currentGUIDstring, currentQty)
            rowindex = rowindex + 1
        End While
	End Sub

	''' <summary>
	''' Writes one value-type block for a task or grouping row. It fills the last-period section
	''' from saved data, the this-period section from the task's Print methods, and adds variance
	''' formulas that subtract last from this.
	''' </summary>
	Private Sub AddCurrentMetrics(ByVal currenttask As PeriodDataBase, ByVal type As valueType, ByVal item As ProjectVariationsReportItems)
		Dim offset As Integer = 0, lastitem As New LastTaskItem
		' A task takes its previous values by GUID and removes the entry, so each saved row is
		' used once. A task with no match keeps an all-zero item.
		If TypeOf currenttask Is task Then
			Select Case type
				Case valueType.typeCost
					If LastCost.ContainsKey(CType(currenttask, task).GUID) Then
						lastitem = LastCost(CType(currenttask, task).GUID)
						LastCost.Remove(CType(currenttask, task).GUID)
					End If
				Case valueType.typeWork
					If LastWork.ContainsKey(CType(currenttask, task).GUID) Then
						lastitem = LastWork(CType(currenttask, task).GUID)
						LastWork.Remove(CType(currenttask, task).GUID)
					End If
				Case valueType.typeQty
					If LastQty.ContainsKey(CType(currenttask, task).GUID) Then
						lastitem = LastQty(CType(currenttask, task).GUID)
						LastQty.Remove(CType(currenttask, task).GUID)
					End If
			End Select
		Else
			' A grouping row pops the accumulator that PrintGroup pushed for it, which by now
			' holds the sum of all its descendant tasks. Each type's stack is popped once per
			' group row.
			Select Case type
				Case valueType.typeCost
					lastitem = totalsCost.Pop
				Case valueType.typeWork
					lastitem = totalsWork.Pop
				Case valueType.typeQty
					lastitem = totalsQty.Pop
			End Select
		End If

		' The column of each last-period value is remembered so the variance formulas can refer to
		' it.
		DestSheet.Cells(CurrentRow, start + 0 + offset).Value = CType(lastitem.EV, Object)
		Dim colEVlast As Integer = (start) + 0 + offset
		DestSheet.Cells(CurrentRow, start + 1 + offset).Value = (lastitem.BAC)
		DestSheet.Cells(CurrentRow, start + 2 + offset).Value = (lastitem.ACpct)
		Dim colACpctLast As Integer = (start) + 2 + offset
		DestSheet.Cells(CurrentRow, start + 3 + offset).Value = (lastitem.AC)
		Dim colACLast As Integer = (start) + 3 + offset
		' EAC is written before ETC, but each still goes into its own column, 5 and 4.
		DestSheet.Cells(CurrentRow, start + 5 + offset).Value = (lastitem.EAC)
		DestSheet.Cells(CurrentRow, start + 4 + offset).Value = (lastitem.ETC)
		Dim colESPLast As Integer
		' Without cost SP, the offset drops by 2 and the this-period section starts two columns
		' earlier.
		If type = valueType.typeCost And item.SP Then
			DestSheet.Cells(CurrentRow, start + 6 + offset).Value = (lastitem.ESP)
			colESPLast = (start) + 6 + offset
			DestSheet.Cells(CurrentRow, start + 7 + offset).Value = (lastitem.SP)
		Else
			offset += offNoCostLast
		End If

		'----------------------------------------------------------------------------

		currenttask.PrintEV(type, True, Calc.statusPeriod, Calc.statusPeriod, CType(DestSheet.Cells(CurrentRow, start + 8 + offset), Excel.Range))
		' Every Print call passes the status period as both the start and the end of the range, so
		' the values are for the current status period only.
		Dim colEVthis As Integer = (start) + 8 + offset
		currenttask.PrintBAC(type, Calc.statusPeriod, Calc.statusPeriod, CType(DestSheet.Cells(CurrentRow, start + 9 + offset), Excel.Range))
		currenttask.PrintACpercent(type, True, Calc.statusPeriod, Calc.statusPeriod, CType(DestSheet.Cells(CurrentRow, start + 10 + offset), Excel.Range))
		Dim colACpctThis As Integer = (start) + 10 + offset
		currenttask.PrintAC(type, True, Calc.statusPeriod, Calc.statusPeriod, CType(DestSheet.Cells(CurrentRow, start + OffACthis + offset), Excel.Range))
		Dim colACThis As Integer = (start) + OffACthis + offset
		currenttask.PrintETC(type, True, Calc.statusPeriod, Calc.statusPeriod, CType(DestSheet.Cells(CurrentRow, start + OffETCthis + offset), Excel.Range))
		currenttask.PrintEAC(type, Calc.statusPeriod, Calc.statusPeriod, CType(DestSheet.Cells(CurrentRow, start + OffEACthis + offset), Excel.Range))
		Dim colESPThis As Integer
		' The offset drops by 2 again without SP, so the variance section starts four columns
		' earlier in total.
		If type = valueType.typeCost And item.SP Then
			currenttask.PrintESP(True, Calc.statusPeriod, Calc.statusPeriod, CType(DestSheet.Cells(CurrentRow, start + OffESPthis + offset), Excel.Range))
			colESPThis = (start) + OffESPthis + offset
			currenttask.PrintSP(Calc.statusPeriod, Calc.statusPeriod, CType(DestSheet.Cells(CurrentRow, start + 15 + offset), Excel.Range))
		Else
			offset += offNoCostLast
		End If

		'----------------------------------------------------------------------------

		CType(DestSheet.Cells(CurrentRow, start + 16 + offset), Excel.Range).Formula = ("=" & col2Str(colEVthis) & CurrentRow.ToString & "-" & col2Str(colEVlast) & CurrentRow.ToString)
		' Each variance is a live formula, this minus last on the same row. For example, with
		' start 5 and row 10 on a full cost block, the EV variance subtracts column 5 from column
		' 13.
		CType(DestSheet.Cells(CurrentRow, start + offACvar + offset), Excel.Range).Formula = ("=" & col2Str(colACThis) & CurrentRow.ToString & "-" & col2Str(colACLast) & CurrentRow.ToString)
		If type = valueType.typeCost And item.SP Then
			CType(DestSheet.Cells(CurrentRow, start + offESPvar + offset), Excel.Range).Formula = ("=" & col2Str(colESPThis) & CurrentRow.ToString & "-" & col2Str(colESPLast) & CurrentRow.ToString)
		Else
			offset += offNoCostVar
		End If
		' The %C formula subtracts the last-period AC% from the this-period AC%, so it is a change
		' in percentage points.
		CType(DestSheet.Cells(CurrentRow, start + 19 + offset), Excel.Range).Formula = ("=" & col2Str(colACpctThis) & CurrentRow.ToString & "-" & col2Str(colACpctLast) & CurrentRow.ToString)
		'-----------------------------------------------
		start = start + (offWidth + offset)

		' Only task rows add into the open group totals. Group rows already hold their
		' descendants' sums, so adding them again would count tasks twice.
		If TypeOf currenttask Is task Then
			Select Case type
				Case valueType.typeCost
					For Each item2 In totalsCost.ToArray
						item2.Add(lastitem)
					Next
				Case valueType.typeWork
					For Each item2 In totalsWork.ToArray
						item2.Add(lastitem)
					Next
				Case valueType.typeQty
					For Each item2 In totalsQty.ToArray
						item2.Add(lastitem)
					Next
			End Select
		End If
	End Sub

	''' <summary>
	''' Formats the structure block. It merges and colours its row-8 title and draws borders on the
	''' title, on the body from row 9 to CurrentRow - 2, and on the final total row, CurrentRow - 1.
	''' </summary>
	Private Sub pretify()
		DestSheet.Range(DestSheet.Cells(8, 1), DestSheet.Cells(8, colStructureEnd)).Merge()
		DestSheet.Range(DestSheet.Cells(8, 1), DestSheet.Cells(8, colStructureEnd)).Interior.ThemeColor = Excel.XlThemeColor.xlThemeColorAccent4
		DestSheet.Range(DestSheet.Cells(8, 1), DestSheet.Cells(8, colStructureEnd)).Interior.TintAndShade = 0.799981688894314

		bordercells(DestSheet.Range(DestSheet.Cells(8, 1), DestSheet.Cells(8, colStructureEnd)), 4)
		bordercells(DestSheet.Range(DestSheet.Cells(9, 1), DestSheet.Cells(CurrentRow - 2, colStructureEnd)), 4)
		' The last written row is the top-level total, because PrintGroup writes the group row
		' after its children and the orphaned row.
		bordercells(DestSheet.Range(DestSheet.Cells(CurrentRow - 1, 1), DestSheet.Cells(CurrentRow - 1, colStructureEnd)), 4)

		' Row 8 is given double height so that wrapped section titles fit.
		CType(DestSheet.Rows(8, Reflection.Missing.Value), Excel.Range).RowHeight = CType(DestSheet.Rows(8, Reflection.Missing.Value), Excel.Range).RowHeight * 2
		' Leaves start at the first value column, ready for pretifyData.
		start = colStructureEnd + 1
	End Sub

	''' <summary>
	''' Applies merges, fills and borders for one value-type block. It uses the same per-section
	''' shrink as headings so that the ranges cover the same columns.
	''' </summary>
	Private Sub pretifyData(ByVal type As valueType, ByVal items As ProjectVariationsReportItems)

		Dim offset As Integer = 0
		'Last Report Period
		Dim startbac As Integer = start
		' The shrink is applied before the last-period range is computed, so with no SP that
		' section ends at offset 7 - 2 = 5.
		If type <> valueType.typeCost OrElse Not items.SP Then
			offset += offNoCostLast
		End If
		' Row 8 is the section title row (headingrow).
		DestSheet.Range(DestSheet.Cells(8, startbac), DestSheet.Cells(8, start + OffSPlast + offset)).Merge()
		DestSheet.Range(DestSheet.Cells(8, startbac), DestSheet.Cells(8, start + OffSPthis + offset)).Interior.Color = RGB(255, 255, 0)

		bordercells(DestSheet.Range(DestSheet.Cells(8, startbac), DestSheet.Cells(8, start + OffSPlast + offset)), 4)
		bordercells(DestSheet.Range(DestSheet.Cells(9, startbac), DestSheet.Cells(CurrentRow - 2, start + OffSPlast + offset)), 4)
		bordercells(DestSheet.Range(DestSheet.Cells(CurrentRow - 1, startbac), DestSheet.Cells(CurrentRow - 1, start + OffSPlast + offset)), 4)

		'This Report Period
		startbac = start + OffSectionthis + offset
		' The this-period section starts at offset 8 plus the shrink already applied, and its own
		' shrink is added before its end column is computed.
		If type <> valueType.typeCost OrElse Not items.SP Then
			offset += offNoCostThis
		End If
		DestSheet.Range(DestSheet.Cells(8, startbac), DestSheet.Cells(8, start + OffSPthis + offset)).Merge()
		DestSheet.Range(DestSheet.Cells(8, startbac), DestSheet.Cells(8, start + OffSPthis + offset)).Interior.ThemeColor = Excel.XlThemeColor.xlThemeColorLight2
		DestSheet.Range(DestSheet.Cells(8, startbac), DestSheet.Cells(8, start + OffSPthis + offset)).Interior.TintAndShade = 0.799981688894314

		bordercells(DestSheet.Range(DestSheet.Cells(8, startbac), DestSheet.Cells(8, start + OffSPthis + offset)), 4)
		bordercells(DestSheet.Range(DestSheet.Cells(9, startbac), DestSheet.Cells(CurrentRow - 2, start + OffSPthis + offset)), 4)
		bordercells(DestSheet.Range(DestSheet.Cells(CurrentRow - 1, startbac), DestSheet.Cells(CurrentRow - 1, start + OffSPthis + offset)), 4)

		' The variance section starts at offset 16 plus the two earlier shrinks. Its last column
		' is offACpctvar plus all shrinks.
		startbac = start + OffSectionvar + offset
		If type <> valueType.typeCost OrElse Not items.SP Then
			offset += offNoCostVar
		End If
		' This title is merged over at most four columns, so wrap text lets a long title fit in
		' the doubled row.
		DestSheet.Range(DestSheet.Cells(8, startbac), DestSheet.Cells(8, start + offACpctvar + offset)).Merge()
		DestSheet.Range(DestSheet.Cells(8, startbac), DestSheet.Cells(8, start + offACpctvar + offset)).WrapText = True
		DestSheet.Range(DestSheet.Cells(8, startbac), DestSheet.Cells(8, start + offACpctvar + offset)).Interior.ThemeColor = Excel.XlThemeColor.xlThemeColorAccent3
		DestSheet.Range(DestSheet.Cells(8, startbac), DestSheet.Cells(8, start + offACpctvar + offset)).Interior.TintAndShade = 0.799981688894314

		bordercells(DestSheet.Range(DestSheet.Cells(8, startbac), DestSheet.Cells(8, start + offACpctvar + offset)), 4)
		bordercells(DestSheet.Range(DestSheet.Cells(9, startbac), DestSheet.Cells(CurrentRow - 2, start + offACpctvar + offset)), 4)
		bordercells(DestSheet.Range(DestSheet.Cells(CurrentRow - 1, startbac), DestSheet.Cells(CurrentRow - 1, start + offACpctvar + offset)), 4)

		' Moves start past this block exactly as headings did, so the next type's ranges line up.
		start = start + (offWidth + offset)
	End Sub

	''' <summary>
	''' Writes a group depth-first: all subgroups first, then its own tasks, then its total row.
	''' Each group's total therefore appears below its contents.
	''' </summary>
	Private Sub PrintGroup(ByVal currentgroup As Grouping)
		' One accumulator is pushed per type while the group is open. AddTaskValue for this group
		' pops it at the end.
		totalsCost.Push(New LastTaskItem)
		totalsWork.Push(New LastTaskItem)
		totalsQty.Push(New LastTaskItem)

        Dim currenttask As task, currentitem As LastTaskItem, tmptaskstring As String

		' Subgroups are written before this group's direct tasks, so their total rows come above
		' those tasks.
		For Each group In currentgroup.children.Values
			PrintGroup(group)
		Next

		' Child tasks are indented one level deeper than the group.
		For Each currenttask In currentgroup.childTasks
			AddTaskValue(currenttask, currentgroup.groupingLevel + 1)
		Next

        Dim item_cost As LastTaskItem, item_work As LastTaskItem, item_qty As LastTaskItem
		' Lost tasks get no row. Their previous values still count in every open group total, and
		' they are removed so they do not also appear as deleted.
		For Each currenttask In currentgroup.lostTasks
            tmptaskstring = currenttask.GUID
            If LastCost.ContainsKey(tmptaskstring) Then
                currentitem = LastCost(tmptaskstring)
                For Each item_cost In totalsCost.ToArray
                    item_cost.Add(currentitem)
                Next
                LastCost.Remove(tmptaskstring)
            End If
            If LastWork.ContainsKey(tmptaskstring) Then
                currentitem = LastWork(tmptaskstring)
                For Each item_work In totalsWork.ToArray
                    item_work.Add(currentitem)
                Next
                LastWork.Remove(tmptaskstring)
            End If
            If LastQty.ContainsKey(tmptaskstring) Then
                currentitem = LastQty(tmptaskstring)
                For Each item_qty In totalsQty.ToArray
                    item_qty.Add(currentitem)
                Next
                LastQty.Remove(tmptaskstring)
            End If
        Next

		' At the top level, every task has had its chance to claim its GUID, so whatever is left
		' is written as deleted tasks just before the grand total.
		If currentgroup.groupingLevel = 0 Then
			printOrphaned()
		End If

		' The group's own row comes last, and it pops the accumulators filled by its descendants.
		AddTaskValue(currentgroup, currentgroup.groupingLevel)
	End Sub

	''' <summary>
	''' Sums the leftover previous-period entries for each enabled type and writes them as one row.
	''' Nothing is written if no enabled type has leftovers.
	''' </summary>
	Private Sub printOrphaned()
		Dim hasdata As Boolean = False
		If myReportOptions(valueType.typeCost) IsNot Nothing Then
			For Each item In LastCost.Values
				hasdata = True
				OrphanedCost.Add(item)
			Next

		End If
		If myReportOptions(valueType.typeWork) IsNot Nothing Then
			For Each item In LastWork.Values
				hasdata = True
				OrphanedWork.Add(item)
			Next
		End If
		If myReportOptions(valueType.typeQty) IsNot Nothing Then
			For Each item In LastQty.Values
				hasdata = True
				OrphanedQty.Add(item)
			Next
		End If

		' A row is written if any enabled type has at least one leftover. A type with none still
		' gets a block, filled with zeros.
		If hasdata = True Then
			start = 1
			If myReportOptions.project Then
				start = start + 1
			End If

			' The label goes in the column straight after the optional project column, where group
			' rows place their names.
			DestSheet.Cells(CurrentRow, start).Value = ("Deleted Tasks")
			start = start + 1

			' These steps skip every remaining structure column, so the metric blocks start in the
			' same column as on other rows.
			If myReportOptions.UID Then
				start = start + 1
			End If

			If myReportOptions.level Then
				start = start + 1
			End If

			If myReportOptions.summary Then
				start = start + 1
			End If

			If myReportOptions.wbs Then
				start = start + 1
			End If

			If myReportOptions.CA Then
				start = start + 1
			End If
			If myReportOptions.OBS Then
				start = start + 1
			End If
			If myReportOptions.Resource Then
				start = start + 1
			End If
			If myReportOptions.Stage Then
				start = start + 1
			End If
			If myReportOptions.area Then
				start = start + 1
			End If
			If myReportOptions.user1 Then
                start = start + 1
            End If
            If myReportOptions.user2 Then
                start = start + 1
			End If

			If myReportOptions.QuantityUnit Then
                start = start + 1
            End If

			' This runs while the top-level accumulator is still on the stack, so the orphaned
			' sums also count in the grand total.
			If myReportOptions(valueType.typeCost) IsNot Nothing Then AddOrphanedMetrics(OrphanedCost, valueType.typeCost, myReportOptions(valueType.typeCost))
			If myReportOptions(valueType.typeWork) IsNot Nothing Then AddOrphanedMetrics(OrphanedWork, valueType.typeWork, myReportOptions(valueType.typeWork))
			If myReportOptions(valueType.typeQty) IsNot Nothing Then AddOrphanedMetrics(OrphanedQty, valueType.typeQty, myReportOptions(valueType.typeQty))

			CurrentRow = CurrentRow + 1
		End If
	End Sub

	''' <summary>
	''' Writes a metrics block for the deleted-tasks row. Only the last-period values are written,
	''' and this-period cells are left empty. The variance formulas still point at those empty
	''' cells, so each variance shows 0 minus the last value.
	''' </summary>
	Private Sub AddOrphanedMetrics(ByVal currentItem As LastTaskItem, ByVal type As valueType, ByVal item As ProjectVariationsReportItems)
		Dim offset As Integer = 0
		' The offsets are the same as in AddCurrentMetrics, so the columns match the headings.
		DestSheet.Cells(CurrentRow, start + 0 + offset).Value = CType(currentItem.EV, Object)
		Dim colEVlast As Integer = (start) + 0 + offset
		DestSheet.Cells(CurrentRow, start + 1 + offset).Value = (currentItem.BAC)
		DestSheet.Cells(CurrentRow, start + 2 + offset).Value = (currentItem.ACpct)
		Dim colACpctLast As Integer = (start) + 2 + offset
		DestSheet.Cells(CurrentRow, start + 3 + offset).Value = (currentItem.AC)
		Dim colACLast As Integer = (start) + 3 + offset
		DestSheet.Cells(CurrentRow, start + 5 + offset).Value = (currentItem.EAC)
		DestSheet.Cells(CurrentRow, start + 4 + offset).Value = (currentItem.ETC)
		Dim colESPLast As Integer
		If type = valueType.typeCost And item.SP Then
			DestSheet.Cells(CurrentRow, start + 6 + offset).Value = (currentItem.ESP)
			colESPLast = (start) + 6 + offset
			DestSheet.Cells(CurrentRow, start + 7 + offset).Value = (currentItem.SP)
		Else
			offset += offNoCostLast
		End If
		'----------------------------------------------------------------------------
		Dim colEVthis As Integer = (start) + 8 + offset
		' These column numbers are computed but nothing is written there. They are used only as
		' references in the formulas below.
		Dim colACpctThis As Integer = (start) + 10 + offset
		Dim colACThis As Integer = (start) + OffACthis + offset
		Dim colESPThis As Integer
		If type = valueType.typeCost And item.SP Then
			colESPThis = (start) + OffESPthis + offset
		Else
			offset += offNoCostLast
		End If
		'----------------------------------------------------------------------------
		CType(DestSheet.Cells(CurrentRow, start + 16 + offset), Excel.Range).Formula = ("=" & col2Str(colEVthis) & CurrentRow.ToString & "-" & col2Str(colEVlast) & CurrentRow.ToString)
		' Uses the same variance formulas as task rows, so the sheet treats the empty this-period
		' cells as zero.
		CType(DestSheet.Cells(CurrentRow, start + offACvar + offset), Excel.Range).Formula = ("=" & col2Str(colACThis) & CurrentRow.ToString & "-" & col2Str(colACLast) & CurrentRow.ToString)
		If type = valueType.typeCost And item.SP Then
			CType(DestSheet.Cells(CurrentRow, start + offESPvar + offset), Excel.Range).Formula = ("=" & col2Str(colESPThis) & CurrentRow.ToString & "-" & col2Str(colESPLast) & CurrentRow.ToString)
		Else
			offset += offNoCostVar
		End If
		' The %C formula points at the empty this-period AC% cell, so it shows the negative of the
		' last AC%.
		CType(DestSheet.Cells(CurrentRow, start + 19 + offset), Excel.Range).Formula = ("=" & col2Str(colACpctThis) & CurrentRow.ToString & "-" & col2Str(colACpctLast) & CurrentRow.ToString)
		'-----------------------------------------------
		start = start + (offWidth + offset)
		' The orphaned sums are added to every open accumulator. At this point that is only the
		' top-level one.
		Select Case type
			Case valueType.typeCost
				For Each item2 In totalsCost.ToArray
					item2.Add(currentItem)
				Next
			Case valueType.typeWork
				For Each item2 In totalsWork.ToArray
					item2.Add(currentItem)
				Next
			Case valueType.typeQty
				For Each item2 In totalsQty.ToArray
					item2.Add(currentItem)
				Next
		End Select
	End Sub

	''' <summary>
	''' Runs the whole output in a set order: prepare the tree, load previous data, write rows
	''' (which uses up the dictionaries), then format. The formatting needs CurrentRow to point one
	''' row past the grand total.
	''' </summary>
	Public Overrides Sub Finish()
		' The grouping tree is finalised before it is walked.
		TopLevelGrouping.prepareForUse()
		' readdata must run before PrintGroup, because task rows look up and remove their previous
		' values during the walk.
		readdata()
		' Starting from the top-level grouping writes the whole tree, the deleted-tasks row and
		' the grand total.
		PrintGroup(TopLevelGrouping)
		' start is reset because the last data row left it at the end of the sheet. pretify then
		' moves it to the first value column.
		start = 1
		pretify()
		' The types follow the same order as headings and AddTaskValue, so each format lands on
		' its own block.
		If myReportOptions(valueType.typeCost) IsNot Nothing Then pretifyData(valueType.typeCost, myReportOptions(valueType.typeCost))
		If myReportOptions(valueType.typeWork) IsNot Nothing Then pretifyData(valueType.typeWork, myReportOptions(valueType.typeWork))
		If myReportOptions(valueType.typeQty) IsNot Nothing Then pretifyData(valueType.typeQty, myReportOptions(valueType.typeQty))

        FinishReport()

	End Sub

	''' <summary>
	''' Creates the sheet and writes the row-9 captions for the enabled structure columns. It then
	''' records where the structure block ends and writes each value-type block's headings, leaving
	''' start after the last block.
	''' </summary>
	Public Overrides Sub Setup()

        CreateWorkSheets()
        CreateHeadings()

		splitWindow(DestSheet, 9, 0)

		TopLevelGrouping.Project = Calc.projectname

		' Data rows start at row 10, below the two heading rows.
		CurrentRow = rowstart
		Me.start = 1

		' This title is later merged over the whole structure block by pretify.
		DestSheet.Cells(headingrow, 1).Value = "Outline And Code Structure"

		If myReportOptions.project Then
            DestSheet.Cells(Heading2row, start).Value = ("Project")
			start = start + 1
		End If

		If myReportOptions.UID Then
            DestSheet.Cells(Heading2row, start).Value = ("UID")
			start = start + 1
		End If

		If myReportOptions.level Then
            DestSheet.Cells(Heading2row, start).Value = ("Level")
			start = start + 1
		End If

		If myReportOptions.summary Then
            DestSheet.Cells(Heading2row, start).Value = ("Summary")
			start = start + 1
		End If

		DestSheet.Cells(Heading2row, start).Value = ("Name")
		start = start + 1

		If myReportOptions.wbs Then
            DestSheet.Cells(Heading2row, start).Value = ("WBS")
			start = start + 1
		End If

		If myReportOptions.CA Then
            DestSheet.Cells(Heading2row, start).Value = ("CA")
			start = start + 1
		End If
		If myReportOptions.OBS Then
            DestSheet.Cells(Heading2row, start).Value = ("OBS")
			start = start + 1
		End If
		If myReportOptions.Resource Then
            DestSheet.Cells(Heading2row, start).Value = ("Resource")
			start = start + 1
		End If
		If myReportOptions.Stage Then
            DestSheet.Cells(Heading2row, start).Value = ("Stage")
			start = start + 1
		End If
		If myReportOptions.area Then
            DestSheet.Cells(Heading2row, start).Value = ("Area")
			start = start + 1
		End If
		If myReportOptions.user1 Then
            DestSheet.Cells(Heading2row, start).Value = ("User Defined 1")
            start = start + 1
        End If
        If myReportOptions.user2 Then
            DestSheet.Cells(Heading2row, start).Value = ("User Defined 2")
            start = start + 1
		End If

		If myReportOptions.QuantityUnit Then
            DestSheet.Cells(Heading2row, start).Value = ("Quantity Unit")
            start = start + 1
        End If

		' This is the last structure column. pretify uses it for merging and borders, and value
		' blocks begin one column after it.
		colStructureEnd = start - 1
		' Each headings call moves start past its block, so the value types follow one another in
		' the order cost, work, quantity.
		If myReportOptions(valueType.typeCost) IsNot Nothing Then headings(valueType.typeCost, myReportOptions(valueType.typeCost))
		If myReportOptions(valueType.typeWork) IsNot Nothing Then headings(valueType.typeWork, myReportOptions(valueType.typeWork))
		If myReportOptions(valueType.typeQty) IsNot Nothing Then headings(valueType.typeQty, myReportOptions(valueType.typeQty))
	End Sub

    ''' <summary>
    ''' Stores the options and names the sheet and the report. It also creates the level-0 grouping
    ''' that collects every task added later.
    ''' </summary>
    Public Sub New(ByVal GlobalOptions As GlobalReportOptions, ByVal Calc As Calculation, ByVal DestBook As Excel.Workbook, ByVal reportoptions As ProjectVariationsReportOptions, ByVal reportType As PeriodReportType)
        MyBase.New(GlobalOptions, Calc, DestBook, reportType)
        myReportOptions = reportoptions
        hideGridlines = False
        ' The sheet name is fixed, while the report name gets a description of the groupings.
        DestSheetName = "PCH"
        reportName = "Project Control Historical Report: " & GetReportType(reportoptions.Groupings)
        finaliseReportName()

        ' Grouping level 0 makes this the root. Its row prints as "Total" and gets no shading.
        TopLevelGrouping = New Grouping(reportoptions.Groupings, CAfieldType.None, "", 0, Nothing, Calc.datafile, Calc)

    End Sub

    ''' <summary>
    ''' Builds a description from the grouping stack in pop order, for example "By Area by CA".
    ''' Entries set to None are skipped, and an empty or all-None stack gives "".
    ''' </summary>
    Private Function GetReportType(ByVal OrigGrouping As Stack(Of CAfieldType)) As String

        Dim First As Boolean = True
        Dim currentGroupType As CAfieldType
        Dim reportType As String = ""

        ' Building a stack from an enumeration reverses the order. Doing it twice gives a copy
        ' with the original pop order, so the caller's stack is never popped.
        Dim workingstack As New Stack(Of CAfieldType)(OrigGrouping.ToArray)
        Dim newstack As New Stack(Of CAfieldType)(workingstack)

        While newstack.Count <> 0
            currentGroupType = newstack.Pop
            ' Only the first named grouping gets "By "; each later one is joined with " by ".
            If currentGroupType <> CAfieldType.None Then
                If First Then
                    reportType = "By "
                    First = False
                Else
                    reportType &= " by "
                End If

                reportType &= GetGroupingName(currentGroupType)
            End If
        End While

        Return reportType
    End Function

    ''' <summary>
    ''' Maps a grouping field to its display text.
    ''' </summary>
    Private Function GetGroupingName(ByVal field As CAfieldType) As String
        Select Case field
            Case CAfieldType.Area : Return "Area"
            Case CAfieldType.Awarded : Return "Awarded"
            Case CAfieldType.CA : Return "CA"
            Case CAfieldType.CAResource : Return "CA and Resource"
            Case CAfieldType.Comitted : Return "Comitted"
            Case CAfieldType.ContractType : Return "Contract/Purchase Order"
            Case CAfieldType.None : Return "None"
            Case CAfieldType.OBS : Return "OBS"
            Case CAfieldType.Project : Return "Project"
            Case CAfieldType.Resource : Return "Resource"
            Case CAfieldType.Stage : Return "Stage"
            Case CAfieldType.Task : Return "Task"
            Case CAfieldType.User1 : Return "User Defined 1"
            Case CAfieldType.User2 : Return "User Defined 2"
            ' Values not listed here return an empty string, which adds nothing after "By " or "
            ' by ".
            Case Else : Return ""
        End Select
    End Function

End Class
