Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' The project, historical, WBS, project-controls, edit and EVEngine jobs of the ribbon and the
''' pieces they share: choosing the EVE book, cancelled forms, the destination book of the report
''' forms. Jobs that calculate are followed to the licence check through the button, and past it
''' through the code the job calls, in its order, starting with Harness.Calculate.
''' </summary>
Public Class MenuActionsTests

#Region "Helpers"

    ''' <summary>Queues an answer for the next message box and keeps its text.</summary>
    Private Shared Sub AnswerMessage(ByVal shown As List(Of String), Optional ByVal button As String = "OK")
        ' The message text is read before the button is pressed because the press ends the box.
        ' Each box answered this way adds one entry to the same list, so callers can check both
        ' the order and the count of messages.
        Answer("MessageBoxForm", Sub(f)
                                     shown.Add(MessageText(f))
                                     PressButton(f, button)
                                 End Sub)
    End Sub

    ''' <summary>Clicks the button whose caption, without its mnemonic, is given.</summary>
    Private Shared Sub PressButton(ByVal f As Form, ByVal caption As String)
        ' Removing "&" lets a caption such as "&Yes" match "Yes". Only the form's direct child
        ' buttons are searched. First throws if no button matches, so a wrong caption fails the
        ' test instead of leaving the dialog open.
        f.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = caption).PerformClick()
    End Sub

    ''' <summary>
    ''' Answers the message box that a dialog's own button opens from inside the harness's answer to
    ''' that dialog (the harness's timer does not tick again until that answer returns).
    ''' </summary>
    Private Shared Sub AnswerInside(ByVal handler As Action(Of Form))
        ' A 10 ms timer ticks through the message loop that the modal box runs. This lets the
        ' handler reach a box opened by a click made inside another answer.
        Dim t As New Timer With {.Interval = 10}
        AddHandler t.Tick, Sub()
                               ' The form is matched by its type name and only once it is visible.
                               ' A box that exists but is not yet shown is skipped until a later
                               ' tick.
                               Dim m = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.GetType().Name = "MessageBoxForm" AndAlso x.Visible)
                               ' Nothing is showing yet, so the timer keeps ticking and checks
                               ' again in 10 ms.
                               If m Is Nothing Then Return
                               ' The timer is stopped before the handler runs, so the handler runs
                               ' once even if it pumps messages while it works.
                               t.Stop()
                               handler(m)
                           End Sub
        ' The timer must be started before the click that opens the box, because that click does
        ' not return until the box is closed.
        t.Start()
    End Sub

    ''' <summary>The range last selected on the active sheet (the stand-in keeps it out of sight).</summary>
    Private Shared Function Selected() As Excel.Range
        ' The selection is read by reflection from a non-public instance field named "Selection"
        ' on the active sheet. If the field is absent, GetField returns Nothing and the call
        ' throws.
        Return CType(GetType(Excel.Worksheet).GetField("Selection", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(ExcelApp.ActiveSheet), Excel.Range)
    End Function

    ''' <summary>
    ''' A book with the summary task "Phase one" (WBS 1) over Design (1.1) and Build (1.2), and the
    ''' task Close (2); the summary carries no values of its own.
    ''' </summary>
    Private Shared Function WbsBook() As evefile
        ' The book is built in three steps: create the book, import a CSV, then mark the hierarchy
        ' by hand.
        Dim file As New evefile
        file.createBook()
        ' The import asks which type to use, so the answer is queued before openDataFile shows
        ' that form.
        Answer("SelectImportType")
        ' Each pipe-separated row gives a name, start, finish, fraction complete, three cost
        ' figures, a WBS code and a CA. Phase one has zeros, so its value must come from its
        ' children.
        file.openDataFile(WriteCsv(#3/15/2024#, _
            "Phase one|2024-01-01|2024-04-30|0|0|0|0|1|CA1", _
            "Design|2024-01-01|2024-02-29|0.75|1000|1100|1200|1.1|CA1", _
            "Build|2024-02-01|2024-04-30|0.25|3000|3300|3600|1.2|CA2", _
            "Close|2024-04-01|2024-04-30|0|500|500|500|2|CA2"))
        ' Row 2 holds Phase one, the first data row; column 4 set to "Yes" marks it as a summary.
        file.datasheet.Cells(2, 4).Value = "Yes"
        ' Rows 3 and 4 hold Design and Build; column 3 set to 2 places them one level under the
        ' summary. Close in row 5 keeps the level it was imported with.
        file.datasheet.Cells(3, 3).Value = 2
        file.datasheet.Cells(4, 3).Value = 2
        Return file
    End Function

    ''' <summary>The options WBSHeirachy loads the file with.</summary>
    Private Shared Function WbsOptions() As CalculationOptions
        ' These options are passed to Harness.Calculate in the WBS tests. Those loads raise no
        ' message to answer, while the default load in the flatten test raises the BAC-difference
        ' prompt.
        Dim options As New CalculationOptions
        options.Actuals = False
        options.historical = False
        options.silenceRollups = True
        options.silentErrors = True
        ' A weekly calculation type is set through setCalculation with the enum member as it is
        ' spelled.
        options.calculationtype.setCalculation(periodCalculations.CalculationType.Weekely)
        Return options
    End Function

    ''' <summary>
    ''' The search is depth-first over the task tree through the Child and GetSibling links, using
    ''' an explicit stack instead of recursion. It returns the first task whose name matches exactly
    ''' and throws ArgumentException when none does.
    ''' </summary>
    Private Shared Function FindTask(ByVal calc As Calculation, ByVal name As String) As task
        Dim open As New Stack(Of task)
        open.Push(calc.head)
        While open.Count > 0
            Dim t = open.Pop()
            If t.task_Renamed = name Then Return t
            ' The sibling is pushed after the child, so it is popped first. When names repeat,
            ' this order decides which task is returned.
            If t.Child IsNot Nothing Then open.Push(t.Child)
            If t.GetSibling IsNot Nothing Then open.Push(t.GetSibling)
        End While
        ' A missing name fails the test here, not later with a null task.
        Throw New ArgumentException("No task " & name)
    End Function

#End Region

#Region "Shared rules"

    ''' <summary>
    ''' With no book open, every job that works on an EVE book says so and makes no book.
    ''' </summary>
    <Fact>
    Public Sub JobsWithNoEVEBookOpenTellTheUser()
        Harness.Run(Sub()
                        ' Every test starts with no workbooks open, so earlier tests cannot affect
                        ' the counts of books.
                        CloseAll()
                        ' The thirteen ribbon labels are the jobs that need an open EVE book.
                        For Each label In {"Validate Project Data", "Change Status Date", "Update Historical Data", "Clear Historical Data",
                                           "Create WBS Summary", "Build WBS Structure", "Level WBS Hierarchy", "Create Project Controls Sheet",
                                           "Update from Controls Sheet", "Create Management Reserve Sheet", "Edit Project Data",
                                           "Edit Project Controls Data", "Edit CA Details"}
                            ' A fresh list for each label checks each job's message on its own.
                            Dim shown As New List(Of String)
                            ' The answer is queued before the click because the box opens during
                            ' Click, which does not return until the box is closed.
                            AnswerMessage(shown)
                            Click(label)
                            ' Exactly one message is expected, with this exact text.
                            Assert.Equal({"there are no open files."}, shown)
                            ' Zero books after each job shows the job gave up before creating one.
                            Assert.Equal(0, ExcelApp.Workbooks.Count)
                        Next
                        ' The CA form says so from its Load, and closes itself.
                        Assert.All(Unanswered, Sub(u) Assert.StartsWith("frmCADetails", u))
                    End Sub)
    End Sub

    ''' <summary>
    ''' Cancelling a job's form leaves the book as it was and runs no calculation (no licence
    ''' form); the historical options form hands screen updating back as it found it.
    ''' </summary>
    <Fact>
    Public Sub CancelledFormsDoNothing()
        Harness.Run(Sub()
                        CloseAll()
                        ' SampleBook has the status date that the later assertion expects to be
                        ' unchanged.
                        Dim file = SampleBook()
                        ' The names are kept in sheet order, so the later list comparison also
                        ' catches a reordering.
                        Dim names = file.Workbook.Worksheets.Cast(Of Excel.Worksheet)().Select(Function(w) w.Name).ToList()
                        ' Each entry has the form "dialog type:ribbon label". The part before the
                        ' colon is the form to cancel and the part after it is the button that
                        ' opens it.
                        For Each job In {"ValidateFileOptions:Validate Project Data", "frmStausDate:Change Status Date",
                                         "HisotricalOptions:Update Historical Data", "WBSHeirachyOptions:Create WBS Summary",
                                         "WBSHeirachyOptions:Build WBS Structure"}
                            Answer(job.Split(":"c)(0), AddressOf PressCancel)
                            Click(job.Split(":"c)(1))
                        Next
                        ' An empty Unanswered list means no form was shown beyond the cancelled
                        ' ones, so no job reached a calculation or the licence form.
                        Assert.Empty(Unanswered)
                        Assert.Equal(names, file.Workbook.Worksheets.Cast(Of Excel.Worksheet)().Select(Function(w) w.Name).ToList())
                        ' The status date is unchanged, so cancelling Change Status Date wrote
                        ' nothing.
                        Assert.Equal(#3/15/2024#, Harness.Calculate(file).ActualStatusDate)
                        ' B4 is where the historical job stores its lag; B5 is cleared together
                        ' with it by Clear Historical Data. Both must still be empty after the
                        ' cancel.
                        Assert.Null(file.ControlSheet.Range("B4").Value)
                        Assert.Null(file.ControlSheet.Range("B5").Value)

                        ' Screen updating is switched off first. The check then shows it was
                        ' restored to the state it was found in, rather than forced back on.
                        ExcelApp.ScreenUpdating = False
                        Answer("HisotricalOptions", AddressOf PressCancel)
                        ' checkHistoricalOptions returns False when its form is cancelled.
                        Assert.False(file.checkHistoricalOptions())
                        Assert.False(ExcelApp.ScreenUpdating)
                        ' Screen updating is turned back on for whatever runs next.
                        ExcelApp.ScreenUpdating = True
                    End Sub)
    End Sub

    ''' <summary>
    ''' The reports go into a new book for "" and "[New workbook]" (its empty default sheet
    ''' removed), into the named book otherwise; with a SharePoint URL they go into a new book that
    ''' is sent to the URL by HTTP PUT, with hasSharepoint set only while they run.
    ''' </summary>
    <Fact>
    Public Sub ReportsGoIntoTheChosenBook()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        ' The report writer adds one sheet named Report with 42 in A1. This makes
                        ' the destination book easy to identify and its contents easy to check.
                        Dim writeReport = Sub(b As Excel.Workbook)
                                              Dim ws As Excel.Worksheet = b.Worksheets.Add()
                                              ws.Name = "Report"
                                              ws.Cells(1, 1).Value = 42
                                          End Sub
                        ' Two spellings of "a new book" and the source book's own name are each
                        ' passed as the destination.
                        For Each dest In {"", "[New workbook]", file.Workbook.Name}
                            Dim target As Excel.Workbook = Nothing
                            ' An empty second argument means no SharePoint URL, so the book is
                            ' neither uploaded nor flagged.
                            RunIntoDestBook(dest, "", Sub(b)
                                                          target = b
                                                          Assert.False(hasSharepoint)
                                                          writeReport(b)
                                                      End Sub)
                            ' The target is the source book only when its name was given; the
                            ' other two destinations produce new books.
                            Assert.Equal(dest = file.Workbook.Name, target Is file.Workbook)
                            ' A new book holds only Report, which shows its empty default sheet
                            ' was removed.
                            If dest <> file.Workbook.Name Then Assert.Equal({"Report"}, target.Worksheets.Cast(Of Excel.Worksheet)().Select(Function(w) w.Name))
                        Next
                        ' Three books: the source plus the two new ones. Naming the source book
                        ' added no book.
                        Assert.Equal(3, ExcelApp.Workbooks.Count)
                        ' The run with the source book's name put Report into that book.
                        Assert.True(WorksheetExists("Report", file.Workbook))

                        ' Binding to port 0 lets the system choose a free port. The listener is
                        ' stopped at once so HttpListener can take that port.
                        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
                        probe.Start()
                        ' HttpListener prefixes must end in "/", and the upload path is appended
                        ' to this base.
                        Dim url = "http://127.0.0.1:" & CType(probe.LocalEndpoint, Net.IPEndPoint).Port & "/"
                        probe.Stop()
                        ' Using disposes the listener even when an assertion inside the block
                        ' throws.
                        Using listener As New Net.HttpListener
                            listener.Prefixes.Add(url)
                            listener.Start()
                            ' A background task blocks in GetContext for one request, copies its
                            ' body, answers 201 and returns the method with the path, plus the
                            ' body bytes.
                            Dim received = Threading.Tasks.Task.Run(Function()
                                                                        Dim ctx = listener.GetContext()
                                                                        Dim body As New IO.MemoryStream
                                                                        ctx.Request.InputStream.CopyTo(body)
                                                                        ctx.Response.StatusCode = 201
                                                                        ctx.Response.Close()
                                                                        Return Tuple.Create(ctx.Request.HttpMethod & " " & ctx.Request.Url.AbsolutePath, body.ToArray())
                                                                    End Function)
                            Dim during = False
                            ' An empty destination together with a URL makes a new book, which is
                            ' then uploaded.
                            RunIntoDestBook("", url & "sites/eve/Reports.xlsx", Sub(b)
                                                                                    during = hasSharepoint
                                                                                    writeReport(b)
                                                                                End Sub)
                            ' hasSharepoint was True while the report ran and is False again
                            ' afterwards.
                            Assert.True(during)
                            Assert.False(hasSharepoint)
                            ' The fourth book is the uploaded one, which stays open.
                            Assert.Equal(4, ExcelApp.Workbooks.Count)
                            ' The wait is bounded at 10 seconds, so a missing upload fails the
                            ' test instead of hanging it.
                            Assert.True(received.Wait(10000))
                            Assert.Equal("PUT /sites/eve/Reports.xlsx", received.Result.Item1)
                            ' The received bytes are written to a uniquely named temp file and
                            ' opened in Excel. This proves the body is a readable workbook holding
                            ' the report.
                            Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "eve" & Guid.NewGuid().ToString("N") & ".xlsx")
                            IO.File.WriteAllBytes(path, received.Result.Item2)
                            Dim sent = ExcelApp.Workbooks.Open(path)
                            Assert.Equal(42.0, CDbl(sent.Worksheets("Report").Cells(1, 1).Value))
                        End Using
                    End Sub)
    End Sub

#End Region

#Region "Project"

    ''' <summary>
    ''' A data error found while loading is listed (type, cell, message) before any calculation,
    ''' and choosing it takes the user to its cell; valid data goes on to the licence check, and
    ''' past it the user is told the data is valid.
    ''' </summary>
    <Fact>
    Public Sub ValidateProjectDataListsErrorsOrSaysTheDataIsValid()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        ' Row 3 holds Build; setting column N to 1.5 puts its cost percent
                        ' complete over 100%.
                        file.datasheet.Cells(3, 14).Value = 1.5
                        Dim listed As New List(Of String)
                        Dim cell As Excel.Range = Nothing
                        Answer("ValidateFileOptions")
                        ' Each listed error is recorded as type|cell|message from the item and its
                        ' two sub-items.
                        Answer("ErrorListForm", Sub(f)
                                                    Dim view = CType(f, ErrorListForm)
                                                    For Each item As ListViewItem In view.lstErrors.Items
                                                        listed.Add(item.Text & "|" & item.SubItems(1).Text & "|" & item.SubItems(2).Text)
                                                    Next
                                                    ' Selecting the first item moves Excel's selection
                                                    ' to the error's cell, and Selected reads it back
                                                    ' straight away.
                                                    view.lstErrors.Items(0).Selected = True
                                                    cell = Selected()
                                                    PressOK(f)
                                                End Sub)
                        Click("Validate Project Data")
                        Assert.Equal({"Error|EVE Project Data N3|Percent Complete Cost value is greater than 100"}, listed)
                        Assert.Equal("EVE Project Data", cell.Worksheet.Name)
                        ' Column 14 is N, so the selection lands on N3, the cell that was edited.
                        Assert.Equal({3, 14}, {cell.Row, cell.Column})
                        ' Nothing went unanswered: the error list ended the job before any
                        ' calculation, so no licence form appeared.
                        Assert.Empty(Unanswered)

                        ' 0.25 is a valid fraction, so the load passes and the job goes on to the
                        ' licence form, which is cancelled.
                        file.datasheet.Cells(3, 14).Value = 0.25
                        Answer("ValidateFileOptions")
                        Answer("frmValidationCode", AddressOf PressCancel)
                        Click("Validate Project Data")
                        Assert.DoesNotContain(Unanswered, Function(u) u.StartsWith("ErrorListForm"))

                        ' The job's steps are repeated by hand from here, so the test can run the
                        ' code that lies past the licence check.
                        Dim frm As New ValidateFileOptions
                        Assert.True(frm.SetupForm(False, "Validate Project Data"))
                        Answer("ValidateFileOptions")
                        Assert.Equal(DialogResult.OK, frm.ShowDialog())
                        Dim options = frm.options
                        ' SupressCalculation is set on the options the form produced before they
                        ' reach LoadData and CalculateLicensed.
                        options.SupressCalculation = True
                        Dim calc As New Calculation
                        Dim errors = calc.LoadData(frm.GetFile(), options, Nothing, False)
                        ' Errors from the calculation are added to those from the load, so
                        ' ShowErrors sees both together.
                        errors.AddErrorList(calc.CalculateLicensed(options, Nothing, False, 0))
                        Dim shown As New List(Of String)
                        AnswerMessage(shown)
                        ' With no errors in the combined list, ShowErrors shows only the "valid"
                        ' message.
                        ShowErrors(errors)
                        Assert.Equal({"The project data is valid."}, shown)
                    End Sub)
    End Sub

    ''' <summary>
    ''' The form opens on the book's status date; OK writes the new one, which the next
    ''' calculation uses.
    ''' </summary>
    <Fact>
    Public Sub ChangeStatusDateWritesTheNewDate()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim shownDate As Date
                        Answer("frmStausDate", Sub(f)
                                                   Dim picker = CType(f, frmStausDate).StatusDatePicker
                                                   ' The picker's value is read before it is changed,
                                                   ' to check which date the form opened on.
                                                   shownDate = picker.Value
                                                   picker.Value = #4/30/2024#
                                                   PressOK(f)
                                               End Sub)
                        Click("Change Status Date")
                        Assert.Equal(#3/15/2024#, shownDate)
                        ' The next calculation reports the new date, which shows OK wrote it into
                        ' the book.
                        Assert.Equal(#4/30/2024#, Harness.Calculate(file).ActualStatusDate)
                        Assert.Empty(Unanswered)
                    End Sub)
    End Sub

#End Region

#Region "Historical"

    ''' <summary>
    ''' The job asks for the missing lag and period, stores them and stops at the licence check.
    ''' Past it, each run writes a column of totals for its status date (a later date adds a
    ''' column); Clear Historical Data forgets the options and moves the sheet aside.
    ''' </summary>
    <Fact>
    Public Sub HistoricalDataIsWrittenPerStatusDateAndCleared()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Answer("HisotricalOptions", Sub(f)
                                                        ' Typing 5 into DaysFloat supplies the missing lag;
                                                        ' the period is left as the form offers it.
                                                        CType(f, HisotricalOptions).DaysFloat.Text = "5"
                                                        PressOK(f)
                                                    End Sub)
                        Answer("frmValidationCode", AddressOf PressCancel)
                        Click("Update Historical Data")
                        ' The lag is stored in B4 of the control sheet.
                        Assert.Equal(5.0, CDbl(file.ControlSheet.Range("B4").Value))
                        Assert.NotEqual("", file.GetHistoricalPeriod())
                        ' No sheet exists yet, because the job stopped at the cancelled licence
                        ' form.
                        Assert.False(WorksheetExists("EVE Historical Data", file.Workbook))
                        ' Clearing the list makes the later Empty check cover only the two runs
                        ' below.
                        Unanswered.Clear()

                        Dim calcs As New List(Of Calculation)
                        ' Two status dates one month apart should give two columns.
                        For Each statusDate In {#3/15/2024#, #4/15/2024#}
                            file.SetStatusDate(statusDate)
                            ' The options are already stored, so checkHistoricalOptions returns
                            ' True without showing its form.
                            Assert.True(file.checkHistoricalOptions())
                            Dim options As New CalculationOptions
                            ' The stored period string is loaded into the calculation type, so
                            ' each run uses the period saved by the job.
                            options.calculationtype.writeSettignsString(file.GetHistoricalPeriod())
                            Dim calc = Harness.Calculate(file, options)
                            Dim hist As New historical(calc)
                            ' populateHistoricalData writes this calculation's column into the
                            ' historical sheet.
                            hist.populateHistoricalData(calc)
                            calcs.Add(calc)
                        Next
                        Assert.Empty(Unanswered)
                        Dim ws As Excel.Worksheet = file.Workbook.Worksheets("EVE Historical Data")
                        ' Row 1 holds each run's status date, starting in column D, so the second
                        ' run's date is in column E.
                        Assert.Equal(calcs(0).statusdate, CDate(ws.Cells(1, 4).Value))
                        Assert.Equal(calcs(1).statusdate, CDate(ws.Cells(1, 5).Value))
                        Assert.Equal({"All Projects", "Project Total", "BAC"}, {ws.Cells(2, 1).Value, ws.Cells(2, 2).Value, ws.Cells(2, 3).Value})
                        ' Design and Build in the sample book give totals of 1000 + 3000 = 4000 in
                        ' row 2, 4400 in row 3 and 4800 in row 4.
                        Assert.Equal(1000.0 + 3000.0, CDbl(ws.Cells(2, 4).Value))
                        Assert.Equal(1100.0 + 3300.0, CDbl(ws.Cells(3, 4).Value))
                        Assert.Equal(1200.0 + 3600.0, CDbl(ws.Cells(4, 4).Value))
                        Assert.Equal("%EV Complete (C)", ws.Cells(12, 3).Value)
                        ' EV over BAC: (0.75 × 1000 + 0.25 × 3000) / 4000 = 1500 / 4000 = 0.375.
                        Assert.Equal((0.75 * 1000 + 0.25 * 3000) / 4000, CDbl(ws.Cells(12, 4).Value), 9)

                        Click("Clear Historical Data")
                        Assert.Null(file.ControlSheet.Range("B4").Value)
                        Assert.Null(file.ControlSheet.Range("B5").Value)
                        Assert.False(WorksheetExists("EVE Historical Data", file.Workbook))
                        ' The moved sheet keeps its data: D2 still holds the 4000 total.
                        Assert.Equal(4000.0, CDbl(file.Workbook.Worksheets("Old EVE Historical Data").Cells(2, 4).Value))
                    End Sub)
    End Sub

    ''' <summary>
    ''' A weekly period chosen on the job's form is stored so that it reads back weekly.
    ''' </summary>
    <Fact>
    Public Sub HistoricalDataKeepsAWeeklyPeriod()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Answer("HisotricalOptions", Sub(f)
                                                        ' The settings string is handed to the form's period
                                                        ' as written. The check below reads it back through
                                                        ' a fresh periodCalculations.
                                                        CType(f, HisotricalOptions).reportPeriod.writeSettignsString("1,1,0,0,0")
                                                        PressOK(f)
                                                    End Sub)
                        Answer("frmValidationCode", AddressOf PressCancel)
                        Click("Update Historical Data")
                        Dim period As New periodCalculations
                        period.writeSettignsString(file.GetHistoricalPeriod())
                        Assert.Equal("Weekly", period.printCalculationType())
                    End Sub)
    End Sub

