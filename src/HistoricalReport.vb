' Makes a historical data report by copying the data file's historical sheet to the front of its
' workbook, under a name from getBestName. finish, called after Initialise, adds page headers,
' inserts seven blank rows for the heading and splits the window below them.
Imports Microsoft.Office.Interop

Class HistoricalReport


    Public ReportType As String
    Public destreport As Excel.Worksheet

    Dim lastrow As Integer
    Public heading As String
    Dim cwq As String
    Dim currentrow As Integer

    Dim lastperiod As Integer
    Dim inputForm As frmCrossTab

    Dim calc As Calculation


    Public Sub Initialise(ByRef inpForm As frmCrossTab, ByRef currentCalculation As Calculation)
        inputForm = inpForm
        calc = currentCalculation

        heading = "Historical Report"
        lastperiod = calc.lastperiod

        calc.datafile.HistoricalDataSheet.Copy(calc.datafile.Workbook.Sheets(1))

        ' Relies on Excel activating the sheet that Copy creates.
        destreport = EVEglobals.ExcelApp.ActiveSheet
        destreport.Name = getBestName(calc.datafile.Workbook, "HistoricalRep")
    End Sub

    Public Sub finish(ByRef calculateddata As Calculation)
        addPageHeaders(destreport.PageSetup, calculateddata.projectname, True, destreport)

        destreport.Range(destreport.Rows(1), destreport.Rows(7)).Insert()

        generateReportHeading("Historical Data Report", destreport, calc)

        splitWindow(destreport, 8, 2)
    End Sub

End Class
