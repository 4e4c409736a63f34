Imports Excel = Microsoft.Office.Interop.Excel

Public Class CrossTabReportsTests
    <Fact>
    Public Sub Probe()
        Dim log As New List(Of String)
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim n = ExcelApp.Workbooks.Count
                        Answer("frmValidationCode", Sub(f)
                                                            log.Add("VC " & f.Text)
                                                            PressCancel(f)
                                                        End Sub)
                        For i = 1 To 5
                            Answer("MessageBoxForm", Sub(f)
                                                            log.Add("MB " & MessageText(f))
                                                            PressOK(f)
                                                        End Sub)
                        Next
                        Answer("frmCrossTab", Sub(f)
                                                            log.Add("CT " & f.Text)
                                                            PressOK(f)
                                                        End Sub)
                        Click("EVPM Reports and Graphs")
                        log.Add("books " & n & " -> " & ExcelApp.Workbooks.Count)
                        log.AddRange(Unanswered)
                    End Sub)
        Assert.Equal("", String.Join(vbLf, log))
    End Sub
End Class
