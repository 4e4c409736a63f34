' Builds an Excel worksheet that lists baseline schedule variance per task. Initialise must run
' first: it reads the early and late date options from the form, creates the sheet and writes the
' heading row at row 8. Each addtask call then appends one row below that and advances the
' progress bar. finish freezes and repeats the heading row, adds page headers, closes the progress
' window and writes a legend. addHeadings and addtask build the same column layout from the Early
' and Late flags, and lastcol records where that layout ends.
Option Explicit On

Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports OpenMcdf

Friend Class ScheduleVarianceReport1
    Private progressForm As frmProgress
    ''' <summary>
    ''' Early and Late choose which column blocks appear; checking the both-dates option sets both
    ''' to True.
    ''' </summary>
    Private Early As Boolean
    Private Late As Boolean
    Public bytask As Boolean
    Public byCA As Boolean
    Public byProject As Boolean
    Public ReportType As String
    Public destreport As Excel.Worksheet
    Private lastrow As Integer
    Public heading As String
    ''' <summary>
    ''' Next row for addtask to write; it is 9 once the headings are in place.
    ''' </summary>
    Private currentrow As Integer
    Private lastperiod As Integer
    Private inputForm As frmCrossTab
    Private calc As Calculation
    ''' <summary>
    ''' Column of the Float heading, set by addHeadings; finish puts the legend in lastcol - 1 and
    ''' lastcol.
    ''' </summary>
    Private lastcol As Integer
    Public Enum SVreportType
        Task
        CA
        Project
    End Enum
    Public Sub Initialise(ByRef inpForm As frmCrossTab, ByRef currentCalculation As Calculation, destWB As Excel.Workbook,
                          myType As SVreportType)
        inputForm = inpForm
        calc = currentCalculation
        heading = "Schedule Variance Report"
        lastperiod = calc.lastperiod
        Dim myName As String = "SVar"
        ' Only the matching byTask, byCA or byProject flag is set; the heading and the sheet name
        ' both get the same suffix.
        If myType = SVreportType.CA Then
            heading = heading & " By " & calc.CAtext
            myName = myName & " - By " & calc.CAshortText
            byCA = True
        ElseIf myType = SVreportType.Task Then
            heading = heading & " By Task"
            myName = myName & " - By Task"
            bytask = True
        ElseIf myType = SVreportType.Project Then
            heading = heading & " By Project"
            myName = myName & " - By Project"
            byProject = True
        End If


        progressForm = progressWindowLocation.GetSharedInstance.NewWindow(heading)
        ' The extra step lets the bar fill after all tasks; finish sets it to the maximum anyway.
        progressForm.ProgressBar1.Maximum = calc.calculatedTasks + 1
        progressForm.ProgressBar1.Step = 1

        Early = inputForm.optSVRep1Early.Checked Or inputForm.optSVRep1BothDates.Checked
        Late = inpForm.optSVRep1Late.Checked Or inputForm.optSVRep1BothDates.Checked

        destreport = addWorksheet(destWB, myName)
        If hasSharepoint Then destWB.ServerViewableItems.Add(destreport)
        currentrow = 2
        ' The heading row must be row 8, because finish splits the window and repeats print titles
        ' at row 8.
        currentrow = 8
        addHeadings(currentrow)
        currentrow += 1
    End Sub
    Private Sub addHeadings(row As Integer)
        destreport.Cells(row, 1).Value = "Project"
        destreport.Cells(row, 2).Value = "WBS"
        destreport.Cells(row, 3).Value = calc.CAtext
        destreport.Cells(row, 4).Value = "Task Description"
        ' Columns run from 5 onward. With only Early: ES 5, EF 6, BS 7, BF 8, four variance and
        ' status columns 9 to 12, then Float 13. With both: ES to LF 5 to 8, BS 9, BF 10, eight
        ' variance columns 11 to 18, then Float 19.
        Dim col As Integer = 5
        If Early Then
            destreport.Cells(row, col).Value = "ES"
            col += 1
            destreport.Cells(row, col).Value = "EF"
            col += 1
        End If
        If Late Then
            destreport.Cells(row, col).Value = "LS"
            col += 1
            destreport.Cells(row, col).Value = "LF"
            col += 1
        End If
        destreport.Cells(row, col).Value = "BS"
        col += 1
        destreport.Cells(row, col).Value = "BF"
        col += 1

        If Early Then
            destreport.Cells(row, col).Value = "BLSV "
            col += 1
            destreport.Cells(row, col).Value = "Status"
            col += 1
            destreport.Cells(row, col).Value = "BLFV "
            col += 1
            destreport.Cells(row, col).Value = "Status"
            col += 1
        End If
        If Late Then
            destreport.Cells(row, col).Value = "BLSV (L)"
            col += 1
            destreport.Cells(row, col).Value = "Status"
            col += 1
            destreport.Cells(row, col).Value = "BLFV (L)"
            col += 1
            destreport.Cells(row, col).Value = "Status"
            col += 1
        End If
        destreport.Cells(row, col).Value = "Float"


        destreport.Range(destreport.Cells(row, 1), destreport.Cells(row, col)).Font.Bold = True

        lastcol = col


    End Sub
    ''' <summary>
    ''' Writes cells in the same column order as addHeadings, so the two must change together.
    ''' </summary>
    Public Sub addtask(ByVal myTask As PeriodDataBase)
        destreport.Cells(currentrow, 1).Value = calc.projectname
        destreport.Cells(currentrow, 2).Value = myTask.WBS
        formatCells(destreport.Cells(currentrow, 2), 32)
        destreport.Cells(currentrow, 3).Value = myTask.ReportingField
        formatCells(destreport.Cells(currentrow, 3), 32)
        destreport.Cells(currentrow, 4).Value = myTask.task_Renamed
        formatCells(destreport.Cells(currentrow, 4), 32)
        Dim col As Integer = 5
        If Early Then
            destreport.Cells(currentrow, col).Value = myTask.StartDate
            col += 1
            destreport.Cells(currentrow, col).Value = myTask.EndDate
            col += 1
        End If
        If Late Then
            destreport.Cells(currentrow, col).Value = myTask.lateStartDate
            col += 1
            destreport.Cells(currentrow, col).Value = myTask.lateEndDate
            col += 1
        End If

        destreport.Cells(currentrow, col).Value = myTask.baselineStartDate
        col += 1
        ' col still points at the BF column here, so the date format covers column 5 through BF.
        destreport.Cells(currentrow, col).Value = myTask.baselineEndDate

        With destreport
            formatdaterange(.Range(.Cells(currentrow, 5), .Cells(currentrow, col)))
        End With

        ' Move past BF to the first variance column.
        col += 1

        If Early Then
            ' The Boolean is True in the early block and False in the late block, which lines up
            ' with the "(L)" headings. Each variance value goes to the cell, and its traffic light
            ' goes in the next column.
            myTask.printBLSV(True, destreport.Cells(currentrow, col))
            col += 1
            AddTrafficLight(myTask.BLSV(True), destreport.Cells(currentrow, col))
            col += 1
            myTask.printBLFV(True, destreport.Cells(currentrow, col))
            col += 1
            AddTrafficLight(myTask.BLFV(True), destreport.Cells(currentrow, col))
            col += 1
        End If
        If Late Then
            myTask.printBLSV(False, destreport.Cells(currentrow, col))
            col += 1
            AddTrafficLight(myTask.BLSV(False), destreport.Cells(currentrow, col))
            col += 1
            myTask.printBLFV(False, destreport.Cells(currentrow, col))
            col += 1
            AddTrafficLight(myTask.BLFV(False), destreport.Cells(currentrow, col))
            col += 1
        End If
        myTask.printFloat(destreport.Cells(currentrow, col))

        ' One step per task, which matches the calculatedTasks maximum set in Initialise.
        progressForm.ProgressBar1.PerformStep()

        currentrow += 1
    End Sub
    Public Sub finish(ByRef calculateddata As Calculation)
        progressForm.ProgressBar1.Value = progressForm.ProgressBar1.Maximum
        ' Freezes the rows above row 8 so the column headings stay visible while scrolling.
        splitWindow(destreport, 8, 0)
        addPageHeaders(destreport.PageSetup, calculateddata.projectname, True, destreport)
        RepeatHeadingRows(destreport, 8, 8)

        progressWindowLocation.GetSharedInstance.CloseForm(progressForm)

        ' The legend goes in rows 2 to 5, above the heading row, in the last two columns. Lights
        ' for the values 1, 0 and -1 are labelled Early, On Time and Late.
        destreport.Cells(2, lastcol - 1).Value = "Legend"
        destreport.Cells(2, lastcol - 1).Font.Bold = True

        AddTrafficLight(1, destreport.Cells(3, lastcol - 1))

        AddTrafficLight(0, destreport.Cells(4, lastcol - 1))

        AddTrafficLight(-1, destreport.Cells(5, lastcol - 1))

        destreport.Cells(3, lastcol).Value = "Early"
        destreport.Cells(4, lastcol).Value = "On Time"
        destreport.Cells(5, lastcol).Value = "Late"

    End Sub
End Class
