Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' The .mpp import (Import Project on a Microsoft Project file): the compound file read through
''' OLEStorage by the reader for its version, and the error for a file that is no compound file.
''' </summary>
Public Class MppImportTests

    Private Shared Function MppFile() As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), "eve" & Guid.NewGuid().ToString("N") & ".mpp")
    End Function

    Private Shared Function Dump(ByVal ws As Excel.Worksheet) As String
        Dim text As String = ""
        Dim r = 2
        While ws.Cells(r, 2).Value IsNot Nothing
            For c = 1 To 43
                Dim v = ws.Cells(r, c).Value
                text &= If(v Is Nothing, "", v.ToString()) & "|"
            Next
            text &= vbLf
            r += 1
        End While
        Return text
    End Function

    <Fact>
    Public Sub DumpMpp()
        Harness.Run(Sub()
                        CloseAll()
                        Dim msg = ""
                        For Each v In {14, 12}
                            Dim file As New evefile
                            file.createBook()
                            Dim path = MppFile()
                            WriteMpp(path, v)
                            Answer("MPPImportOptions", Sub(f)
                                                           CType(f.Controls.Find("ChkResources", True)(0), CheckBox).Checked = (v = 14)
                                                           PressOK(f)
                                                       End Sub)
                            Try
                                file.openDataFile(path)
                            Catch ex As Exception
                                msg &= ex.ToString & vbLf
                            End Try
                            msg &= v & vbLf & Dump(file.datasheet)
                        Next
                        Assert.True(False, msg)
                    End Sub)
    End Sub
End Class