#End Region

#Region "WBS Hierarchy"

    ''' <summary>
    ''' The job stops at the licence check. Past it, the Summary Tasks sheet lists each summary
    ''' task by WBS with its details and GUID, so the summary levels can be rebuilt later.
    ''' </summary>
    <Fact>
    Public Sub CreateWbsSummaryListsTheSummaryTasks()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = WbsBook()
                        ' The options form is accepted as offered; then the licence form is
                        ' cancelled.
                        Answer("WBSHeirachyOptions")
                        Answer("frmValidationCode", AddressOf PressCancel)
                        Click("Create WBS Summary")
                        Assert.False(WorksheetExists("Summary Tasks", file.Workbook))

                        ' The job's path past the licence check is run by hand: set up the form,
                        ' accept it, then build from its file and separator.
                        Dim frm As New WBSHeirachyOptions
                        Assert.True(frm.SetupForm())
                        Answer("WBSHeirachyOptions")
                        frm.ShowDialog()
                        ' The calculation uses WbsOptions, so loading the zero-valued summary
                        ' raises no prompt.
                        Dim wbs As New WBSHeirachy(frm.GetFile(), frm.WBSseperator, Harness.Calculate(file, WbsOptions()))
                        Assert.True(wbs.CreateDetailsSheet())
                        Dim ws As Excel.Worksheet = file.Workbook.Worksheets("Summary Tasks")
                        ' Row 2 lists Phase one: ID, WBS, project, name and CA, in columns A to E.
                        Assert.Equal({"S1", "1", "Demo", "Phase one", "CA1"}, Enumerable.Range(1, 5).Select(Function(c) CStr(ws.Cells(2, c).Value)))
                        ' Column 13 holds the summary's GUID, copied from column 43 of its data
                        ' row, so the row can be matched when the summary is rebuilt.
                        Assert.Equal(file.datasheet.Cells(2, 43).Value, ws.Cells(2, 13).Value)
                        ' Row 3 is empty because Phase one is the only summary.
                        Assert.Null(ws.Cells(3, 2).Value)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Each task that is not a summary is written back as one row at level 1; the summary rows
    ''' go (the load asks about the summary's missing values: the user keeps them apart).
    ''' </summary>
    <Fact>
    Public Sub LevelWbsHierarchyWritesTheTasksFlat()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = WbsBook()
                        Dim shown As New List(Of String)
                        ' The load asks about the summary's values; "No" is the answer that keeps
                        ' them apart.
                        AnswerMessage(shown, "No")
                        Dim calc = Harness.Calculate(file)
                        ' The summary has 0 while its children total 4000, so the difference is 0
                        ' − 4000 = −4000.
                        Assert.StartsWith("There are differences of BAC of -$4,000", shown.Single())
                        Dim flat As New WBSHeirachyFlatten(file, calc)
                        flat.Setup()
                        ' flat is the only period report, with no report in the second list,
                        ' walked from the calculation's head task.
                        ReportDriver.runPeriodReports(New List(Of ReportBase) From {flat}, New List(Of ReportBase), calc.head)
                        ' Finish writes the collected rows into the data sheet.
                        flat.Finish()
                        Dim ws = file.datasheet
                        ' Each expected row is given as row, name and BAC (column 15). Design,
                        ' Build and Close move up one row once the summary is gone.
                        For Each row In {New Object() {2, "Design", 1000.0}, New Object() {3, "Build", 3000.0}, New Object() {4, "Close", 500.0}}
                            Assert.Equal(row(1), ws.Cells(row(0), 5).Value)
                            Assert.Equal(1.0, CDbl(ws.Cells(row(0), 3).Value))
                            Assert.Equal("No", ws.Cells(row(0), 4).Value)
                            Assert.Equal(row(2), CDbl(ws.Cells(row(0), 15).Value))
                        Next
                        ' Row 5 is empty: four data rows became three.
                        Assert.Null(ws.Cells(5, 5).Value)
                        Assert.Empty(Unanswered)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Without a Summary Tasks sheet the user is told to make one. With it, a WBS level that has
    ''' no task of its own gets a summary row, with the details listed for it on the sheet and the
    ''' totals of the tasks below; those tasks move one level down.
    ''' </summary>
    <Fact>
    Public Sub BuildWbsStructureAddsTheSummaryRows()
        Harness.Run(Sub()
                        CloseAll()
                        ' This book has no task with WBS 1, only its children 1.1 and 1.2, plus
                        ' Close under WBS 2.
                        Dim file As New evefile
                        file.createBook()
                        Answer("SelectImportType")
                        file.openDataFile(WriteCsv(#3/15/2024#, _
                            "Design|2024-01-01|2024-02-29|0.75|1000|1100|1200|1.1|CA1", _
                            "Build|2024-02-01|2024-04-30|0.25|3000|3300|3600|1.2|CA2", _
                            "Close|2024-04-01|2024-04-30|0|500|500|500|2|CA2"))
                        Dim shown As New List(Of String)
                        AnswerMessage(shown)
                        Answer("WBSHeirachyOptions")
                        Click("Build WBS Structure")
                        ' The summary sheet is checked before anything else, so the options form
                        ' queued for this click is never shown.
                        Assert.Equal({"You need to create the WBS Summary sheet before creating the heirachy."}, shown)

                        file.CreateWBSSheet()
                        Dim summary = file.wbsSummarySheet
                        summary.Cells(2, 1).Value = "S1"
                        summary.Cells(2, 2).Value = "1"
                        summary.Cells(2, 3).Value = "Demo"
                        summary.Cells(2, 4).Value = "Phase one"
                        ' CA9 is used by no task, which shows that the summary row's CA comes from
                        ' the sheet and not from its children.
                        summary.Cells(2, 5).Value = "CA9"
                        Dim calc = Harness.Calculate(file, WbsOptions())
                        ' Earned value is taken at the real status period, by cost, cumulatively,
                        ' for the two children of WBS 1.
                        Dim earned = FindTask(calc, "Design").EVval(calc.realStatusPeriod, valueType.typeCost, True) + FindTask(calc, "Build").EVval(calc.realStatusPeriod, valueType.typeCost, True)
                        Assert.True(New WBSHeirachy(file, ".", calc).CreateDataSheet())
                        Dim ws = file.datasheet
                        ' The new row 2 carries the project, ID, level 1, the "Yes" summary flag
                        ' and the name.
                        Assert.Equal({"Demo", "S1", "1", "Yes", "Phase one"}, Enumerable.Range(1, 5).Select(Function(c) CStr(ws.Cells(2, c).Value)))
                        ' BAC sums only the children under WBS 1: 1000 + 3000. Close under WBS 2
                        ' is not included.
                        Assert.Equal(1000.0 + 3000.0, CDbl(ws.Cells(2, 15).Value))
                        Assert.Equal(1100.0 + 3300.0, CDbl(ws.Cells(2, 17).Value))
                        ' Percent complete is the children's earned value over the summary's BAC
                        ' of 4000.
                        Assert.Equal(earned / 4000, CDbl(ws.Cells(2, 14).Value), 9)
                        ' The start comes from Design and the finish from Build: the earliest
                        ' start and latest finish of the children.
                        Assert.Equal(#1/1/2024#, CDate(ws.Cells(2, 6).Value))
                        Assert.Equal(#4/30/2024#, CDate(ws.Cells(2, 7).Value))
                        ' The CA is stored with a leading apostrophe, which stripApostrophy
                        ' removes before the comparison.
                        Assert.Equal("CA9", stripApostrophy(CStr(ws.Cells(2, 34).Value)))
                        Assert.Equal({"Design", "Build", "Close"}, {ws.Cells(3, 5).Value, ws.Cells(4, 5).Value, ws.Cells(5, 5).Value})
                        ' Design and Build move down to level 2 under the new row; Close stays at
                        ' level 1.
                        Assert.Equal({2.0, 2.0, 1.0}, {CDbl(ws.Cells(3, 3).Value), CDbl(ws.Cells(4, 3).Value), CDbl(ws.Cells(5, 3).Value)})
                        ' A fresh calculation gives 4500, the three tasks once each. The summary's
                        ' copied totals are not added again.
                        Assert.Equal(4000.0 + 500.0, Harness.Calculate(file).BAC(calc.statusPeriod, valueType.typeCost))
                        Assert.Empty(Unanswered)
                    End Sub)
    End Sub

#End Region

#Region "Project Controls"

    ''' <summary>
    ''' The job asks about the schedule of rates and stops at the licence check. Past it, the sheet
    ''' in the source book has a row per task with its GUID, budgets and the actuals and
    ''' estimate to complete at the status date; asked whether to replace it, No keeps it.
    ''' </summary>
    <Fact>
    Public Sub CreateProjectControlsSheetListsEachTask()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim shown As New List(Of String)
                        ' "No" answers the schedule-of-rates question, the first message the job
                        ' shows.
                        AnswerMessage(shown, "No")
                        Answer("frmValidationCode", AddressOf PressCancel)
                        Click("Create Project Controls Sheet")
                        Assert.Equal("Include the schedule of rates in the Project Controls sheet?", shown(0))
                        Assert.False(WorksheetExists("Project Controls", file.Workbook))

                        ' Called directly, CreateControlsSheet runs the step that lies past the
                        ' licence check.
                        CreateControlsSheet(Harness.Calculate(file), False)
                        Dim ws As Excel.Worksheet = file.Workbook.Worksheets("Project Controls")
                        ' Each tuple holds the row, task name, fraction complete and three cost
                        ' figures; the third figure is expected in the SP column.
                        For Each t In {New Object() {2, "Design", 0.75, 1000.0, 1100.0, 1200.0}, New Object() {3, "Build", 0.25, 3000.0, 3300.0, 3600.0}}
                            Dim row = CInt(t(0)), pc = CDbl(t(2)), bac = CDbl(t(3)), eac = CDbl(t(4))
                            Assert.Equal(t(1), ws.Cells(row, Control1Cols.task).Value)
                            Assert.Equal(file.datasheet.Cells(row, 43).Value, ws.Cells(row, Control1Cols.guid).Value)
                            Assert.Equal(bac, CDbl(ws.Cells(row, Control1Cols.BAC).Value))
                            ' For Design: AC = 0.75 × 1100 = 825, ETC = 1100 − 825 = 275, EV =
                            ' 0.75 × 1000 = 750.
                            Assert.Equal(pc * eac, CDbl(ws.Cells(row, Control1Cols.AC).Value), 6)
                            Assert.Equal(eac - pc * eac, CDbl(ws.Cells(row, Control1Cols.ETC).Value), 6)
                            Assert.Equal(eac, CDbl(ws.Cells(row, Control1Cols.EACnew).Value), 6)
                            Assert.Equal(pc * bac, CDbl(ws.Cells(row, Control1Cols.EV).Value), 6)
                            Assert.Equal(CDbl(t(5)), CDbl(ws.Cells(row, Control1Cols.SP).Value))
                        Next
                        ' Row 4 is empty: the sheet has only the two tasks.
                        Assert.Null(ws.Cells(4, Control1Cols.task).Value)

                        ' F is edited on Build's row so that a replaced sheet would lose the edit.
                        ws.Cells(3, Control1Cols.F).Value = 1.2
                        shown.Clear()
                        AnswerMessage(shown, "No")
                        CreateControlsSheet(Harness.Calculate(file), False)
                        Assert.Equal("A project Controls sheet already exists. Do you want to delete it?", shown.Single())
                        ' The edit survives, so "No" kept the existing sheet.
                        Assert.Equal(1.2, CDbl(file.Workbook.Worksheets("Project Controls").Cells(3, Control1Cols.F).Value))
                    End Sub)
    End Sub

    ''' <summary>
    ''' The new estimate (AC + f × ETC) and percent complete (AC / new estimate) of each task go
    ''' back into the data sheet, and the controls sheet is archived.
    ''' </summary>
    <Fact>
    Public Sub UpdateFromControlsSheetWritesTheNewEstimates()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        CreateControlsSheet(Harness.Calculate(file), False)
                        Dim ws As Excel.Worksheet = file.Workbook.Worksheets("Project Controls")
                        ' A sheet without the newer heading is refused as out of date.
                        ws.Cells(1, Control1Cols.User2).Value = Nothing
                        Dim shown As New List(Of String)
                        AnswerMessage(shown)
                        Click("Update from Controls Sheet")
                        Assert.Equal("This Project Controls Sheet was created by a previous version of EVE. Please delete the sheet and re-create it.", shown.Single())
                        ' Restoring the heading lets the same sheet pass the version check.
                        ws.Cells(1, Control1Cols.User2).Value = "Userdefined 2"
                        ws.Cells(3, Control1Cols.F).Value = 1.2
                        ' For Build: AC = 0.25 × 3300 = 825 and ETC = 3300 − 825 = 2475.
                        Dim ac = 0.25 * 3300, etc = 3300 - 0.25 * 3300
                        Click("Update from Controls Sheet")
                        ' New estimate = 825 + 1.2 × 2475 = 3795. Percent complete = 825 / 3795 ≈
                        ' 0.2174.
                        Assert.Equal(ac + 1.2 * etc, CDbl(file.datasheet.Cells(3, 17).Value), 6)
                        Assert.Equal(ac / (ac + 1.2 * etc), CDbl(file.datasheet.Cells(3, 14).Value), 9)
                        ' Design's F was not edited, so it comes back as loaded: 825 + 275 = 1100
                        ' and 825 / 1100 = 0.75.
                        Assert.Equal(1100.0, CDbl(file.datasheet.Cells(2, 17).Value), 6)
                        Assert.Equal(0.75, CDbl(file.datasheet.Cells(2, 14).Value), 9)
                        ' After the update the sheet exists only under its archived name.
                        Assert.False(WorksheetExists("Project Controls", file.Workbook))
                        Assert.True(WorksheetExists("Archived Project Controls", file.Workbook))
                        Assert.Empty(Unanswered)
                    End Sub)
    End Sub

    ''' <summary>
    ''' The sheet gets its four headings; made again, No keeps the existing one and Yes replaces
    ''' it with an empty one.
    ''' </summary>
    <Fact>
    Public Sub CreateManagementReserveSheetAsksBeforeReplacing()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Click("Create Management Reserve Sheet")
                        Dim ws As Excel.Worksheet = file.Workbook.Worksheets("Management Reserve")
                        ' The four headings fill A1 to D1.
                        Assert.Equal({"Date", "Amount", "Project", "CA"}, Enumerable.Range(1, 4).Select(Function(c) CStr(ws.Cells(1, c).Value)))
                        ' A value in B2 shows whether a later run kept or replaced the sheet.
                        ws.Cells(2, 2).Value = 500
                        Dim shown As New List(Of String)
                        AnswerMessage(shown, "No")
                        Click("Create Management Reserve Sheet")
                        Assert.Equal(500.0, CDbl(file.Workbook.Worksheets("Management Reserve").Cells(2, 2).Value))
                        AnswerMessage(shown, "Yes")
                        Click("Create Management Reserve Sheet")
                        Assert.Null(file.Workbook.Worksheets("Management Reserve").Cells(2, 2).Value)
                        ' Both runs asked the same question before acting.
                        Assert.Equal(2, shown.Count)
                        Assert.All(shown, Sub(m) Assert.Equal("A Management Reserve sheet already exists. Do you want to delete the sheet?", m))
                        Assert.Empty(Unanswered)
                    End Sub)
    End Sub

