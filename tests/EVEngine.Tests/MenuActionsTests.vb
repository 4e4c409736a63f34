Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' The project, edit, historical, WBS and project-controls jobs of the ribbon and the pieces they
''' share (choosing the EVE book, cancelled forms, the destination book of the report forms).
''' </summary>
Public Class MenuActionsTests

    ''' <summary>Queues an answer for the next message box and keeps its text.</summary>
    Private Shared Sub AnswerMessage(ByVal shown As List(Of String), Optional ByVal button As String = Nothing)
        Answer("MessageBoxForm", Sub(f)
                                     shown.Add(MessageText(f))
                                     If button Is Nothing Then PressOK(f) Else PressButton(f, button)
                                 End Sub)
    End Sub

    ''' <summary>Clicks the button whose text (without its mnemonic) is caption.</summary>
    Private Shared Sub PressButton(ByVal f As Form, ByVal caption As String)
        For Each b In f.Controls.OfType(Of Button)()
            If b.Text.Replace("&", "") = caption Then b.PerformClick() : Return
        Next
        Throw New ArgumentException("No button " & caption)
    End Sub

    ''' <summary>The range last selected on the active sheet (the stand-in keeps it out of sight).</summary>
    Private Shared Function Selected() As Excel.Range
        Return CType(GetType(Excel.Worksheet).GetField("Selection", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(ExcelApp.ActiveSheet), Excel.Range)
    End Function

    <Fact>
    Public Sub JobsWithNoEVEBookOpenTellTheUser()
        Dim log As New List(Of String)
        Harness.Run(Sub()
                        CloseAll()
                        For Each label In {"Validate Project Data", "Change Status Date", "Update Historical Data", "Clear Historical Data",
                                           "Create WBS Summary", "Build WBS Structure", "Level WBS Hierarchy", "Create Project Controls Sheet",
                                           "Update from Controls Sheet", "Create Management Reserve Sheet", "Edit Project Data",
                                           "Edit Project Controls Data", "Edit CA Details"}
                            Dim shown As New List(Of String)
                            AnswerMessage(shown)
                            Click(label)
                            log.Add(label & ": " & String.Join("|", shown) & " " & String.Join("|", Unanswered) & " " & ExcelApp.Workbooks.Count)
                            Unanswered.Clear()
                        Next
                    End Sub)
        IO.File.WriteAllText("/tmp/t3log.txt", String.Join(vbLf, log)) : Assert.Equal("", String.Join(vbLf, log))
    End Sub

    <Fact>
    Public Sub Probe()
        Dim log As New List(Of String)
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        file.datasheet.Cells(3, 14).Value = 1.5
                        Answer("ValidateFileOptions")
                        Answer("ErrorListForm", Sub(f)
                                                    Dim v = CType(f, ErrorListForm)
                                                    For Each it As ListViewItem In v.lstErrors.Items
                                                        log.Add(it.Text & "|" & it.SubItems(1).Text & "|" & it.SubItems(2).Text)
                                                    Next
                                                    v.lstErrors.Items(0).Selected = True
                                                    Dim sel = Selected()
                                                    log.Add("active " & CType(ExcelApp.ActiveSheet, Excel.Worksheet).Name & " " & sel.Worksheet.Name & " " & sel.Row & "," & sel.Column)
                                                    PressOK(f)
                                                End Sub)
                        Click("Validate Project Data")
                        log.AddRange(Unanswered)
                        Unanswered.Clear()
                        file.datasheet.Cells(3, 14).Value = 0.25
                        Answer("ValidateFileOptions")
                        Answer("frmValidationCode", AddressOf PressCancel)
                        Dim shown As New List(Of String)
                        AnswerMessage(shown)
                        Click("Validate Project Data")
                        log.AddRange(shown)
                        log.AddRange(Unanswered)
                        Unanswered.Clear()
                        Answer("frmStausDate", Sub(f)
                                                   Dim d = CType(f, frmStausDate)
                                                   log.Add("picker " & d.StatusDatePicker.Value.ToString("s"))
                                                   d.StatusDatePicker.Value = #4/30/2024#
                                                   PressOK(f)
                                               End Sub)
                        Click("Change Status Date")
                        log.Add("B2 " & CStr(file.ControlSheet.Range("B2").Value))
                        log.Add("status " & Harness.Calculate(file).ActualStatusDate.ToString("s"))
                        log.AddRange(Unanswered)
                    End Sub)
        IO.File.WriteAllText("/tmp/t3log.txt", String.Join(vbLf, log)) : Assert.Equal("", String.Join(vbLf, log))
    End Sub

    <Fact>
    Public Sub Probe2()
        Dim log As New List(Of String)
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Answer("HisotricalOptions", Sub(f)
                                                        Dim h = CType(f, HisotricalOptions)
                                                        log.Add("float " & h.DaysFloat.Enabled & " " & h.DaysFloat.Text & " period " & h.ReportPeriodSelect.Enabled & " " & h.ReportPeriodDescr.Text)
                                                        h.DaysFloat.Text = "5"
                                                        PressOK(f)
                                                    End Sub)
                        Answer("frmValidationCode", AddressOf PressCancel)
                        Click("Update Historical Data")
                        log.Add("B4 " & CStr(file.ControlSheet.Range("B4").Value) & " B5 " & CStr(file.ControlSheet.Range("B5").Value) & " hist " & WorksheetExists("EVE Historical Data", file.Workbook))
                        log.AddRange(Unanswered.Select(Function(u) u.Substring(0, Math.Min(60, u.Length))))
                        Unanswered.Clear()
                        Assert.True(file.checkHistoricalOptions())
                        Dim options As New CalculationOptions
                        options.calculationtype.writeSettignsString(file.GetHistoricalPeriod())
                        Dim calc = Harness.Calculate(file, options)
                        Dim hist As New historical(calc)
                        hist.populateHistoricalData(calc)
                        Dim ws As Excel.Worksheet = file.Workbook.Worksheets("EVE Historical Data")
                        For r = 1 To 70
                            Dim line = ""
                            For c = 1 To 5
                                line &= CStr(ws.Cells(r, c).Value) & ";"
                            Next
                            log.Add(r & ": " & line)
                        Next
                        Click("Clear Historical Data")
                        log.Add("B4 " & CStr(file.ControlSheet.Range("B4").Value) & " B5 " & CStr(file.ControlSheet.Range("B5").Value) & " " & String.Join(",", file.Workbook.Worksheets.Cast(Of Excel.Worksheet).Select(Function(w) w.Name)))
                        log.AddRange(Unanswered)
                    End Sub)
        IO.File.WriteAllText("/tmp/t3log.txt", String.Join(vbLf, log)) : Assert.Equal("", String.Join(vbLf, log))
    End Sub

    <Fact>
    Public Sub Probe3()
        Dim log As New List(Of String)
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim shown As New List(Of String)
                        AnswerMessage(shown, "No")
                        Answer("frmValidationCode", AddressOf PressCancel)
                        Click("Create Project Controls Sheet")
                        log.AddRange(shown)
                        log.Add("pc " & WorksheetExists("Project Controls", file.Workbook))
                        log.AddRange(Unanswered.Select(Function(u) u.Substring(0, Math.Min(60, u.Length))))
                        Unanswered.Clear()
                        Dim calc = Harness.Calculate(file)
                        MenuActions.CreateControlsSheet(calc, False)
                        Dim ws As Excel.Worksheet = file.Workbook.Worksheets("Project Controls")
                        For r = 1 To 4
                            Dim line = ""
                            For c = 1 To 30
                                line &= c & "=" & CStr(ws.Cells(r, c).Value) & ";"
                            Next
                            log.Add(r & ": " & line)
                        Next
                        log.Add("guid " & CStr(file.datasheet.Cells(2, 43).Value) & " " & CStr(file.datasheet.Cells(3, 43).Value))
                        log.Add("color " & CStr(ws.Cells(3, Control1Cols.F).Interior.ColorIndex))
                        ws.Cells(3, Control1Cols.F).Value = 1.2
                        log.Add("EAC' " & CStr(ws.Cells(3, Control1Cols.EACnew).Value) & " AC%C " & CStr(ws.Cells(3, Control1Cols.ACPercentComp).Value))
                        Click("Update from Controls Sheet")
                        For r = 2 To 3
                            log.Add(r & " data: 14=" & CStr(file.datasheet.Cells(r, 14).Value) & " 15=" & CStr(file.datasheet.Cells(r, 15).Value) & " 16=" & CStr(file.datasheet.Cells(r, 16).Value) & " 17=" & CStr(file.datasheet.Cells(r, 17).Value))
                        Next
                        log.Add(String.Join(",", file.Workbook.Worksheets.Cast(Of Excel.Worksheet).Select(Function(w) w.Name)))
                        log.AddRange(Unanswered)
                        Unanswered.Clear()
                        Click("Create Management Reserve Sheet")
                        Dim mr As Excel.Worksheet = file.Workbook.Worksheets("Management Reserve")
                        log.Add("MR " & CStr(mr.Cells(1, 1).Value) & CStr(mr.Cells(1, 2).Value) & CStr(mr.Cells(1, 3).Value) & CStr(mr.Cells(1, 4).Value))
                        mr.Cells(2, 2).Value = 500
                        shown.Clear()
                        AnswerMessage(shown, "No")
                        Click("Create Management Reserve Sheet")
                        log.AddRange(shown)
                        log.Add("kept " & CStr(file.Workbook.Worksheets("Management Reserve").Cells(2, 2).Value))
                        log.AddRange(Unanswered)
                    End Sub)
        IO.File.WriteAllText("/tmp/t3log.txt", String.Join(vbLf, log)) : Assert.Equal("", String.Join(vbLf, log))
    End Sub

    ''' <summary>
    ''' Answers the message box that a dialog's own button opens while the dialog stays up (the
    ''' harness answers only the first open dialog).
    ''' </summary>
    Private Shared Sub AnswerInside(ByVal handler As Action(Of Form))
        Dim t As New Timer With {.Interval = 10}
        AddHandler t.Tick, Sub()
                               Dim m = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.GetType().Name = "MessageBoxForm" AndAlso x.Visible)
                               If m Is Nothing Then Return
                               t.Stop()
                               handler(m)
                           End Sub
        t.Start()
    End Sub

    Private Shared Sub Tr(ByVal m As String)
        IO.File.AppendAllText("/tmp/t3prog.txt", m & vbLf)
    End Sub

    Private Shared Function Dump(ws As Excel.Worksheet, rows As Integer, cols As Integer) As List(Of String)
        Dim res As New List(Of String)
        For r = 1 To rows
            Dim line = ""
            For c = 1 To cols
                line &= c & "=" & CStr(ws.Cells(r, c).Value) & ";"
            Next
            res.Add(ws.Name & " " & r & ": " & line)
        Next
        Return res
    End Function

    <Fact>
    Public Sub Probe4()
        Dim log As New List(Of String)
        Harness.Run(Sub()
                        CloseAll()
                        Dim file As New evefile
                        file.createBook()
                        Answer("SelectImportType")
                        file.openDataFile(WriteCsv(#3/15/2024#, _
                            "Phase one|2024-01-01|2024-04-30|0|0|0|0|1|CA1", _
                            "Design|2024-01-01|2024-02-29|0.75|1000|1100|1200|1.1|CA1", _
                            "Build|2024-02-01|2024-04-30|0.25|3000|3300|3600|1.2|CA2", _
                            "Close|2024-04-01|2024-04-30|0|500|500|500|2|CA2"))
                        IO.File.AppendAllText("/tmp/t3prog.txt", "step 1\n")
                        file.datasheet.Cells(2, 4).Value = "Yes"
                        file.datasheet.Cells(3, 3).Value = 2
                        file.datasheet.Cells(4, 3).Value = 2
                        Answer("WBSHeirachyOptions")
                        IO.File.AppendAllText("/tmp/t3prog.txt", "step 2\n")
                        Answer("frmValidationCode", AddressOf PressCancel)
                        Click("Create WBS Summary")
                        IO.File.AppendAllText("/tmp/t3prog.txt", "step 3\n")
                        log.Add("sum " & WorksheetExists("Summary Tasks", file.Workbook))
                        log.AddRange(Unanswered.Select(Function(u) u.Substring(0, Math.Min(60, u.Length))))
                        Unanswered.Clear()
                        Dim shown As New List(Of String)
                        For k = 1 To 5
                            Answer("MessageBoxForm", Sub(f)
                                                         shown.Add(MessageText(f) & " @" & IO.File.ReadAllText("/tmp/t3prog.txt").Length)
                                                         PressButton(f, "No")
                                                     End Sub)
                        Next
                        Dim options As New CalculationOptions
                        options.Actuals = False
                        options.historical = False
                        options.calculationtype.setCalculation(periodCalculations.CalculationType.Weekely)
                        Dim calc = Harness.Calculate(file, options)
                        Dim t = calc.head
                        Dim stack As New Stack(Of task)
                        stack.Push(calc.head)
                        While stack.Count > 0
                            t = stack.Pop()
                            log.Add("task " & t.task_Renamed & " sum " & t.Summary & " use " & t.UseTask & " ev " & t.EVval(calc.realStatusPeriod, valueType.typeCost, True) & " evS " & t.EVval(calc.statusPeriod, valueType.typeCost, True) & " bac " & t.bacValue & " rsp " & calc.realStatusPeriod & " last " & calc.lastperiod)
                            If t.Child IsNot Nothing Then stack.Push(t.Child)
                            If t.GetSibling IsNot Nothing Then stack.Push(t.GetSibling)
                        End While
                        Assert.True(New WBSHeirachy(file, ".", calc).CreateDetailsSheet())
                        IO.File.AppendAllText("/tmp/t3prog.txt", "step 4\n")
                        log.AddRange(Dump(file.Workbook.Worksheets("Summary Tasks"), 4, 13))
                        log.AddRange(Dump(file.datasheet, 6, 5))
                        log.Add("guid " & CStr(file.datasheet.Cells(2, 43).Value))
                        calc = Harness.Calculate(file)
                        IO.File.AppendAllText("/tmp/t3prog.txt", "step 5\n")
                        Dim flat As New WBSHeirachyFlatten(file, calc)
                        flat.Setup()
                        IO.File.AppendAllText("/tmp/t3prog.txt", "step 6\n")
                        ReportDriver.runPeriodReports(New List(Of ReportBase) From {flat}, New List(Of ReportBase), calc.head)
                        IO.File.AppendAllText("/tmp/t3prog.txt", "step 7\n")
                        flat.Finish()
                        IO.File.AppendAllText("/tmp/t3prog.txt", "step 8\n")
                        log.AddRange(Dump(file.datasheet, 6, 18))
                        calc = Harness.Calculate(file, options)
                        IO.File.AppendAllText("/tmp/t3prog.txt", "step 9\n")
                        Assert.True(New WBSHeirachy(file, ".", calc).CreateDataSheet())
                        IO.File.AppendAllText("/tmp/t3prog.txt", "step 10\n")
                        log.AddRange(Dump(file.datasheet, 6, 43).Select(Function(x) x.Substring(x.IndexOf("19="))))
                        For r = 2 To 6
                           log.Add(r & " wbs " & CStr(file.datasheet.Cells(r, 33).Value) & " ca " & CStr(file.datasheet.Cells(r, 34).Value) & " guid " & CStr(file.datasheet.Cells(r, 43).Value))
                        Next
                        calc = Harness.Calculate(file)
                        IO.File.AppendAllText("/tmp/t3prog.txt", "step 11\n")
                        log.AddRange(shown)
                        log.AddRange(Unanswered)
                    End Sub)
        IO.File.WriteAllText("/tmp/t3log.txt", String.Join(vbLf, log)) : Assert.Equal("", String.Join(vbLf, log))
    End Sub

    <Fact>
    Public Sub Probe5()
        Dim log As New List(Of String)
        Harness.Run(Sub()
                        CloseAll()
                        Dim file As New evefile
                        file.createBook()
                        Answer("SelectImportType")
                        file.openDataFile(WriteCsv(#3/15/2024#, _
                            "Phase one|2024-01-01|2024-04-30|0|4000|4400|4800|1|CA1", _
                            "Design|2024-01-01|2024-02-29|0.75|1000|1100|1200|1.1|CA1", _
                            "Build|2024-02-01|2024-04-30|0.25|3000|3300|3600|1.2|CA2", _
                            "Close|2024-04-01|2024-04-30|0|500|500|500|2|CA2"))
                        file.datasheet.Cells(2, 4).Value = "Yes"
                        file.datasheet.Cells(3, 3).Value = 2
                        file.datasheet.Cells(4, 3).Value = 2
                        file.datasheet.Cells(2, 14).Value = 0.4375 : file.datasheet.Cells(2, 2).Value = "S1"
                        Dim shown As New List(Of String)
                        AnswerMessage(shown, "No")
                        AnswerMessage(shown, "No")
                        Dim calc = Harness.Calculate(file)
                        log.AddRange(shown)
                        log.Add("---")
                        log.AddRange(Unanswered)
                    End Sub)
        IO.File.WriteAllText("/tmp/t3log.txt", String.Join(vbLf, log)) : Assert.Equal("", String.Join(vbLf, log))
    End Sub

    <Fact>
    Public Sub Probe6()
        Dim log As New List(Of String)
        Harness.Run(Sub()
                        CloseAll()
                        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
                        Dim file = SampleBook()
                        Answer("DataEntryForm", Sub(f)
                                                    Dim d = CType(f, DataEntryForm)
                                                    Tr("desc " & d.Description.Text & " next " & d.NextButton.Enabled & " prev " & d.PreviousButton.Enabled & " bac " & d.BAC.Text & " ca " & d.CA.Text)
                                                    d.Description.Focus()
                                                    d.Description.Text = "Design phase"
                                                    d.BAC.Focus()
                                                    Tr("cell " & CStr(file.datasheet.Cells(2, 5).Value))
                                                    Tr("isnum " & IsNumeric(d.BAC.Text) & " " & System.Globalization.CultureInfo.CurrentCulture.Name)
                                                    Tr("cdbl " & CDbl(d.BAC.Text))
                                                    d.NextButton.Focus()
                                                    Tr("focus next")
                                                    d.NextButton.PerformClick()
                                                    Tr("desc " & d.Description.Text & " next " & d.NextButton.Enabled & " prev " & d.PreviousButton.Enabled)
                                                    d.BAC.Focus()
                                                    d.BAC.Text = "3500"
                                                    d.Description.Focus()
                                                    Tr("bac cell " & CStr(file.datasheet.Cells(3, 15).Value) & " text " & d.BAC.Text)
                                                    f.Close()
                                                End Sub)
                        Click("Edit Project Data")
                        log.AddRange(Unanswered)
                        Unanswered.Clear()
                        Answer("frmProfiles", Sub(f)
                                                  Dim p = CType(f, frmProfiles)
                                                  Tr("profiles " & p.lstProfiles.Items.Count & " sel " & p.lstProfiles.SelectedIndex & " " & p.txtDescription.Text)
                                                  p.cmdAdd.PerformClick()
                                                  p.txtShortName.Text = "t3wave"
                                                  p.txtDescription.Text = "Wave"
                                                  Dim boxes = {p.txtPercent0, p.txtPercent1, p.txtPercent2, p.txtPercent3, p.txtPercent4, p.txtPercent5, p.txtPercent6, p.txtPercent7, p.txtPercent8, p.txtPercent9}
                                                  For k = 0 To 9
                                                      boxes(k).Focus()
                                                      boxes(k).Text = CStr(10 * (k + 1))
                                                  Next
                                                  p.cmdSave.Focus()
                                                  Tr("total " & p.lblPercent9.Text)
                                                  p.cmdSave.PerformClick()
                                                  Tr("profiles " & p.lstProfiles.Items.Count)
                                                  PressOK(f)
                                              End Sub)
                        Click("Profiles")
                        Dim prof = New Profiles().GetProfile("t3wave")
                        Tr("saved " & prof.Name & " " & prof(0) & " " & prof(9))
                        SaveSetting("EVEngine", "Profiles", "ProfileList", "")
                        log.AddRange(Unanswered)
                        Unanswered.Clear()
                        Answer("AboutBox", Sub(f)
                                               Dim a = CType(f, AboutBox)
                                               Tr("about " & a.AppName.Text & "|" & a.lblLicenseCode.Text & "|" & a.lblCopyright.Text & "|" & a.lblVersion.Text)
                                               PressOK(f)
                                           End Sub)
                        Click("About EVEngine")
                        log.AddRange(Unanswered)
                        Unanswered.Clear()
                        Dim shown As New List(Of String)
                        Answer("frmValidationCode", Sub(f)
                                                        Dim v = CType(f, frmValidationCode)
                                                        v.txtExpiry.Text = "never"
                                                        v.txtCustNumber.Text = "someone"
                                                        v.txtKey.Text = "0123456789abcdef0123456789abcdef"
                                                        AnswerInside(Sub(m)
                                                                         shown.Add(MessageText(m))
                                                                         PressOK(m)
                                                                     End Sub)
                                                        v.cmd_ok.PerformClick()
                                                        Tr("after ok visible " & f.Visible & " result " & f.DialogResult.ToString())
                                                        PressCancel(f)
                                                    End Sub)
                        Click("Enter License Code")
                        log.AddRange(shown)
                        Tr("key " & (Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Obravex\EVE\LiteRegistration") Is Nothing))
                        log.AddRange(Unanswered)
                        Unanswered.Clear()
                        Answer("frmValidationCode", AddressOf PressCancel)
                        Click("Edit CA Details")
                        log.AddRange(Unanswered.Select(Function(u) u.Substring(0, Math.Min(60, u.Length))))
                    End Sub)
        IO.File.WriteAllText("/tmp/t3log.txt", String.Join(vbLf, log)) : Assert.Equal("", String.Join(vbLf, log))
    End Sub

    <Fact>
    Public Sub Probe7()
        Dim log As New List(Of String)
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim books As New List(Of Excel.Workbook)
                        For Each dest In {"", "[New workbook]", file.Workbook.Name}
                            Dim got As Excel.Workbook = Nothing
                            MenuActions.RunIntoDestBook(dest, "", Sub(b)
                                                                      got = b
                                                                      Dim ws As Excel.Worksheet = b.Worksheets.Add()
                                                                      ws.Name = "Report"
                                                                      ws.Cells(1, 1).Value = 42
                                                                      log.Add("in run sp " & hasSharepoint)
                                                                  End Sub)
                            log.Add("dest '" & dest & "' -> " & got.Name & " same " & (got Is file.Workbook) & " books " & ExcelApp.Workbooks.Count & " sheets " & String.Join(",", got.Worksheets.Cast(Of Excel.Worksheet).Select(Function(w) w.Name)))
                        Next
                        Dim port As Integer
                        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
                        probe.Start() : port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port : probe.Stop()
                        Using listener As New Net.HttpListener
                            listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
                            listener.Start()
                            Dim received = Threading.Tasks.Task.Run(Function()
                                                                         Dim ctx = listener.GetContext()
                                                                         Dim ms As New IO.MemoryStream
                                                                         ctx.Request.InputStream.CopyTo(ms)
                                                                         Dim r = ctx.Request.HttpMethod & " " & ctx.Request.Url.AbsolutePath & " " & ms.Length
                                                                         ctx.Response.StatusCode = 201
                                                                         ctx.Response.Close()
                                                                         Return Tuple.Create(r, ms.ToArray())
                                                                     End Function)
                            Dim count = ExcelApp.Workbooks.Count
                            MenuActions.RunIntoDestBook("", "http://127.0.0.1:" & port & "/sites/eve/Reports.xlsx", Sub(b)
                                                                      Dim ws As Excel.Worksheet = b.Worksheets.Add()
                                                                      ws.Name = "Report"
                                                                      ws.Cells(1, 1).Value = 42
                                                                      log.Add("in run sp " & hasSharepoint)
                                                                  End Sub)
                            log.Add("after sp " & hasSharepoint & " books " & count & "->" & ExcelApp.Workbooks.Count & " name " & ExcelApp.Workbooks(ExcelApp.Workbooks.Count).Name)
                            log.Add(received.Result.Item1)
                            Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "t3" & Guid.NewGuid().ToString("N") & ".xlsx")
                            IO.File.WriteAllBytes(path, received.Result.Item2)
                            Dim wb = ExcelApp.Workbooks.Open(path)
                            log.Add("put book " & String.Join(",", wb.Worksheets.Cast(Of Excel.Worksheet).Select(Function(w) w.Name)) & " " & CStr(wb.Worksheets("Report").Cells(1, 1).Value))
                        End Using
                        log.AddRange(Unanswered)
                    End Sub)
        IO.File.WriteAllText("/tmp/t3log.txt", String.Join(vbLf, log)) : Assert.Equal("", String.Join(vbLf, log))
    End Sub

End Class
