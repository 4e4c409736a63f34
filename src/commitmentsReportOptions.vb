' Holds the flag that decides whether the commitments report is built; OptionsExist returns that
' flag and FinaliseOptions changes nothing.
Imports Microsoft.Office.Tools.Excel
Imports Microsoft.Office.Interop.Excel
Friend Class commitmentsReportOptions
    Inherits ReportOptionsBase



    Public myCostOptions As Boolean
    Public Overrides Function OptionsExist() As Boolean
        Return myCostOptions

    End Function
    Public Overrides Sub FinaliseOptions()
        'Do nothing.


    End Sub


End Class