#End Region

#Region "Edit"

    ''' <summary>
    ''' The form shows the first task; an edited box is written to its cell when the user leaves
    ''' it, and Next moves to the following task.
    ''' </summary>
    <Fact>
    Public Sub EditProjectDataWritesTheEditedCells()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim first As String = Nothing, second As String = Nothing
                        Answer("DataEntryForm", Sub(f)
                                                    Dim d = CType(f, DataEntryForm)
                                                    first = d.Description.Text
                                                    ' Focus is moved into the box before typing and out
                                                    ' of it afterwards, because the form writes a box to
                                                    ' its cell when the box is left.
                                                    d.Description.Focus()
                                                    d.Description.Text = "Design phase"
                                                    ' Focusing Next makes Description lose focus, which
                                                    ' writes the edited description before the form
                                                    ' moves on.
                                                    d.NextButton.Focus()
                                                    d.NextButton.PerformClick()
                                                    second = d.Description.Text
                                                    d.BAC.Focus()
                                                    d.BAC.Text = "3500"
                                                    ' Moving focus back to Description makes BAC lose
                                                    ' focus, so 3500 is written before the form closes.
                                                    d.Description.Focus()
                                                    f.Close()
                                                End Sub)
                        Click("Edit Project Data")
                        Assert.Equal({"Design", "Build"}, {first, second})
                        Assert.Equal("Design phase", file.datasheet.Cells(2, 5).Value)
                        ' 3500 lands on Build's row (row 3, column 15) while Design's BAC stays at
                        ' 1000. The edit went to the task shown at the time.
                        Assert.Equal(3500.0, CDbl(file.datasheet.Cells(3, 15).Value))
                        Assert.Equal(1000.0, CDbl(file.datasheet.Cells(2, 15).Value))
                        Assert.Empty(Unanswered)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Without a controls sheet the user is told to make one; with it, the form steps through its
    ''' tasks showing each one's figures.
    ''' </summary>
    <Fact>
    Public Sub EditProjectControlsDataStepsThroughTheControlsSheet()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim shown As New List(Of String)
                        AnswerMessage(shown)
                        Click("Edit Project Controls Data")
                        ' The missing controls sheet is reported before the form opens.
                        Assert.Equal({"This workbook does not contain a Project Controls Sheet. Pleaase create one first."}, shown)

                        CreateControlsSheet(Harness.Calculate(file), False)
                        Dim seen As New List(Of String)
                        Answer("ControlsEntryForm", Sub(f)
                                                        Dim c = CType(f, ControlsEntryForm)
                                                        ' Each record holds the task, its BAC as the form
                                                        ' shows it, and whether Previous and Next are
                                                        ' enabled.
                                                        seen.Add(c.Task.Text & " " & c.BAC.Text & " " & c.previousButton.Enabled & " " & c.nextButton.Enabled)
                                                        c.nextButton.PerformClick()
                                                        seen.Add(c.Task.Text & " " & c.BAC.Text & " " & c.previousButton.Enabled & " " & c.nextButton.Enabled)
                                                        f.Close()
                                                    End Sub)
                        Click("Edit Project Controls Data")
                        ' The first task has Previous disabled; the last has Next disabled.
                        ' FormatCost gives the text expected in the BAC box.
                        Assert.Equal({"Design " & FormatCost(1000) & " False True", "Build " & FormatCost(3000) & " True False"}, seen)
                        Assert.Empty(Unanswered)
                    End Sub)
    End Sub

    ''' <summary>The form loads the book's calculation, so with no key it meets the licence check.</summary>
    <Fact>
    Public Sub EditCADetailsStopsAtTheLicenceCheck()
        Harness.Run(Sub()
                        CloseAll()
                        Dim file = SampleBook()
                        Dim asked = False
                        Answer("frmValidationCode", Sub(f)
                                                        asked = True
                                                        PressCancel(f)
                                                    End Sub)
                        Click("Edit CA Details")
                        Assert.True(asked)
                        ' Only the sample book is open, so cancelling the licence form created no
                        ' book.
                        Assert.Equal(1, ExcelApp.Workbooks.Count)
                    End Sub)
    End Sub

#End Region

#Region "EVEngine"

    ''' <summary>
    ''' A profile added and saved on the form is stored with its ten values and listed with the
    ''' built-in ones.
    ''' </summary>
    <Fact>
    Public Sub ProfilesSavesANewProfile()
        Harness.Run(Sub()
                        CloseAll()
                        ' The current profile list is kept so the Finally block can put the
                        ' registry back as it was.
                        Dim list = GetSetting("EVEngine", "Profiles", "ProfileList", "")
                        Try
                            Dim listed = 0
                            Answer("frmProfiles", Sub(f)
                                                      Dim p = CType(f, frmProfiles)
                                                      ' Add starts a new profile before its fields are
                                                      ' filled.
                                                      p.cmdAdd.PerformClick()
                                                      p.txtShortName.Text = "testwave"
                                                      p.txtDescription.Text = "Test Wave"
                                                      Dim boxes = {p.txtPercent0, p.txtPercent1, p.txtPercent2, p.txtPercent3, p.txtPercent4, p.txtPercent5, p.txtPercent6, p.txtPercent7, p.txtPercent8, p.txtPercent9}
                                                      For k = 0 To 9
                                                          ' Each box is focused before its text is set, as the
                                                          ' form expects edits to arrive through focused
                                                          ' boxes.
                                                          boxes(k).Focus()
                                                          ' Boxes 0 to 9 get 10, 20, …, 100.
                                                          boxes(k).Text = CStr(10 * (k + 1))
                                                      Next
                                                      ' Focusing Save first makes the last box lose focus
                                                      ' before the click saves.
                                                      p.cmdSave.Focus()
                                                      p.cmdSave.PerformClick()
                                                      listed = p.lstProfiles.Items.Count
                                                      PressOK(f)
                                                  End Sub)
                            Click("Profiles")
                            Dim saved = New Profiles().GetProfile("testwave")
                            Assert.Equal("Test Wave", saved.Name)
                            Assert.Equal(Enumerable.Range(1, 10).Select(Function(k) 10 * k), Enumerable.Range(0, 10).Select(Function(k) saved(k)))
                            ' Nine built-in profiles plus every name in the stored list, where "!"
                            ' separates names and empty parts are dropped. With an empty stored
                            ' list, "!testwave" gives one name, so 10 are expected.
                            Assert.Equal(9 + Split(list & "!testwave", "!").Count(Function(n) n <> ""), listed)
                            Assert.Empty(Unanswered)
                        Finally
                            ' An empty list means none existed before, so the setting is deleted
                            ' instead of being saved as empty.
                            If list = "" Then DeleteSetting("EVEngine", "Profiles", "ProfileList") Else SaveSetting("EVEngine", "Profiles", "ProfileList", list)
                            ' The profile's name and its ten values are stored under keys prefixed
                            ' "testwave_", and each is removed.
                            For Each key In {"name", "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"}
                                DeleteSetting("EVEngine", "Profiles", "testwave_" & key)
                            Next
                        End Try
                    End Sub)
    End Sub

    ''' <summary>With no key the box says the copy is not licensed.</summary>
    <Fact>
    Public Sub AboutShowsTheLicenceState()
        Harness.Run(Sub()
                        CloseAll()
                        Dim texts As String() = Nothing
                        Answer("AboutBox", Sub(f)
                                               Dim a = CType(f, AboutBox)
                                               ' The four labels are read inside the answer, while
                                               ' the box is still open.
                                               texts = {a.AppName.Text, a.lblLicenseCode.Text, a.lblExpiry.Text, a.lblCustomerID.Text}
                                               PressOK(f)
                                           End Sub)
                        Click("About EVEngine")
                        Assert.EndsWith(" Standard", texts(0))
                        Assert.Equal({"Not licensed, or invalid license.", "", ""}, texts.Skip(1))
                        Assert.Empty(Unanswered)
                    End Sub)
    End Sub

    ''' <summary>
    ''' A wrong code is refused with a message, the form stays open for another try and nothing is
    ''' stored.
    ''' </summary>
    <Fact>
    Public Sub EnterLicenseCodeRefusesAWrongCode()
        Harness.Run(Sub()
                        CloseAll()
                        Dim shown As New List(Of String)
                        Dim stillOpen = False
                        Answer("frmValidationCode", Sub(f)
                                                        Dim v = CType(f, frmValidationCode)
                                                        ' These values do not form a valid registration, so
                                                        ' OK must refuse them.
                                                        v.txtExpiry.Text = "never"
                                                        v.txtCustNumber.Text = "Test Customer"
                                                        v.txtKey.Text = "0123456789abcdef0123456789abcdef"
                                                        ' The message box is opened by cmd_ok from inside
                                                        ' this answer, so it has to be answered by
                                                        ' AnswerInside, armed before the click.
                                                        AnswerInside(Sub(m)
                                                                         shown.Add(MessageText(m))
                                                                         PressOK(m)
                                                                     End Sub)
                                                        v.cmd_ok.PerformClick()
                                                        ' The form is still visible with no DialogResult,
                                                        ' which means the refused OK did not close it.
                                                        stillOpen = f.Visible AndAlso f.DialogResult = DialogResult.None
                                                        ' Cancel closes the form so the click on the ribbon
                                                        ' button can return.
                                                        PressCancel(f)
                                                    End Sub)
                        Click("Enter License Code")
                        Assert.Equal({"The registration keys you have supplied are invalid. Please type them in exactly as they were sent to you. Case is important."}, shown)
                        Assert.True(stillOpen)
                        ' The registration key under the current user is absent, so the refused
                        ' code was not stored.
                        Assert.Null(Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Obravex\EVE\LiteRegistration"))
                    End Sub)
    End Sub

#End Region

End Class
