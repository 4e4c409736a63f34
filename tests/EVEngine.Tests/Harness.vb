' Test helper: starts the add-in once as the host program does (stubs/Host), runs each test body
' on one STA thread, answers the dialogs a job opens, and builds small EVE data books.
Imports System.ComponentModel.Design
Imports System.Threading
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Tools.Ribbon

' Every test works the add-in's one UI thread, so the test classes run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Harness
    Private ribbon As RibbonManager
    Private ReadOnly work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private ReadOnly answers As New List(Of KeyValuePair(Of String, Action(Of Form)))
    Private WithEvents clicker As System.Windows.Forms.Timer
    ''' <summary>Dialogs that opened with no answer queued for them (they were cancelled).</summary>
    Friend ReadOnly Unanswered As New List(Of String)
    Private handlerFailure As Exception
    ''' <summary>Dialogs already answered; one may still show while it closes.</summary>
    Private ReadOnly handled As New List(Of Form)

    ''' <summary>
    ''' Runs body on the add-in's UI thread and rethrows what it throws.
    ''' </summary>
    Friend Sub Run(ByVal body As Action)
        SyncLock work
            If clicker Is Nothing Then
                Dim ui As New Thread(AddressOf UiLoop) With {.IsBackground = True}
                ui.SetApartmentState(ApartmentState.STA)
                ui.Start()
                SpinWait.SpinUntil(Function() clicker IsNot Nothing)
            End If
            Dim failure As Exception = Nothing
            Using done As New ManualResetEventSlim
                work.Add(Sub()
                             answers.Clear()
                             Unanswered.Clear()
                             handlerFailure = Nothing
                             handled.Clear()
                             Try
                                 body()
                             Catch ex As Exception
                                 failure = ex
                             End Try
                             If failure Is Nothing Then failure = handlerFailure
                             ' The host's message loop would now take what the closed dialogs left
                             ' queued; else the next test's first dialog gets it and closes at once.
                             Application.DoEvents()
                             ' Finalizers free native drawing resources; let them run while this
                             ' thread waits, not while the next test draws.
                             GC.Collect()
                             GC.WaitForPendingFinalizers()
                             done.Set()
                         End Sub)
                done.Wait()
            End Using
            If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
        End SyncLock
    End Sub

    Private Sub UiLoop()
        If Globalization.CultureInfo.CurrentCulture.Name = "" Then Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Dim excelApp As New Excel.Application
        Dim services As New ServiceContainer
        services.AddService(GetType(Excel.Application), excelApp)
        Dim addIn As New ThisAddIn(New Microsoft.Office.Tools.Excel.ApplicationFactory, services)
        ribbon = DirectCast(addIn.RunStartup(), RibbonManager)
        clicker = New System.Windows.Forms.Timer With {.Interval = 50}
        clicker.Start()
        For Each job In work.GetConsumingEnumerable()
            job()
        Next
    End Sub

    ''' <summary>
    ''' Queues the answer for the next modal dialog of that type name (Mono's message box is
    ''' "MessageBoxForm").
    ''' </summary>
    Friend Sub Answer(ByVal formType As String, Optional ByVal handler As Action(Of Form) = Nothing)
        answers.Add(New KeyValuePair(Of String, Action(Of Form))(formType, If(handler, AddressOf PressOK)))
    End Sub

    Friend Sub PressOK(ByVal f As Form)
        If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.DialogResult = DialogResult.OK
    End Sub

    Friend Sub PressCancel(ByVal f As Form)
        If f.CancelButton IsNot Nothing Then f.CancelButton.PerformClick() Else f.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>The text of a message box, for tests that check what the user is told.</summary>
    Friend Function MessageText(ByVal f As Form) As String
        Return CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
    End Function

    Private Sub clicker_Tick() Handles clicker.Tick
        For Each f As Form In Application.OpenForms
            If Not (f.Modal AndAlso f.Visible) OrElse handled.Contains(f) Then Continue For
            handled.Add(f)
            Dim i = answers.FindIndex(Function(a) a.Key = f.GetType().Name)
            If i < 0 Then
                Unanswered.Add(f.GetType().Name & ": " & f.Text)
                f.DialogResult = DialogResult.Cancel
            Else
                Dim handler = answers(i).Value
                answers.RemoveAt(i)
                Try
                    handler(f)
                Catch ex As Exception
                    If handlerFailure Is Nothing Then handlerFailure = ex
                    f.DialogResult = DialogResult.Cancel
                End Try
            End If
            Exit For
        Next
    End Sub

    ''' <summary>Clicks the ribbon button with that label, as the host program does.</summary>
    Friend Sub Click(ByVal label As String)
        For Each r As RibbonBase In ribbon.Ribbons
            For Each t In r.Tabs
                For Each g In t.Groups
                    For Each b In g.Items.OfType(Of RibbonButton)()
                        If b.Label = label Then b.PerformClick() : Return
                    Next
                Next
            Next
        Next
        Throw New ArgumentException("No ribbon button " & label)
    End Sub

    Friend ReadOnly Property ExcelApp As Excel.Application
        Get
            Return EVEglobals.ExcelApp
        End Get
    End Property

    ''' <summary>
    ''' Closes every open workbook, so each test starts with none.
    ''' </summary>
    Friend Sub CloseAll()
        For Each wb As Excel.Workbook In New List(Of Excel.Workbook)(ExcelApp.Workbooks.Cast(Of Excel.Workbook)())
            wb.Close()
        Next
    End Sub

    ''' <summary>
    ''' Writes a CSV file in the importer's column order (Inputcolumns): one line per task given
    ''' as "name|start|finish|percent|BAC|EAC|SP|WBS|CA", plus the status date line.
    ''' </summary>
    Friend Function WriteCsv(ByVal statusDate As Date, ByVal ParamArray tasks() As String) As String
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "eve" & Guid.NewGuid().ToString("N") & ".csv")
        Dim lines As New List(Of String)
        lines.Add("~!~statusdate~!~," & statusDate.Year & "," & statusDate.Month & "," & statusDate.Day)
        Dim uid = 0
        For Each t In tasks
            Dim f = t.Split("|"c)
            uid += 1
            Dim cols(Inputcolumns.LastColumn) As String
            cols(Inputcolumns.ColProject) = "Demo"
            cols(Inputcolumns.ColUID) = uid.ToString()
            cols(Inputcolumns.ColOutlineLevel) = "1"
            cols(Inputcolumns.ColSummary) = "No"
            cols(Inputcolumns.ColDescription) = f(0)
            For c = Inputcolumns.ColStartDate To Inputcolumns.ColLateEndDate Step 2
                cols(c) = f(1)
                cols(c + 1) = f(2)
            Next
            cols(Inputcolumns.colPercentC) = f(3)
            cols(Inputcolumns.ColBAC) = f(4)
            cols(Inputcolumns.ColBAC2) = f(4)
            cols(Inputcolumns.ColEAC) = f(5)
            cols(Inputcolumns.ColSP) = f(6)
            cols(Inputcolumns.colPercentW) = "0"
            cols(Inputcolumns.colPercentQ) = "0"
            cols(Inputcolumns.ColWBS) = f(7)
            cols(Inputcolumns.ColCA) = f(8)
            lines.Add(String.Join(",", cols))
        Next
        IO.File.WriteAllLines(path, lines)
        Return path
    End Function

    ''' <summary>
    ''' A new EVE book (New Empty Project) with two tasks in two CAs imported from a CSV file
    ''' through the CSV importer; status date 15 March 2024.
    ''' </summary>
    Friend Function SampleBook() As evefile
        Dim file As New evefile
        file.createBook()
        Answer("SelectImportType")
        file.openDataFile(WriteCsv(#3/15/2024#, _
            "Design|2024-01-01|2024-02-29|0.75|1000|1100|1200|1|CA1", _
            "Build|2024-02-01|2024-04-30|0.25|3000|3300|3600|2|CA2"))
        Return file
    End Function

    ''' <summary>
    ''' Loads and calculates a book as Calculation.LoadData does, starting behind the licence check.
    ''' </summary>
    Friend Function Calculate(ByVal file As evefile, Optional ByVal options As CalculationOptions = Nothing) As Calculation
        If options Is Nothing Then options = New CalculationOptions
        Dim calc As New Calculation
        options.SupressCalculation = True
        Dim errors = calc.LoadData(file, options, Nothing, False)
        Assert.False(errors.HasErrors, "LoadData: " & String.Join("; ", errors.errors.Select(Function(e) e.ErrorString)))
        errors = calc.CalculateLicensed(options, Nothing, False, 0)
        Assert.False(errors.HasErrors, "Calculate failed")
        Return calc
    End Function
End Module
