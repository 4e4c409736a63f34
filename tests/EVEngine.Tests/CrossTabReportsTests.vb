Imports Excel = Microsoft.Office.Interop.Excel

Public Class CrossTabReportsTests
    <Fact>
    Public Sub Probe()
        If Environment.GetEnvironmentVariable("T4_PROBE") Is Nothing Then Return
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim n = ExcelApp.Workbooks.Count
                        Dim t As New System.Windows.Forms.Timer With {.Interval = 300}
                        Dim ticks = 0
                        AddHandler t.Tick, Sub()
                                               ticks += 1
                                               If ticks > 40 Then t.Stop()
                                               Dim s = ""
                                               For Each f As Form In Application.OpenForms
                                                   s &= f.GetType().Name & "(" & f.Modal & "," & f.Visible & ") "
                                               Next
                                               Note("T " & s & " UN=" & Unanswered.Count)
                                           End Sub
                        t.Start()
                        AddHandler Application.ThreadException, Sub(o, e) Note("TE " & e.Exception.ToString())
                        Answer("frmValidationCode", Sub(f)
                                                            Note("VC " & f.Text & Environment.StackTrace)
                                                            PressCancel(f)
                                                        End Sub)
                        For i = 1 To 5
                            Answer("MessageBoxForm", Sub(f)
                                                            Note("MB " & MessageText(f))
                                                            PressOK(f)
                                                        End Sub)
                        Next
                        Click("EVPM Reports and Graphs")
                        t.Stop()
                        Note("books " & n & " -> " & ExcelApp.Workbooks.Count)
                        For Each u In Unanswered : Note("UN " & u) : Next
                    End Sub)
    End Sub
    Private Shared Sub Note(ByVal s As String)
        IO.File.AppendAllText("/tmp/t4/log.txt", s & vbLf)
    End Sub
End Class
