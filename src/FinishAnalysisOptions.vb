''' <summary>
''' Finish-date analysis settings. OptionsExist requires at least one selected CA and at least one
''' of the historical, IEAC date and IEAC(t) flags.
''' </summary>
Friend Class FinishAnalysisOptions
    Inherits ReportOptionsBase
    '   report finish Date options
    Public CAList As New Generic.List(Of String)
    Public Historical As Boolean
    Public EACt As Boolean
    Public EACdate As Boolean
    Public Overrides Function OptionsExist() As Boolean
        ' Example: two CAs with only EACt set gives True; two CAs with no flags gives False.
        Return (CAList.Count <> 0) And (Historical Or EACt Or EACdate)
    End Function
    Public Sub addCA(ByVal value As String)

        Call CAList.Add(value)
    End Sub
    Public Function SelectedCACount() As Integer
        Return CAList.Count

    End Function
    Public Overrides Sub FinaliseOptions()

    End Sub
End Class
