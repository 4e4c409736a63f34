' Collects EVEError objects, merges other lists into this one, and reports whether any entry is a
' warning or a fatal error.
Imports Microsoft.Office.Interop.Excel

Friend Class ErrorList

    Public errors As List(Of EVEError)

    Public Sub New()
        errors = New List(Of EVEError)
    End Sub

    Public Sub AddError(ByVal Err As EVEError)
        ' Nothing is ignored here, whereas AddErrorList throws on a Nothing list.
        If Err Is Nothing Then Exit Sub
        errors.Add(Err)
    End Sub



    Public Sub AddErrorList(ByVal list As ErrorList)
        If list Is Nothing Then Throw New Exception("Empty error list")

        For Each e As EVEError In list.errors
            errors.Add(e)
        Next
    End Sub

    Public Function HasWarnings() As Boolean


        For Each e As EVEError In errors
            If e.isWarning Then
                Return True
            End If
        Next
        Return False


    End Function

    Public Function HasErrors() As Boolean


        For Each e As EVEError In errors
            If e.isError Then
                Return True
            End If
        Next
        Return False


    End Function


    ''' <summary>
    ''' Counts entries of every level, including Unknown ones that neither HasWarnings nor HasErrors
    ''' reports.
    ''' </summary>
    Public Function NotEmpty() As Boolean

        Return errors.Count <> 0

    End Function

End Class
