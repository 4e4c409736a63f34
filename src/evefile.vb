' Wraps one Excel workbook that holds project earned-value data. It keeps typed references to the
' workbook's sheets, builds those sheets with fixed headings and formats, and fills the main data
' sheet from files, schedule servers or other worksheets. A new workbook goes through initBook,
' which adds the hidden Control4 sheet and the data sheet before anything else. An existing
' workbook goes through SetupBook, which upgrades its layout one step at a time from the version
' number in Control4 cell B1 and then re-reads each sheet reference by name. Control4 cells B2,
' B4, B5 and B6 hold the status date, near-critical lag and report period settings that the import
' and historical methods share.
Imports Microsoft.Office.Interop
Imports ScheduleIntegration
Imports System.Security.Cryptography
Imports System.Uri
Imports System.Net
Imports System.IO

''' <summary>
''' One instance wraps one workbook at a time; initBook and SetupBook replace EVEBook and rebuild
''' the sheet fields for whichever book they are given.
''' </summary>
Friend Class evefile


#Region "Properties"

    ''' <summary>
    ''' Cached sheet references, each Nothing until a Create method makes its sheet or SetupBook
    ''' finds it by name. The read-only properties below return these fields unchanged, so callers
    ''' must test for Nothing. EVEBook, EVEControl and EVEData are set only by initBook or
    ''' SetupBook, and many other members depend on them.
    ''' </summary>
    Dim EVEBook As Excel.Workbook
    Dim EVEControl As Excel.Worksheet
    Dim EVEData As Excel.Worksheet
    Dim EVEActualDataSheet As Excel.Worksheet
    Dim EVEHistoricalData As Excel.Worksheet
    Dim EVECASheet As Excel.Worksheet
    Dim EVEOBSSheet As Excel.Worksheet
    Dim EVEResourceSheet As Excel.Worksheet
    Dim EVEStageSheet As Excel.Worksheet
    Dim EVEAreaSheet As Excel.Worksheet
    Dim EVEUser1Sheet As Excel.Worksheet
    Dim EVEUser2Sheet As Excel.Worksheet
    Dim EVEProjectSheet As Excel.Worksheet
    Dim EVEMilestoneSheet As Excel.Worksheet
    Dim EVEWBSSheet As Excel.Worksheet
    Dim EVECertificateAuditSheet As Excel.Worksheet
    Dim EVEManagementReserveSheet As Excel.Worksheet
    Dim EVEEscalationSheet As Excel.Worksheet

    ''' <summary>
    ''' Access the actual data sheet the evefile
    ''' </summary>
    ''' <value>The 'EVE Raw Actuals Data' worksheet for the EVE File</value>
    ''' <returns>The 'EVE Raw Actuals Data' worksheet for the EVE File</returns>
    ''' <remarks>This property will be nothing if the 'EVE Raw Actuals Data' worksheet does not exist</remarks>
    Public ReadOnly Property ActualDataSheet As Excel.Worksheet
        Get
            Return EVEActualDataSheet
        End Get
    End Property

    ''' <summary>
    ''' Returns the field without looking the sheet up. createManagementReserveSheet does not store
    ''' an existing sheet it hands back when the user declines to replace it, so this value comes
    ''' from SetupBook or from a sheet that method built.
    ''' </summary>
    Public ReadOnly Property ManagementReserveDataSheet As Excel.Worksheet
        Get
            Return EVEManagementReserveSheet
        End Get
    End Property

    ''' <summary>
    ''' Access the Work Breakdown Structure Data sheet for the evefile
    ''' </summary>
    ''' <value>The 'Summary Tasks' worksheet for the EVE File</value>
    ''' <returns>the 'Summary Tasks' worksheet for the EVE File</returns>
    ''' <remarks>This property will be nothing if the 'Summary Tasks' worksheet does not exist</remarks>
    Public ReadOnly Property wbsSummarySheet As Excel.Worksheet
        Get
            Return EVEWBSSheet
        End Get
    End Property

    ''' <summary>
    ''' Access the CA data sheet for the evefile
    ''' </summary>
    ''' <value>The 'CA Data' worksheet for the EVE File</value>
    ''' <returns>The 'CA Data' worksheet for the EVE File</returns>
    ''' <remarks>This property will be nothing if the 'CA Data' worksheet does not exist</remarks>
    Public ReadOnly Property CADataSheet As Excel.Worksheet
        Get
            Return EVECASheet
        End Get
    End Property

    ''' <summary>
    ''' Access the OBS Data sheet for the evefile
    ''' </summary>
    ''' <value>The "OBS Data' worksheet for the EVE File</value>
    ''' <returns>The 'OBS Data' worksheet for the EVE File</returns>
    ''' <remarks>This property will be nothing if the 'OBS Data' worksheet does not exist</remarks>
    Public ReadOnly Property OBSDataSheet As Excel.Worksheet
        Get
            Return EVEOBSSheet
        End Get
    End Property

    ''' <summary>
    ''' Like the other sheet properties, this returns only the cached field; CreateStageSheet and
    ''' SetupBook are the only members that set it to a live sheet.
    ''' </summary>
    Public ReadOnly Property StageDataSheet As Excel.Worksheet
        Get
            Return EVEStageSheet
        End Get
    End Property

    Public ReadOnly Property AreaDataSheet As Excel.Worksheet
        Get
            Return EVEAreaSheet
        End Get
    End Property

    Public ReadOnly Property User1DataSheet As Excel.Worksheet
        Get
            Return EVEUser1Sheet
        End Get
    End Property

    Public ReadOnly Property ProjectDataSheet As Excel.Worksheet
        Get
            Return EVEProjectSheet
        End Get
    End Property

    Public ReadOnly Property MilestoneDataSheet As Excel.Worksheet
        Get
            Return EVEMilestoneSheet
        End Get
    End Property

    Public ReadOnly Property User2DataSheet As Excel.Worksheet
        Get
            Return EVEUser2Sheet
        End Get
    End Property

    ''' <summary>
    ''' Set by CreateEscalationSheets only when it adds the sheet, or by SetupBook; when
    ''' CreateEscalationSheets finds an existing sheet it returns without touching this field.
    ''' </summary>
    Public ReadOnly Property Escalation As Excel.Worksheet
        Get
            Return EVEEscalationSheet
        End Get
    End Property

    ''' <summary>
    ''' Access the Resource Data sheet for the evefile
    ''' </summary>
    ''' <value>The 'Resource Data' worksheet for the EVE File</value>
    ''' <returns>The 'Resource Data' worksheet for the EVE File</returns>
    ''' <remarks>This property will be nothing if the 'Resource Data' worksheet does not exist</remarks>
    Public ReadOnly Property ResourceDataSheet As Excel.Worksheet
        Get
            Return EVEResourceSheet
        End Get
    End Property

    ''' <summary>
    ''' Access the historical data sheet for the evefile
    ''' </summary>
    ''' <value>The 'EVE Historical Data' worksheet for the EVE File</value>
    ''' <returns>The 'EVE Historical Data' worksheet for the EVE File</returns>
    ''' <remarks>This property will be nothing if the 'EVE Historical Data' worksheet does not exist</remarks>
    Public ReadOnly Property HistoricalDataSheet As Excel.Worksheet
        Get
            Return EVEHistoricalData
        End Get
    End Property

    ''' <summary>
    ''' Access the datasheet of the evefile
    ''' </summary>
    ''' <value>The 'EVE Project Data' worksheet for the EVE File</value>
    ''' <returns>The 'EVE Project Data' worksheet for the EVE File</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property datasheet As Excel.Worksheet
        Get
            ' Besides holding the task rows, this sheet is the Before anchor that every Create
            ' method passes to Worksheets.Add, so it must exist before any of them runs.
            Return EVEData
        End Get
    End Property

    ''' <summary>
    ''' Access the control sheet of the evefile
    ''' </summary>
    ''' <value>The 'Control4' worksheet for the EVE File</value>
    ''' <returns>The 'Control4' worksheet for the EVE File</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ControlSheet As Excel.Worksheet
        Get
            Return EVEControl
        End Get
    End Property

    ''' <summary>
    ''' Access the EVE Excel workbook
    ''' </summary>
    ''' <value>The Excel workbook associated with the evefile</value>
    ''' <returns>The Excel workbook associated with the efile</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Workbook As Excel.Workbook
        Get
            Return EVEBook
        End Get
    End Property

    ''' <summary>
    ''' Each read runs createCertificateAuditSheet, so reading this property adds a 'Payment Ledger'
    ''' sheet when none exists, where the other sheet properties would return Nothing.
    ''' </summary>
    Public ReadOnly Property CertificateAudit As Excel.Worksheet
        Get
            Return createCertificateAuditSheet()
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Test if a line has data in it
    ''' </summary>
    ''' <param name="row">The row to test</param>
    ''' <value>Does the row have data in the Project, Unique ID or Level columns</value>
    ''' <returns>True if the row has data</returns>
    ''' <remarks></remarks>
    Default Public ReadOnly Property HaveProjectdataInRow(ByVal row As Integer) As Boolean
        Get

            'Test to see if there is project data in the row
            If (datasheet.Cells(row, 3).Value Is Nothing OrElse Trim(datasheet.Cells(row, 3).Value.ToString) = "") And _
               (datasheet.Cells(row, 1).Value Is Nothing OrElse Trim(datasheet.Cells(row, 1).Value.ToString) = "") And _
               (datasheet.Cells(row, 2).Value Is Nothing OrElse Trim(datasheet.Cells(row, 2).Value.ToString) = "") Then
                ' Reached only when columns 1, 2 and 3 are all Nothing or blank after trimming, so
                ' a cell holding only spaces counts as empty. Each part guards its ToString call
                ' with OrElse, so And evaluating all three parts never dereferences a Nothing
                ' value. Example: spaces in column 1 and nothing in columns 2 and 3 give False.
                Return False
            End If
            Return True
        End Get
    End Property

    ''' <summary>
    ''' True when the first data row of the data sheet holds project data.
    ''' </summary>
    Public ReadOnly Property hasData() As Boolean
        Get
            ' Tests only the row GetFirstDataLine returns, row 2 under the headings, so a sheet
            ' whose first task row sits lower reads as having no data.
            Return HaveProjectdataInRow(GetFirstDataLine())
        End Get
    End Property

#Region "Section 0: Class Management"

    ''' <summary>
    ''' Drops the stored historical settings and moves the current historical sheet aside by
    ''' renaming it, so its data stays in the workbook. B4 and B5 are the lag limit and
    ''' end-of-period cells labelled by setupControlHeadings. Clearing them makes
    ''' HaveNearCriticalLag return False and GetHistoricalPeriod return an empty string, so the next
    ''' checkHistoricalOptions call shows its form. The new sheet name comes from getBestName, and
    ''' clearing the field makes HistoricalDataSheet return Nothing until CreateHistoricalSheet
    ''' runs.
    ''' </summary>
    Public Sub clearHistoricaldata()

        EVEControl.Range("B4").Clear()
        EVEControl.Range("B5").Clear()

        If WorksheetExists("EVE Historical Data", EVEBook) = True Then
            CType(EVEBook.Worksheets("EVE Historical Data"), Excel.Worksheet).Name = getBestName(EVEBook, "Old EVE Historical Data")
            EVEHistoricalData = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Writes the row labels in column A of Control4 and the headings of columns 27 and 28. The
    ''' labels are text only; the settings they describe live in column B of the same rows. initBook
    ''' calls this, and so does SetupBook when a workbook has no version number yet.
    ''' </summary>
    Protected Sub setupControlHeadings()
        EVEControl.Range("A1").Value = "Data file version"
        EVEControl.Range("A2").Value = "Status Date"
        EVEControl.Range("A4").Value = "Lag limit for Semi Critical Tasks"
        EVEControl.Range("A5").Value = "End Of Period Historical"
        EVEControl.Range("A6").Value = "Last Used End Of Period"
        EVEControl.Cells(1, 28).Value = "CA Checked"
        EVEControl.Cells(1, 27).Value = "CA Position"
    End Sub

    ''' <summary>
    ''' Turns newbook into an empty EVE file. The control and data sheets are added first, every
    ''' other sheet already in the book is deleted, and then the actuals sheet, the detailed sheets
    ''' and the data sheet headings are built. Sheets the book had before are lost.
    ''' </summary>
    Public Sub initBook(ByRef newbook As Excel.Workbook)

        EVEBook = newbook
        'Do NOT use Insert(template) otherwise will be including a text file
        EVEControl = EVEBook.Worksheets.Add
        ' SetupBook and getEVEBooks recognise an EVE file by this sheet name together with 'EVE
        ' Project Data'.
        EVEControl.Name = "Control4"
        ' Marks the new file with the newest layout version. SetupBook's last upgrade step leaves
        ' B1 at 36, so a book made here skips every upgrade step when it is reopened.
        EVEControl.Range("B1").Value = 36
        setupControlHeadings()
        ' A very hidden sheet does not appear in Excel's Unhide dialog, so the control values can
        ' be reached only through code.
        EVEControl.Visible = Excel.XlSheetVisibility.xlSheetVeryHidden
        EVEData = EVEBook.Worksheets.Add
        EVEData.Name = "EVE Project Data"

        Dim EVESheet As Excel.Worksheet

        ' Alerts are off because Excel asks for confirmation before deleting a sheet that holds
        ' data; restoreDisplayAlerts runs once the loop is done.
        setDisplayAlerts(False)
        For Each EVESheet In EVEBook.Worksheets
            ' Compares by name, so only the two sheets just added survive, whatever the workbook
            ' started with.
            If EVESheet.Name <> EVEControl.Name And EVESheet.Name <> EVEData.Name Then
                CType(EVEBook.Worksheets(EVESheet.Name), Excel.Worksheet).Delete()
            End If
        Next EVESheet

        restoreDisplayAlerts()

        ' Both fields are cleared because any sheets they pointed to were just deleted;
        ' CreateActualsSheet sets the actuals field again straight away.
        EVEActualDataSheet = Nothing
        EVEHistoricalData = Nothing

        ' These calls add sheets in front of the data sheet, which is why EVEData is created
        ' before them. PrepareDataSheet comes last and writes the data sheet headings.
        CreateActualsSheet()
        CreateDetailedSheets()
        PrepareDataSheet()
    End Sub

    ''' <summary>
    ''' Creates the escalation sheet.
    ''' </summary>
    Public Sub CreateEscalationSheets()


        ' Unlike most Create methods, this keeps an existing sheet and returns early.
        If WorksheetExists("Escalation Indicies", EVEBook) = True Then
            Return
        End If
        ' Worksheets.Add takes the data sheet as its Before argument, so the new sheet lands to
        ' its left; every Create method in this class uses the same anchor.
        EVEEscalationSheet = EVEBook.Worksheets.Add(datasheet)
        EVEEscalationSheet.Name = "Escalation Indicies"
        EVEEscalationSheet.Cells(1, 1).Value = "Date"
        ' Column 1 holds dates and column 2 index values. Each is formatted as a whole column, so
        ' rows typed in later pick up the format.
        formatdaterange(EVEEscalationSheet.Columns(1))
        EVEEscalationSheet.Cells(1, 2).Value = "Value"
        formatIndexRange(EVEEscalationSheet.Columns(2))
        EVEEscalationSheet.Cells(1, 3).Value = "Index"
        EVEEscalationSheet.Cells(1, 3).WrapText = True
        EVEEscalationSheet.Cells(1, 3).ColumnWidth = 9.5
        EVEEscalationSheet.Cells(1, 4).Value = "Notes"
        splitWindow(EVEEscalationSheet, 1, 0)
        addPageHeaders(EVEEscalationSheet.PageSetup, "", True, EVEEscalationSheet)
        EVEEscalationSheet.Columns.AutoFit()
    End Sub

    ''' <summary>
    ''' Passes this file and default CalculationOptions to OBSCollection.init and shows a message
    ''' when the returned ErrorList has errors. initBook carries on to PrepareDataSheet either way.
    ''' </summary>
    Private Sub CreateDetailedSheets()
        Dim errorlist As New ErrorList
        errorlist = OBSCollection.init(Me, New CalculationOptions)

        If errorlist.HasErrors Then
            ' preForm and postForm wrap the message box here, as they do around the dialogs in
            ' checkHistoricalOptions and CopyNewEVEData.
            preForm()
            MsgBox("Error while creating Additional Sheets. Please contact Alradex")
            postForm()
        End If

    End Sub

    Public Sub createBook()
        ' Workbooks.Add returns the new book, and it goes straight into initBook, so no lookup by
        ' name is needed.
        initBook(EVEglobals.ExcelApp.Workbooks.Add())
    End Sub

    Public Sub eraseData()
        ' Deletes rows 2 to 65536 and keeps the heading row. Deleted rows take their formats with
        ' them, so the column formats are applied again afterwards.
        EVEData.Range(EVEData.Rows(2), EVEData.Rows(65536)).Delete()
        formatDataSheetColumns()
    End Sub

    ''' <summary>
    ''' Find the first empty line in the data sheet.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetFirstEmptyDataLine() As Integer
        'find first free row
        Dim li As Integer
        ' Starts at row 1, the heading row, so on a sheet with headings the result is at least 2.
        li = 1
        ' Unlike HaveProjectdataInRow, cells are tested only for Nothing, so a cell holding spaces
        ' counts as filled. Example: data in rows 2 to 9 and row 10 empty in columns 1 to 3
        ' returns 10.
        Do While Not EVEData.Cells(li, 3).Value Is Nothing Or Not EVEData.Cells(li, 1).Value Is Nothing Or Not EVEData.Cells(li, 2).Value Is Nothing
            li += 1
        Loop
        Return li
    End Function

    ''' <summary>
    ''' Find the first row to contain data.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetFirstDataLine() As Integer
        ' Row 1 holds the headings written by PrepareDataSheet, so data rows start at 2;
        ' HaveProjectdataInRow and hasData rely on this value.
        Return 2
    End Function

    ''' <summary>
    ''' Opens a project file with the plugin importer registered for its extension and loads it
    ''' through an EVEImporterDriver bound to this file. Returns False after a message when the name
    ''' is not a valid absolute URI or the download fails, and returns False when the importer's
    ''' OpenFile fails. filename is ByRef: for a remote file it is replaced with the temporary
    ''' download path, and the caller sees that change.
    ''' </summary>
    Public Function openDataFile(ByRef filename As String) As Boolean

        Dim filepath As System.Uri
        Dim RemoteFile As Boolean = False
        Dim myPluginImporter As IEveFileBasedImporter
        Dim myImporterDriver As EVEImporterDriver
        Dim myPluginDriver As PluginDriver
        Dim result As Boolean

        Try
            ' A single-string System.Uri needs an absolute path or URL. A relative path throws
            ' UriFormatException, which leads to the 'not valid' message; a local drive path
            ' parses with the file scheme.
            filepath = New Uri(filename)
        Catch ex As UriFormatException
            MsgBox("The URL supplied is not valid")
            Return False
        End Try

        ' Only http, https and ftp count as remote; any other scheme, file included, is handed
        ' straight to the importer.
        If filepath.Scheme = Uri.UriSchemeHttp Or filepath.Scheme = Uri.UriSchemeHttps Or filepath.Scheme = Uri.UriSchemeFtp Then
            RemoteFile = True
        End If

        If RemoteFile Then
            Dim mywebclient As WebClient
            Dim pm As ProgressMeter

            ' The meter gets a maximum of 5 and is set to 1 before the download starts. It is
            ' completed and closed on both the success path and the failure path below.
            pm = ProgressManager.GetSharedInstance.CreateProgressMeter("Downloading Project data")
            pm.SetMax(5)
            pm.SetCurrentProgress(1)
            mywebclient = New WebClient
            ' Sends the current Windows user's credentials with the request, so servers that use
            ' integrated authentication can serve the file.
            mywebclient.UseDefaultCredentials = True

            ' Keeps only the last part of the original name, so a remote name ending in plan.xml
            ' becomes plan.xml in the temp folder. The extension has to survive because the
            ' importer is chosen from it below. DownloadFile overwrites a temp file that already
            ' has that name.
            filename = Path.Combine(Path.GetTempPath, Path.GetFileName(filename))
            Try
                mywebclient.DownloadFile(filepath, filename)
            Catch ex As WebException
                ' Only WebException is caught. Each status maps to one message, and every branch
                ' ends by closing the meter and returning False.
                Select Case ex.Status
                    Case WebExceptionStatus.NameResolutionFailure
                        MsgBox("Could not find the server. Please check the web address and try again.")

                    Case WebExceptionStatus.ConnectFailure
                        MsgBox("Could not connect to the server. Please try agian later")

                    Case WebExceptionStatus.ConnectionClosed
                        MsgBox("The server closed the connection. Please try again later")

                    Case WebExceptionStatus.ProtocolError
                        ' ProtocolError carries the server's response. When that is an HTTP
                        ' response, 404 gets its own message; any other code is shown with its
                        ' description and number, so a reply with status 500 ends in
                        ' '(code:500).'.
                        If Not TypeOf ex.Response Is HttpWebResponse Then
                            MsgBox("The server has returned the following error message:" & vbNewLine & ex.Message)
                        ElseIf CType(ex.Response, HttpWebResponse).StatusCode = HttpStatusCode.NotFound Then
                            MsgBox("The address supplied does not point at a valid file. Please double check the address and try again")
                        Else
                            MsgBox("The web server has returned the following error message:" & vbNewLine & _
                                   CType(ex.Response, HttpWebResponse).StatusDescription & " (code:" & CInt(CType(ex.Response, HttpWebResponse).StatusCode) & ").")
                        End If

                    Case WebExceptionStatus.ReceiveFailure, WebExceptionStatus.PipelineFailure, WebExceptionStatus.RequestCanceled
                        MsgBox("An unknown error has occured.")
                    Case Else
                        MsgBox("An unknown error has occured.")
                End Select
                pm.Completed()
                pm.Close()
                Return False
            End Try

            pm.Completed()
            pm.Close()

        End If

        ' The driver receives the imported rows from the plugin. It is finished only after a
        ' successful read; on the failed-open path Finish is not called.
        myImporterDriver = New EVEImporterDriver(Me)

        myPluginDriver = PluginDriver.getSharePluginDriver
        ' The lookup key is the extension with its leading dot, as Path.GetExtension returns it,
        ' e.g. '.xml'.
        myPluginImporter = myPluginDriver.getImporterForExtension(Path.GetExtension(filename))
        ' OpenFile must succeed before ReadData runs, and CloseFile is called on both paths so the
        ' plugin can release the file.
        result = myPluginImporter.OpenFile(filename, myImporterDriver, New EVEImporterUtils)
        If Not result Then
            myPluginImporter.CloseFile()
            Return False
        End If

        myPluginImporter.ReadData()
        myPluginImporter.CloseFile()

        If RemoteFile Then
            ' Only the downloaded temp copy is deleted; a local file that was passed in is left in
            ' place.
            File.Delete(filename)
        End If
        ' Finish runs after the importer has closed the file and any temp copy is gone.
        myImporterDriver.Finish()
        Return True
    End Function

    ''' <summary>
    ''' Uses the same URI check, download and error messages as openDataFile, but takes its importer
    ''' from the estimate list and does not call Finish on the driver. Instead, the data sheet gets
    ''' page headers and autofitted columns once reading is done. filename is rewritten to the temp
    ''' path for remote files here too.
    ''' </summary>
    Public Function openEstimateDataFile(ByRef filename As String) As Boolean

        Dim filepath As System.Uri
        Dim RemoteFile As Boolean = False
        Dim myPluginImporter As IEveFileBasedImporter
        Dim myImporterDriver As EVEImporterDriver
        Dim myPluginDriver As PluginDriver

        Try
            filepath = New Uri(filename)
        Catch ex As UriFormatException
            MsgBox("The URL supplied is not valid")
            Return False
        End Try

        If filepath.Scheme = Uri.UriSchemeHttp Or filepath.Scheme = Uri.UriSchemeHttps Or filepath.Scheme = Uri.UriSchemeFtp Then
            RemoteFile = True
        End If

        If RemoteFile Then
            Dim mywebclient As WebClient
            Dim pm As ProgressMeter

            pm = ProgressManager.GetSharedInstance.CreateProgressMeter("Downloading Project data")
            pm.SetMax(5)
            pm.SetCurrentProgress(1)
            mywebclient = New WebClient
            mywebclient.UseDefaultCredentials = True

            filename = Path.Combine(Path.GetTempPath, Path.GetFileName(filename))
            Try
                mywebclient.DownloadFile(filepath, filename)
            Catch ex As WebException
                Select Case ex.Status
                    Case WebExceptionStatus.NameResolutionFailure
                        MsgBox("Could not find the server. Please check the web address and try again.")

                    Case WebExceptionStatus.ConnectFailure
                        MsgBox("Could not connect to the server. Please try agian later")

                    Case WebExceptionStatus.ConnectionClosed
                        MsgBox("The server closed the connection. Please try again later")

                    Case WebExceptionStatus.ProtocolError
                        If Not TypeOf ex.Response Is HttpWebResponse Then
                            MsgBox("The server has returned the following error message:" & vbNewLine & ex.Message)
                        ElseIf CType(ex.Response, HttpWebResponse).StatusCode = HttpStatusCode.NotFound Then
                            MsgBox("The address supplied does not point at a valid file. Please double check the address and try again")
                        Else
                            MsgBox("The web server has returned the following error message:" & vbNewLine & _
                                   CType(ex.Response, HttpWebResponse).StatusDescription & " (code:" & CInt(CType(ex.Response, HttpWebResponse).StatusCode) & ").")
                        End If

                    Case WebExceptionStatus.ReceiveFailure, WebExceptionStatus.PipelineFailure, WebExceptionStatus.RequestCanceled
                        MsgBox("An unknown error has occured.")
                    Case Else
                        MsgBox("An unknown error has occured.")
                End Select
                pm.Completed()
                pm.Close()
                Return False
            End Try

            pm.Completed()
            pm.Close()

        End If

        myImporterDriver = New EVEImporterDriver(Me)

        myPluginDriver = PluginDriver.getSharePluginDriver
        ' The estimate importers form a separate registry, so an extension can map to a different
        ' plugin here than in openDataFile.
        myPluginImporter = myPluginDriver.getEstimateImporterForExtension(Path.GetExtension(filename))
        If Not myPluginImporter.OpenFile(filename, myImporterDriver, New EVEImporterUtils) Then
            myPluginImporter.CloseFile()
            Return False
        End If
        myPluginImporter.ReadData()
        myPluginImporter.CloseFile()

        If RemoteFile Then
            File.Delete(filename)
        End If

        ' Runs after reading, so AutoFit sizes the columns to the imported values.
        addPageHeaders(EVEData.PageSetup, "", True, EVEData)
        EVEData.Columns.AutoFit()
        Return True
    End Function
    ''' <summary>
    '''  Open the datafile from a schedule server
    ''' </summary>
    ''' <remarks></remarks>
    Public Function openServerConnection(ByVal plugin As IEveServerBasedImporter) As Boolean
        ' Returns False without reading when the connection or the project open fails;
        ' CloseConnection is called whenever the connection was made.
        Dim myImporterDriver As EVEImporterDriver

        ' Each connection gets a new driver bound to this file, as the file-based imports do.
        myImporterDriver = New EVEImporterDriver(Me)

        If Not plugin.ConnectToServer(myImporterDriver, New EVEImporterUtils()) Then
            Return False
        End If

        ' openProject runs only after a successful connect. A failure there still closes the
        ' connection before returning.
        If Not plugin.openProject Then
            plugin.CloseConnection()
            Return False
        End If

        plugin.ReadData()
        plugin.CloseConnection()

        addPageHeaders(EVEData.PageSetup, "", True, EVEData)
        EVEData.Columns.AutoFit()
        Return True
    End Function

    ''' <summary>
    ''' Applies one format per column across the 43 data sheet columns, using the column layout that
    ''' PrepareDataSheet labels. Column numbers with no Case (25, 31 and 41) keep whatever format
    ''' they already have. Date, percent, cost, work and quantity columns get a number-format helper
    ''' and also formatCells.
    ''' </summary>
    Private Sub formatDataSheetColumns()
        Dim myrange As Excel.Range


        For li = 1 To 43
            myrange = EVEData.Columns(li)
            Select Case li
                Case 1 'Project
                    formatCells(myrange, 32)
                Case 2 'Unique ID
                    formatCells(myrange, 64)
                Case 3 'Level
                    formatCells(myrange, 64)
                Case 4 'Summary
                    formatCells(myrange, 16)

                ' Columns 14, 21 and 26 are the three percent-complete fields for cost, work and
                ' quantity, matching the %CompC, %CompW and %CompQ headings.
                Case 14, 21, 26 'Percent complete
                    formatPercentRange(myrange)
                    formatCells(myrange, 64)

                Case 5 'Name
                    formatCells(myrange, 32)
                Case 6, 7, 8, 9, 10, 11, 12, 13 'dates
                    formatdaterange(myrange)
                    formatCells(myrange, 64)
                Case 15, 16, 17, 18 'costs
                    formatcostrange(myrange)
                    formatCells(myrange, 64)
                Case 19, 20 'cost variances
                    formatCells(myrange, 64)
                    formatcostrange(myrange)

                Case 22, 23, 24 'work
                    FormatWorkRange(myrange)
                    formatCells(myrange, 64)

                Case 27, 28, 29 'Qty
                    FormatQtyRange(myrange)
                    formatCells(myrange, 64)
                Case 30 'Qty variance
                    formatCells(myrange, 64)
                    FormatQtyRange(myrange)
                Case 32 'Var. type
                    formatCells(myrange, 32)
                    formatcostrange(myrange)
                Case 33 'WBS
                    formatCells(myrange, 32)
                Case 34 'CA
                    formatCells(myrange, 32)
                Case 35 'OBS
                    formatCells(myrange, 32)
                Case 36 'Resource
                    formatCells(myrange, 32)
                Case 38 ' Facility 
                    formatCells(myrange, 32)
                Case 37 'Stage/Phase
                    formatCells(myrange, 32)
                Case 39 'USER1
                    formatCells(myrange, 32)
                Case 40 'USER2
                    formatCells(myrange, 32)
                Case 42 'Profile
                    formatCells(myrange, 16)

                Case 43 'GUID
                    formatCells(myrange, 32)

            End Select

        Next
    End Sub

    ''' <summary>
    ''' Prepares the data sheet.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub PrepareDataSheet()
        ' Formats are applied before the headings are written, and the formatCells call below then
        ' restyles the whole heading row.
        formatDataSheetColumns()

        'add headings
        EVEData.Cells(1, 1).Value = "Project"
        ' These column numbers are the layout other members rely on. HaveProjectdataInRow and
        ' GetFirstEmptyDataLine read columns 1 to 3, CopyNewEVEData tests column 6 for dates and
        ' rewrites column 33 as WBS, and SetupBook's upgrade steps end on these same positions.
        EVEData.Cells(1, 2).Value = "Unique ID"
        EVEData.Cells(1, 3).Value = "Level"
        EVEData.Cells(1, 4).Value = "Summary"
        EVEData.Cells(1, 14).Value = "%CompC"
        EVEData.Cells(1, 21).Value = "%CompW"
        EVEData.Cells(1, 26).Value = "%CompQ"
        EVEData.Cells(1, 5).Value = "Name"
        EVEData.Cells(1, 6).Value = "Early Start"
        EVEData.Cells(1, 7).Value = "Early Finish"
        EVEData.Cells(1, 8).Value = "Baseline Start"
        EVEData.Cells(1, 9).Value = "Baseline Finish"
        EVEData.Cells(1, 10).Value = "Baseline2 Start"
        EVEData.Cells(1, 11).Value = "Baseline2 Finish"
        EVEData.Cells(1, 12).Value = "Late Start"
        EVEData.Cells(1, 13).Value = "Late Finish"
        EVEData.Cells(1, 15).Value = "BAC"
        EVEData.Cells(1, 16).Value = "BAC2"
        EVEData.Cells(1, 17).Value = "EAC"
        EVEData.Cells(1, 18).Value = "SP"
        EVEData.Cells(1, 19).Value = "Cost Var."
        EVEData.Cells(1, 20).Value = "SP Var."
        EVEData.Cells(1, 22).Value = "BACW"
        EVEData.Cells(1, 23).Value = "BACW2"
        EVEData.Cells(1, 24).Value = "EACW"
        EVEData.Cells(1, 25).Value = "Work Var."
        EVEData.Cells(1, 27).Value = "BACQ"
        EVEData.Cells(1, 28).Value = "BACQ2"
        EVEData.Cells(1, 29).Value = "EACQ"
        EVEData.Cells(1, 30).Value = "Qty Var."
        EVEData.Cells(1, 31).Value = "Unit"
        EVEData.Cells(1, 32).Value = "Var. Type"
        EVEData.Cells(1, 33).Value = "WBS"
        EVEData.Cells(1, 34).Value = "CA"
        EVEData.Cells(1, 35).Value = "OBS"
        EVEData.Cells(1, 36).Value = "Resource"
        EVEData.Cells(1, 38).Value = "Area/Facility"
        EVEData.Cells(1, 37).Value = "Stage/Phase"
        EVEData.Cells(1, 39).Value = "User Defined 1"
        EVEData.Cells(1, 40).Value = "User Defined 2"
        EVEData.Cells(1, 41).Value = "Milestone"
        EVEData.Cells(1, 42).Value = "Profile"
        EVEData.Cells(1, 43).Value = "GUID"

        'format and freeze first line
        Dim mrange As Excel.Range
        ' Row 1 from column 1 to column 43 covers every heading written above.
        mrange = EVEglobals.ExcelApp.Range(EVEData.Cells(1, 1), EVEData.Cells(1, 43))
        formatCells(mrange, 17)
        ' The heading row and the first five columns, Project to Name, are passed to splitWindow
        ' as the fixed area.
        splitWindow(EVEData, 1, 5)
        EVEData.Columns.AutoFit()

    End Sub

#End Region

#Region "Section 3:Chage Data Formats"

    ''' <summary>
    ''' Returns the dialog filter text built by the shared plugin driver, so the list follows
    ''' whichever importers are registered. getEstimateFiletypes does the same for the estimate
    ''' importers used by openEstimateDataFile.
    ''' </summary>
    Public Function getFiletypes() As String
        Dim myPluginDriver As PluginDriver

        myPluginDriver = PluginDriver.getSharePluginDriver

        Return myPluginDriver.getFileListingBoxText()
    End Function

    Public Function getEstimateFiletypes() As String
        Dim myPluginDriver As PluginDriver

        myPluginDriver = PluginDriver.getSharePluginDriver

        Return myPluginDriver.getEstimateFileListingBoxText()
    End Function

#End Region

#Region "Section 5: Access Actuals Data"


    ''' <summary>
    ''' Rebuilds the raw actuals sheet from nothing. An existing sheet with this name is deleted
    ''' with alerts suppressed, so any actuals it held are lost. Columns 1 to 8 get fixed formats
    ''' and row 1 gets headings for columns 1 to 14. importActuals relies on this layout and writes
    ''' columns 15 onward itself.
    ''' </summary>
    Public Sub CreateActualsSheet()
        Dim disp As Boolean
        If WorksheetExists("EVE Raw Actuals Data", EVEBook) = True Then
            disp = False
            setDisplayAlerts(disp)
            CType(EVEBook.Worksheets("EVE Raw Actuals Data"), Excel.Worksheet).Delete()
            restoreDisplayAlerts()
        End If
        ' The new sheet goes into EVEActualDataSheet straight away; importActuals writes through
        ' that field as soon as this method returns.
        EVEActualDataSheet = EVEBook.Worksheets.Add(datasheet)
        EVEActualDataSheet.Name = "EVE Raw Actuals Data"
        formatCells(EVEActualDataSheet.Columns(1), 32)
        formatCells(EVEActualDataSheet.Columns(2), 16)
        formatdaterange(EVEActualDataSheet.Columns(2))
        formatCells(EVEActualDataSheet.Columns(3), 64)
        formatcostrange(EVEActualDataSheet.Columns(3))
        formatCells(EVEActualDataSheet.Columns(4), 64)
        FormatWorkRange(EVEActualDataSheet.Columns(4))
        formatCells(EVEActualDataSheet.Columns(5), 64)
        FormatQtyRange(EVEActualDataSheet.Columns(5))
        formatCells(EVEActualDataSheet.Columns(6), 32)
        formatCells(EVEActualDataSheet.Columns(7), 32)
        formatCells(EVEActualDataSheet.Columns(8), 32)
        formatCells(EVEActualDataSheet.Rows(1), 17)
        EVEActualDataSheet.Cells(1, 1).Value = "Project"
        EVEActualDataSheet.Cells(1, 2).Value = "Finish Date"
        EVEActualDataSheet.Cells(1, 3).Value = "AC"
        EVEActualDataSheet.Cells(1, 4).Value = "AW"
        EVEActualDataSheet.Cells(1, 5).Value = "AQ"
        EVEActualDataSheet.Cells(1, 6).Value = "WBS"
        EVEActualDataSheet.Cells(1, 7).Value = "CA"
        EVEActualDataSheet.Cells(1, 8).Value = "OBS"
        EVEActualDataSheet.Cells(1, 9).Value = "Resource"
        EVEActualDataSheet.Cells(1, 10).Value = "Stage/Phase"
        EVEActualDataSheet.Cells(1, 11).Value = "Area/Facility"
        EVEActualDataSheet.Cells(1, 12).Value = "User Defined 1"
        EVEActualDataSheet.Cells(1, 13).Value = "User Defined 2"
        EVEActualDataSheet.Cells(1, 14).Value = "Milestone"
        EVEActualDataSheet.Cells(1, 8).Value = "OBS"

        splitWindow(EVEActualDataSheet, 1, 0)
        addPageHeaders(EVEActualDataSheet.PageSetup, "", True, EVEActualDataSheet)
        EVEActualDataSheet.Columns.AutoFit()

    End Sub

#End Region

#Region "Section 5: Access WBS Summary Data"
    ''' <summary>
    ''' Recreates the Summary Tasks sheet with 13 headings, UID first and WBS second; an existing
    ''' sheet with this name is deleted along with its contents. SetupBook's version 32 step inserts
    ''' Milestone at column 11 in older sheets, so they match this layout.
    ''' </summary>
    Public Sub CreateWBSSheet()
        Dim disp As Boolean
        If WorksheetExists("Summary Tasks", EVEBook) = True Then
            disp = False
            setDisplayAlerts(disp)
            CType(EVEBook.Worksheets("Summary Tasks"), Excel.Worksheet).Delete()
            restoreDisplayAlerts()
        End If

        EVEWBSSheet = EVEBook.Worksheets.Add(datasheet)
        EVEWBSSheet.Name = "Summary Tasks"
        EVEWBSSheet.Cells(1, 2).Value = "WBS"
        EVEWBSSheet.Cells(1, 1).Value = "UID"
        EVEWBSSheet.Cells(1, 3).Value = "Project"
        EVEWBSSheet.Cells(1, 4).Value = "Description"
        EVEWBSSheet.Cells(1, 5).Value = "CA"
        EVEWBSSheet.Cells(1, 6).Value = "OBS"
        EVEWBSSheet.Cells(1, 7).Value = "Stage/Phase"
        EVEWBSSheet.Cells(1, 8).Value = "Area/Facility"
        EVEWBSSheet.Cells(1, 9).Value = "User Defined 1"
        EVEWBSSheet.Cells(1, 10).Value = "User Defined 2"
        EVEWBSSheet.Cells(1, 11).Value = "Milestone"
        EVEWBSSheet.Cells(1, 12).Value = "Profile"
        EVEWBSSheet.Cells(1, 13).Value = "GUID"

        'freeze first line
        splitWindow(EVEWBSSheet, 1, 0)

        addPageHeaders(EVEWBSSheet.PageSetup, "", True, EVEWBSSheet)
        EVEWBSSheet.Columns.AutoFit()
    End Sub
#End Region

#Region "Section 6: Acess Historical Data"
    ''' <summary>
    ''' Replaces the historical sheet with an empty one that carries only the headings from
    ''' prepareHistoricalSheet. Unlike clearHistoricaldata, which renames the old sheet, this
    ''' deletes it and its data.
    ''' </summary>
    Public Function CreateHistoricalSheet() As Excel.Worksheet
        If WorksheetExists("EVE Historical Data", EVEBook) = True Then
            CType(EVEBook.Worksheets("EVE Historical Data"), Excel.Worksheet).Delete()
        End If
        EVEHistoricalData = EVEBook.Worksheets.Add(datasheet)
        EVEHistoricalData.Name = "EVE Historical Data"
        prepareHistoricalSheet(EVEHistoricalData)


        Return EVEHistoricalData
    End Function

#End Region

#Region "Section 7: Access CA data"
    ''' <summary>
    ''' Builds the CA sheet with 30 heading columns. Columns 1 to 3 identify the account, 4 to 11
    ''' hold contract terms and dates, 12 to 20 hold the base date, weightings A to G and their
    ''' total, 21 to 23 hold industry averages, and 24 to 30 hold supplier contact details and
    ''' notes. SetupBook's upgrade steps bring older CA sheets toward this layout.
    ''' </summary>
    Public Function CreateCASheet() As Excel.Worksheet

        If WorksheetExists("CA Data", EVEBook) = True Then
            CType(EVEBook.Worksheets("CA Data"), Excel.Worksheet).Delete()
        End If

        EVECASheet = EVEBook.Worksheets.Add(datasheet)
        EVECASheet.Name = "CA Data"
        With EVECASheet
            .Cells(1, 1).Value = "CA"
            .Cells(1, 2).Value = "Description"
            .Cells(1, 3).Value = "Group"
            .Cells(1, 4).Value = "Contract Purchase Order Type"
            ' Fixed widths combined with WrapText let long headings break over several lines
            ' inside a narrow column.
            .Cells(1, 4).ColumnWidth = 10.71
            .Cells(1, 4).WrapText = True
            .Cells(1, 6).Value = "Committed (Date)"
            formatdaterange(EVECASheet.Columns(6))
            .Cells(1, 6).ColumnWidth = 12
            .Cells(1, 6).WrapText = True
            .Cells(1, 5).Value = "Commitment Lead (ED)"
            .Cells(1, 5).WrapText = True
            .Cells(1, 7).Value = "Awarded (Date)"
            formatdaterange(EVECASheet.Columns(7))
            .Cells(1, 7).WrapText = True
            .Cells(1, 8).Value = "Quantity Units"
            .Cells(1, 8).WrapText = True
            .Cells(1, 9).Value = "BAC Terms (ED)"
            .Cells(1, 10).Value = "EAC Terms (ED)"
            .Cells(1, 11).Value = "Revenue/ SP Terms (ED)"
            .Cells(1, 11).ColumnWidth = 9.5
            .Cells(1, 11).WrapText = True
            .Cells(1, 12).Value = "Base Date"
            .Cells(1, 12).WrapText = True
            formatdaterange(EVECASheet.Columns(12))
            .Cells(1, 13).Value = "Weighting A"
            .Cells(1, 13).WrapText = True
            formatPercentRange(EVECASheet.Columns(13))
            .Cells(1, 13).ColumnWidth = 10
            .Cells(1, 14).Value = "Weighting B"
            .Cells(1, 14).WrapText = True
            formatPercentRange(EVECASheet.Columns(14))
            .Cells(1, 14).ColumnWidth = 10
            .Cells(1, 15).Value = "Weighting C"
            .Cells(1, 15).WrapText = True
            formatPercentRange(EVECASheet.Columns(15))
            .Cells(1, 15).ColumnWidth = 10
            .Cells(1, 16).Value = "Weighting D"
            .Cells(1, 16).WrapText = True
            formatPercentRange(EVECASheet.Columns(16))
            .Cells(1, 16).ColumnWidth = 10
            .Cells(1, 17).Value = "Weighting E"
            .Cells(1, 17).WrapText = True
            formatPercentRange(EVECASheet.Columns(17))
            .Cells(1, 17).ColumnWidth = 10
            .Cells(1, 18).Value = "Weighting F"
            .Cells(1, 18).WrapText = True
            formatPercentRange(EVECASheet.Columns(18))
            .Cells(1, 18).ColumnWidth = 10
            .Cells(1, 19).Value = "Weighting G"
            .Cells(1, 19).WrapText = True
            formatPercentRange(EVECASheet.Columns(19))
            .Cells(1, 19).ColumnWidth = 10
            .Cells(1, 20).Value = "Weighting Total"
            .Cells(1, 20).WrapText = True
            formatPercentRange(EVECASheet.Columns(20))
            .Cells(1, 20).ColumnWidth = 10
            .Cells(1, 21).Value = "Industry Avg COST/ WORK"
            .Cells(1, 21).WrapText = True
            .Cells(1, 22).Value = "Industry Avg COST/ QUANTITY"
            .Cells(1, 22).ColumnWidth = 9.5
            .Cells(1, 22).WrapText = True
            .Cells(1, 23).Value = "Industry Avg QUANTITY/ WORK"
            .Cells(1, 23).ColumnWidth = 9.5
            .Cells(1, 23).WrapText = True
            .Cells(1, 24).Value = "Contractor/Vendor"
            .Cells(1, 25).Value = "Contact Name"
            .Cells(1, 26).Value = "Telephone"
            .Cells(1, 27).Value = "E-Mail"
            .Cells(1, 28).Value = "Website"
            .Cells(1, 29).Value = "Address"
            .Cells(1, 30).Value = "Notes"
            .Columns(23).WrapText = True
            ' Bold covers exactly the 30 heading cells written above.
            .Range(.Cells(1, 1), .Cells(1, 30)).Font.Bold = True

            .Columns.AutoFit()
        End With
        splitWindow(EVECASheet, 1, 0)
        addPageHeaders(EVECASheet.PageSetup, "", True, EVECASheet)

        Return EVECASheet
    End Function
#End Region

#Region "Section 8: Access OBS Data"


    ''' <summary>
    ''' OBS and the stage, area, user, project and milestone sheets share CreateCommonSheet's
    ''' three-heading layout; only the sheet name and the first heading differ.
    ''' </summary>
    Public Function CreateOBSSheet() As Excel.Worksheet
        EVEOBSSheet = CreateCommonSheet("OBS Data", "OBS")
        Return EVEOBSSheet
    End Function

    ''' <summary>
    ''' The resource sheet has its own eight headings, and columns 6 and 7, the two rates, are
    ''' formatted as costs. An existing 'Resource Data' sheet is deleted first, like in the other
    ''' rebuild methods.
    ''' </summary>
    Public Function CreateResourceSheet() As Excel.Worksheet

        If WorksheetExists("Resource Data", EVEBook) = True Then
            CType(EVEBook.Worksheets("Resource Data"), Excel.Worksheet).Delete()
        End If

        EVEResourceSheet = EVEBook.Worksheets.Add(datasheet)
        EVEResourceSheet.Name = "Resource Data"
        With EVEResourceSheet
            .Cells(1, 1).Value = "Resource Code"
            .Cells(1, 2).Value = "Description"
            .Cells(1, 3).Value = "Group"
            .Cells(1, 4).Value = "Resource Type"
            .Cells(1, 5).Value = "Unit of Measure"
            .Cells(1, 6).Value = "Resource Rate"
            formatcostrange(.Columns(6))
            .Cells(1, 7).Value = "Resource SP Rate"
            formatcostrange(.Columns(7))
            .Cells(1, 8).Value = "Notes"
            ' Bold is applied to columns 1 to 15 of row 1, the same span CreateCommonSheet uses,
            ' which reaches past the eight headings written here.
            .Range(.Cells(1, 1), .Cells(1, 15)).Font.Bold = True
            .Columns.AutoFit()
        End With
        splitWindow(EVEResourceSheet, 1, 0)
        addPageHeaders(EVEResourceSheet.PageSetup, "", True, EVEResourceSheet)
        Return EVEResourceSheet
    End Function

    Public Function CreateStageSheet() As Excel.Worksheet
        EVEStageSheet = CreateCommonSheet("Stage Data", "Stage/Phase")
        Return EVEStageSheet
    End Function

    Public Function CreateAreaSheet() As Excel.Worksheet

        EVEAreaSheet = CreateCommonSheet("Area Data", "Area/Facility")
        Return EVEAreaSheet

    End Function

    Public Function CreateUser1Sheet() As Excel.Worksheet

        EVEUser1Sheet = CreateCommonSheet("User1 Data", "User Defined 1")
        Return EVEUser1Sheet

    End Function

    Public Function CreateUser2Sheet() As Excel.Worksheet
        EVEUser2Sheet = CreateCommonSheet("User2 Data", "User Defined2")
        Return EVEUser2Sheet
    End Function
    Public Function CreateProjectSheet() As Excel.Worksheet
        EVEProjectSheet = CreateCommonSheet("Project Names", "Project")
        Return EVEProjectSheet

    End Function
    Public Function CreateMilestoneSheet() As Excel.Worksheet
        ' The sheet name 'Milestone' is the name SetupBook looks for when it restores
        ' EVEMilestoneSheet.
        EVEMilestoneSheet = CreateCommonSheet("Milestone", "Milestones")
        Return EVEMilestoneSheet

    End Function

    ''' <summary>
    ''' Deletes any sheet named Sheetname, adds a new one in front of the data sheet and writes
    ''' Fieldname, Description and Group as the headings. The function sets no field itself; each
    ''' caller stores the returned sheet in its own field.
    ''' </summary>
    Private Function CreateCommonSheet(ByVal Sheetname As String, ByVal Fieldname As String) As Excel.Worksheet

        If WorksheetExists(Sheetname, EVEBook) Then
            CType(EVEBook.Worksheets(Sheetname), Excel.Worksheet).Delete()
        End If

        Dim newsheet As Excel.Worksheet = EVEBook.Worksheets.Add(datasheet)
        newsheet.Name = Sheetname

        With newsheet
            .Cells(1, 1).Value = Fieldname
            .Cells(1, 2).Value = "Description"
            .Cells(1, 3).Value = "Group"
            .Range(.Cells(1, 1), .Cells(1, 15)).Font.Bold = True
            .Columns.AutoFit()
        End With

        splitWindow(newsheet, 1, 0)
        addPageHeaders(newsheet.PageSetup, "", True, newsheet)

        Return newsheet

    End Function

#End Region

#Region "Section 9: Access Management Reserve Data"

    ''' <summary>
    ''' Asks before replacing an existing Management Reserve sheet. On Yes, the old sheet is deleted
    ''' and a new Date, Amount, Project, CA sheet is built and stored in the field. On No, the
    ''' existing sheet is returned as it is and EVEManagementReserveSheet is left unchanged.
    ''' </summary>
    Public Function createManagementReserveSheet() As Excel.Worksheet
        Dim disp As Boolean

        If WorksheetExists("Management Reserve", EVEBook) = True Then
            If MsgBox("A Management Reserve sheet already exists. Do you want to delete the sheet?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                disp = False
                setDisplayAlerts(disp)
                CType(EVEBook.Worksheets("Management Reserve"), Excel.Worksheet).Delete()
                restoreDisplayAlerts()

            Else

                ' Hands back the existing sheet without storing it in EVEManagementReserveSheet.
                Return EVEBook.Worksheets("Management Reserve")

            End If
        End If

        EVEManagementReserveSheet = EVEBook.Worksheets.Add(datasheet)
        EVEManagementReserveSheet.Name = "Management Reserve"

        With EVEManagementReserveSheet
            .Cells(1, 1).Value = "Date"
            formatdaterange(.Columns(1))
            .Cells(1, 2).Value = "Amount"
            formatcostrange(.Columns(2))
            .Cells(1, 3).Value = "Project"
            formatCells(.Columns(3), 32)
            .Cells(1, 4).Value = "CA"
            formatCells(.Columns(4), 32)
            .Range(.Cells(1, 1), .Cells(1, 4)).Font.Bold = True
            .Columns.AutoFit()
        End With

        splitWindow(EVEManagementReserveSheet, 1, 0)
        addPageHeaders(EVEManagementReserveSheet.PageSetup, "", True, EVEManagementReserveSheet)
        Return EVEManagementReserveSheet

    End Function

#End Region

#Region "Section 10: Access Certificate Audit Data"

    ''' <summary>
    ''' Unlike most Create methods, this does not delete an existing sheet. An existing Payment
    ''' Ledger sheet is stored and returned, so repeated calls, including each read of
    ''' CertificateAudit, keep its data. A new sheet gets 16 headings, with date formats on columns
    ''' 6, 7 and 12 and cost formats on columns 8 to 11.
    ''' </summary>
    Public Function createCertificateAuditSheet() As Excel.Worksheet
        If WorksheetExists("Payment Ledger", EVEBook) Then
            EVECertificateAuditSheet = EVEBook.Worksheets("Payment Ledger")
            Return EVECertificateAuditSheet
        End If
        EVECertificateAuditSheet = EVEBook.Worksheets.Add(datasheet)
        EVECertificateAuditSheet.Name = "Payment Ledger"

        With EVECertificateAuditSheet
            .Cells(1, 1).Value = "Project"
            .Cells(1, 2).Value = "Field"
            .Cells(1, 3).Value = "Code"
            .Cells(1, 4).Value = "Type"
            .Cells(1, 5).Value = "Certificate Number"
            .Cells(1, 6).Value = "Report Date"
            .Cells(1, 7).Value = "Certification Date"
            .Cells(1, 8).Value = "Payment Due"
            .Cells(1, 9).Value = "CA Amount"
            .Cells(1, 10).Value = "CA Amount To Date"
            .Cells(1, 11).Value = "CA Remaining"
            .Cells(1, 12).Value = "Cheque Due Date"
            .Cells(1, 13).Value = "Cheque Issue Date"
            .Cells(1, 14).Value = "Cheque Number"
            .Cells(1, 15).Value = "Cheque Amount"
            .Cells(1, 16).Value = "Supplier Contract"

            formatdaterange(.Columns(6))
            formatdaterange(.Columns(7))
            formatdaterange(.Columns(12))

            formatcostrange(.Columns(8))
            formatcostrange(.Columns(9))
            formatcostrange(.Columns(10))
            formatcostrange(.Columns(11))

            .Range(.Cells(1, 1), .Cells(1, 16)).Font.Bold = True
            .Columns.AutoFit()
        End With

        splitWindow(EVECertificateAuditSheet, 1, 0)
        addPageHeaders(EVECertificateAuditSheet.PageSetup, "", True, EVECertificateAuditSheet)
        Return EVECertificateAuditSheet
    End Function

#End Region

#Region "Section 11: Access Historical Interrogation Options"

    ''' <summary>
    ''' The lag counts as set whenever B4 holds any value at all. checkHistoricalOptions uses this
    ''' to decide whether to ask for it.
    ''' </summary>
    Public Function HaveNearCriticalLag() As Boolean
        If ControlSheet.Range("B4").Value Is Nothing Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Function getNearCriticalLag() As Integer
        If HaveNearCriticalLag() Then
            ' CInt rounds half to even and throws InvalidCastException for text that is not
            ' numeric; e.g. 2.5 in B4 gives 2 and 3.5 gives 4.
            Return CInt(ControlSheet.Range("B4").Value)
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Prefers the end-of-period setting in B5. Only when that is empty does it fall back to the
    ''' last used period in B6, which saveReportPeriod writes. Both values are trimmed, and an empty
    ''' result means neither is set.
    ''' </summary>
    Public Function getReportPeriod() As String
        Dim tempstring As String

        tempstring = GetHistoricalPeriod()

        If tempstring = "" Then
            If Not ControlSheet.Range("B6").Value Is Nothing Then
                Return Trim(ControlSheet.Range("B6").Value.ToString)
            End If
            Return ""
        End If
        Return tempstring

    End Function
    Public Sub saveReportPeriod(ByVal value As String)

        ControlSheet.Range("B6").Value = value

    End Sub

    ''' <summary>
    ''' An empty string doubles as 'not set', and both checkHistoricalOptions and getReportPeriod
    ''' test for it.
    ''' </summary>
    Public Function GetHistoricalPeriod() As String
        If Not ControlSheet.Range("B5").Value Is Nothing Then
            Return Trim(ControlSheet.Range("B5").Value.ToString)
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Makes sure both historical settings exist. When B4 and B5 are both set, it returns True
    ''' without showing anything. Otherwise it shows the options form with only the missing inputs
    ''' enabled, returns False on Cancel, and writes back each value the form reports having.
    ''' Example: with B4 set and B5 empty, only the period input is enabled and only B5 can change.
    ''' </summary>
    Public Function checkHistoricalOptions() As Boolean
        Dim myHistoricalOptionsForm As New HisotricalOptions
        Dim dispform As Boolean = False

        If Not HaveNearCriticalLag() Then
            dispform = True
            myHistoricalOptionsForm.EnableHistoricalCustomFloat()
        End If

        If GetHistoricalPeriod() = "" Then
            dispform = True
            myHistoricalOptionsForm.EnableHistoricalPeriod()
        End If

        If Not dispform Then
            Return True
        End If

        preForm()

        myHistoricalOptionsForm.myFile = Me
        myHistoricalOptionsForm.ShowDialog()
        postForm()
        If myHistoricalOptionsForm.DialogResult = Windows.Forms.DialogResult.Cancel Then
            Return False
        End If


        If myHistoricalOptionsForm.HaveCriticalFloat Then
            ' The value stored in B4 is the one getNearCriticalLag later converts with CInt.
            ControlSheet.Range("B4").Value = myHistoricalOptionsForm.NearCriticalFloat
        End If
        If myHistoricalOptionsForm.HavePeriod Then
            ' The period is stored as the settings string from the form's reportPeriod object, and
            ' GetHistoricalPeriod later reads it back trimmed.
            ControlSheet.Range("B5").Value = myHistoricalOptionsForm.reportPeriod.readSettingsString
        End If
        Return True
    End Function

#End Region

#Region "Section XX: Book Management"
    ''' <summary>
    ''' Attaches an existing EVE workbook. It checks for the Control4 and data sheets, runs Cleanup,
    ''' upgrades the layout in place and then reloads the sheet fields by name. The upgrade is a
    ''' chain of If blocks keyed on the version in B1; each block changes the sheets for one step
    ''' and then raises B1. A book at any older version therefore runs every later block in order
    ''' during one call and ends at 36, the version initBook writes.
    ''' </summary>
    Public Sub SetupBook(ByRef newbook As Excel.Workbook)
        Dim myrange As Excel.Range
        Dim dispalert As Boolean
        ' EVEBook is assigned before the checks, so on the early exits this object points at the
        ' new workbook while its other fields keep their previous values.
        EVEBook = newbook

        'Test for my control workbook
        If Not WorksheetExists("Control4", EVEBook) Then
            preForm()
            MsgBox("Eve can not find it's internal data in this workbook.")
            postForm()
            Exit Sub
        End If

        If Not WorksheetExists("EVE Project Data", EVEBook) Then
            preForm()
            MsgBox("EVE could not find the 'EVE Project Data' worksheet. Cannot load file")
            postForm()
            Exit Sub
        End If

        ' Both core sheets are bound before Cleanup and the upgrade steps, which read and change
        ' them.
        EVEControl = EVEBook.Worksheets("Control4")
        EVEData = EVEBook.Worksheets("EVE Project Data")

        'set up 
        Cleanup(EVEBook)

        ' An empty B1 marks the oldest layout. B1 is set to 1 and the control labels are written,
        ' and then the chain carries on from version 1.
        If ControlSheet.Range("B1").Value Is Nothing Then
            If WorksheetExists("CA Data", EVEBook) Then
                EVECASheet = EVEBook.Worksheets("CA Data")
                'remove the code and other columns of teh CA data sheet
                dispalert = False
                setDisplayAlerts(dispalert)
                ' Column 15 is deleted before column 14 so the second index still points at the
                ' intended column; deleting 14 first would shift the old 15 into 14.
                EVECASheet.Columns(15).Delete()
                EVECASheet.Columns(14).Delete()
                restoreDisplayAlerts()
            End If

            ControlSheet.Range("B1").Value = 1
            setupControlHeadings()
        End If

        ' Each step reads B1 again after the previous step has changed it, so a book at version 1
        ' runs steps 1 to 35 in one pass. If a step throws partway through, B1 keeps that step's
        ' number, and the next load runs that step again over whatever it had already changed.
        If CInt(ControlSheet.Range("B1").Value) = 1 Then

            If WorksheetExists("CA Data", EVEBook) Then
                EVECASheet = EVEBook.Worksheets("CA Data")
                ' Three deletions at the same index remove what were columns 4, 5 and 6, because
                ' each deletion shifts the remaining columns left.
                EVECASheet.Columns(4).Delete()
                EVECASheet.Columns(4).Delete()
                EVECASheet.Columns(4).Delete()
                EVECASheet = Nothing
            End If

            ' Inserting at 19 shifts every later data column right by one. The column numbers in
            ' each later step assume the shifts made by all earlier steps.
            EVEData.Columns(19).Insert()
            EVEData.Cells(1, 19).Value = "Qty. Unit"
            EVEData.Columns.AutoFit()
            ControlSheet.Range("B1").Value = 2
        End If

        If CInt(ControlSheet.Range("B1").Value) = 2 Then

            ' Each new baseline-2 column starts as a copy of the matching first-baseline column.
            ' After the insert at 10, Baseline Start is still at column 8 and is copied into the
            ' new column 10. Paste writes to the current selection, so the target column is
            ' selected before each paste.
            EVEData.Columns(10).Insert()
            EVEData.Columns(8).Copy
            EVEData.Columns(10).Select()
            EVEData.Paste()
            EVEData.Cells(1, 10).Value = "Baseline2 Start"

            EVEData.Columns(11).Insert()
            EVEData.Columns(9).Copy
            EVEData.Columns(11).Select()
            EVEData.Paste()
            EVEData.Cells(1, 11).Value = "Baseline2 Finish"

            EVEData.Columns(15).Insert()
            EVEData.Columns(14).Copy
            EVEData.Columns(15).Select()
            EVEData.Paste()
            EVEData.Cells(1, 15).Value = "BAC2"

            EVEData.Columns(19).Insert()
            EVEData.Columns(18).Copy
            EVEData.Columns(19).Select()
            EVEData.Paste()
            EVEData.Cells(1, 19).Value = "BACW2"

            EVEData.Columns(22).Insert()
            EVEData.Columns(21).Copy
            EVEData.Columns(22).Select()
            EVEData.Paste()
            EVEData.Cells(1, 22).Value = "BACQ2"

            ' Ends Excel's copy mode, so the last copied range is no longer marked after the final
            ' paste.
            EVEglobals.ExcelApp.CutCopyMode = False

            EVEData.Columns.AutoFit()
            ControlSheet.Range("B1").Value = 3
        End If

        If CInt(ControlSheet.Range("B1").Value) = 3 Then
            'Insert OBS column
            EVEData.Columns(27).Insert()
            EVEData.Cells(1, 27).Value = "OBS"
            ControlSheet.Range("B1").Value = 4
        End If

        If CInt(ControlSheet.Range("B1").Value) = 4 Then
            'repurpose OBS Data to CA Data

            EVEData.Cells(1, 26).Value = "CA"

            ' The existing OBS sheet is renamed rather than copied, so from version 5 on its rows
            ' serve as the CA data. The matching column headings on the actuals and historical
            ' sheets are renamed to CA as well.
            If WorksheetExists("OBS Data", EVEBook) Then
                Dim mySheet As Excel.Worksheet
                mySheet = EVEBook.Worksheets("OBS Data")
                ' The workbook is activated first because Select works only on a sheet in the
                ' active workbook.
                CType(mySheet.Parent, Excel.Workbook).Activate()

                mySheet.Select()
                mySheet.Name = "CA Data"
                mySheet.Cells(1, 1).Value = "CA"
            End If

            'Update the actuals sheet for column CA
            If WorksheetExists("EVE Raw Actuals Data", EVEBook) Then
                CType(EVEBook.Worksheets("EVE Raw Actuals Data"), Excel.Worksheet).Cells(1, 7).Value = "CA"
            End If

            'update historical sheet for column CA
            If WorksheetExists("EVE Historical Data", EVEBook) Then
                CType(EVEBook.Worksheets("EVE Historical Data"), Excel.Worksheet).Cells(1, 2).Value = "CA"
            End If
            ControlSheet.Range("B1").Value = 5
        End If

        If CInt(ControlSheet.Range("B1").Value) = 5 Then
            'add column P(compc) before Work earned

            EVEData.Columns(6).Insert()
            ' The %Comp column inserted here at column 6 is the one step 18 later copies into
            ' three percent-complete columns and then deletes.
            EVEData.Cells(1, 6).Value = "%Comp"
            ControlSheet.Range("B1").Value = 6
        End If

        If CInt(ControlSheet.Range("B1").Value) = 6 Then
            ' Fix some CA data issues
            If WorksheetExists("CA Data", EVEBook) Then
                EVECASheet = EVEBook.Worksheets("CA Data")
                ' Row 2 of the CA sheet is hidden here, and step 27 unhides it again.
                EVECASheet.Rows(2).Hidden = True
                EVECASheet = Nothing
            End If

            ControlSheet.Range("B1").Value = 7
        End If

        If CInt(ControlSheet.Range("B1").Value) = 7 Then
            'add column H to actuals data. OBS
            If WorksheetExists("EVE Raw Actuals Data", EVEBook) Then
                EVEActualDataSheet = EVEBook.Worksheets("EVE Raw Actuals Data")
                EVEActualDataSheet.Columns(8).Insert()
                EVEActualDataSheet.Cells(1, 8).Value = "OBS"
                EVEActualDataSheet = Nothing
            End If

            ControlSheet.Range("B1").Value = 8
        End If

        If CInt(ControlSheet.Range("B1").Value) = 8 Then
            ' Insert five new columns
            EVEData.Columns(29).Insert()
            ' The five inserts run left to right at columns 29 to 33, so the headings end up in
            ' the order Resource, Stage/Phase, Area/Facility, User Defined 1, User Defined 2.
            EVEData.Cells(1, 29).Value = "Resource"
            formatCells(EVEData.Columns(29), 32)

            EVEData.Columns(30).Insert()
            EVEData.Cells(1, 30).Value = "Stage/Phase"
            formatCells(EVEData.Columns(30), 32)

            EVEData.Columns(31).Insert()
            EVEData.Cells(1, 31).Value = "Area/Facility"
            formatCells(EVEData.Columns(31), 32)

            EVEData.Columns(32).Insert()
            EVEData.Cells(1, 32).Value = "User Defined 1"
            formatCells(EVEData.Columns(32), 32)

            EVEData.Columns(33).Insert()
            EVEData.Cells(1, 33).Value = "User Defined 2"
            formatCells(EVEData.Columns(33), 32)

            ' Alter the Actuals data sheet
            If WorksheetExists("EVE Raw Actuals Data", EVEBook) Then
                EVEActualDataSheet = EVEBook.Worksheets("EVE Raw Actuals Data")
                ' The actuals sheet gets the same five fields at columns 9 to 13, right after the
                ' OBS column that step 7 added at 8.
                EVEActualDataSheet.Columns(9).Insert()
                EVEActualDataSheet.Cells(1, 9).Value = "Resource"
                EVEActualDataSheet.Columns(10).Insert()
                EVEActualDataSheet.Cells(1, 10).Value = "Stage/Phase"
                EVEActualDataSheet.Columns(11).Insert()
                EVEActualDataSheet.Cells(1, 11).Value = "Area/Facility"
                EVEActualDataSheet.Columns(12).Insert()
                EVEActualDataSheet.Cells(1, 12).Value = "User Defined 1"
                EVEActualDataSheet.Columns(13).Insert()
                EVEActualDataSheet.Cells(1, 13).Value = "User Defined 2"
                EVEActualDataSheet = Nothing
            End If

            ControlSheet.Range("B1").Value = 9
        End If

        If CInt(ControlSheet.Range("B1").Value) = 9 Then
            ' Add an non active colun for data in the main sheet
            EVEData.Columns(34).Insert()
            ' Columns 34 and 35 added here are removed again in step 11.
            EVEData.Cells(1, 34).Value = "Inactive"
            formatCells(EVEData.Columns(34), 16)
            EVEData.Columns(35).Insert()
            EVEData.Cells(1, 35).Value = "Task Type"
            formatCells(EVEData.Columns(35), 16)
            ControlSheet.Range("B1").Value = 10
        End If

        If CInt(ControlSheet.Range("B1").Value) = 10 Then
            ' Add a cell for unit ratehead for main sheet
            EVEData.Cells(1, 25).Value = "Unit"

            ControlSheet.Range("B1").Value = 11
        End If

        If CInt(ControlSheet.Range("B1").Value) = 11 Then
            'remove Inactive column from data sheet
            EVEData.Columns(35).Delete()
            ' Column 35 was deleted on the line above so that 34 still addresses the Inactive
            ' column.
            EVEData.Columns(34).Delete()
            ControlSheet.Range("B1").Value = 12
        End If

        If CInt(ControlSheet.Range("B1").Value) = 12 Then

            If WorksheetExists("CA Data", EVEBook) Then
                EVECASheet = EVEBook.Worksheets("CA Data")
                ' Inserts at 3, 4 and 5 and then at 13 to 18 run left to right, so each heading
                ' lands in the column it names, and the inserts at 13 onward are placed after the
                ' three new columns.
                EVECASheet.Columns(3).Insert()
                EVECASheet.Cells(1, 3).Value = "Contract Purchase Order Type"
                EVECASheet.Columns(4).Insert()
                EVECASheet.Cells(1, 4).Value = "Committed (Date)"
                formatdaterange(EVECASheet.Columns(4))
                EVECASheet.Columns(5).Insert()
                EVECASheet.Cells(1, 5).Value = "Awarded"
                formatdaterange(EVECASheet.Columns(5))
                EVECASheet.Columns(13).Insert()
                EVECASheet.Cells(1, 13).Value = "Contractor/Vendor"
                EVECASheet.Columns(14).Insert()
                EVECASheet.Cells(1, 14).Value = "Contact Name"
                EVECASheet.Columns(15).Insert()
                EVECASheet.Cells(1, 15).Value = "Telephone"
                EVECASheet.Columns(16).Insert()
                EVECASheet.Cells(1, 16).Value = "E-Mail"
                EVECASheet.Columns(17).Insert()
                EVECASheet.Cells(1, 17).Value = "Website"
                EVECASheet.Columns(18).Insert()
                EVECASheet.Cells(1, 18).Value = "Address"
                EVECASheet = Nothing
            End If

            ControlSheet.Range("B1").Value = 13
        End If

        If CInt(ControlSheet.Range("B1").Value) = 13 Then

            If WorksheetExists("CA Data", EVEBook) Then
                EVECASheet = EVEBook.Worksheets("CA Data")
                EVECASheet.Columns(4).Insert()
                ' Inserting Commitment Lead at column 4 moves the committed date from 4 to 5 and
                ' the awarded date from 5 to 6; step 14 renames those headings at their new
                ' positions.
                EVECASheet.Cells(1, 4).Value = "Commitment Lead"
                EVECASheet = Nothing
            End If

            If WorksheetExists("Resource Data", EVEBook) Then
                EVEResourceSheet = EVEBook.Worksheets("Resource Data")
                ' Four columns are added at 3 to 6 in order, pushing the older columns of the
                ' resource sheet right; step 31 later moves the Resource Group column added here.
                EVEResourceSheet.Columns(3).Insert()
                EVEResourceSheet.Cells(1, 3).Value = "Resource Type"
                EVEResourceSheet.Columns(4).Insert()
                EVEResourceSheet.Cells(1, 4).Value = "Resource Group"
                EVEResourceSheet.Columns(5).Insert()
                EVEResourceSheet.Cells(1, 5).Value = "Unit of Measure"
                EVEResourceSheet.Columns(6).Insert()
                EVEResourceSheet.Cells(1, 6).Value = "Notes"
                EVEResourceSheet = Nothing
            End If
            ControlSheet.Range("B1").Value = 14
        End If

        If CInt(ControlSheet.Range("B1").Value) = 14 Then

            If WorksheetExists("CA Data", EVEBook) Then
                EVECASheet = EVEBook.Worksheets("CA Data")
                ' Renames only headings that earlier steps wrote, using the positions left after
                ' step 13's insert at column 4.
                EVECASheet.Cells(1, 5).Value = "Committed (Date)"
                EVECASheet.Cells(1, 4).Value = "Commitment Lead (ED)"
                EVECASheet.Cells(1, 6).Value = "Awarded (Date)"
                EVECASheet.Cells(1, 8).Value = "BAC Terms (ED)"
                EVECASheet.Cells(1, 9).Value = "EAC Terms (ED)"
                EVECASheet.Cells(1, 10).Value = "Revenue/ SP Terms (ED)"
                EVECASheet = Nothing
            End If
            ControlSheet.Range("B1").Value = 15
        End If

        If CInt(ControlSheet.Range("B1").Value) = 15 Then

            If WorksheetExists("CA Data", EVEBook) Then
                EVECASheet = EVEBook.Worksheets("CA Data")
                EVECASheet.Cells(1, 3).ColumnWidth = 10.71
                EVECASheet.Cells(1, 4).ColumnWidth = 12
                EVECASheet = Nothing
            End If
            ControlSheet.Range("B1").Value = 16
        End If

        ' Versions 16 and 17 share one step. The old historical sheet is kept under the name
        ' getBestName returns, and because no sheet named 'EVE Historical Data' remains, the
        ' reload at the end sets EVEHistoricalData to Nothing until CreateHistoricalSheet builds a
        ' new one.
        If CInt(ControlSheet.Range("B1").Value) = 16 Or CInt(ControlSheet.Range("B1").Value) = 17 Then

            If WorksheetExists("EVE Historical Data", EVEBook) Then
                EVEHistoricalData = EVEBook.Worksheets("EVE Historical Data")
                EVEHistoricalData.Name = getBestName(EVEBook, "Old EVE Historical Data")
                MsgBox("Due to a change in how EVEngine stores historical data, your current historical data has been archived")
                EVEHistoricalData = Nothing
            End If
            EVEControl.Range("A4").Value = "Lag limit for Semi Critical Tasks"

            ControlSheet.Range("B1").Value = 18
        End If

        If CInt(ControlSheet.Range("B1").Value) = 18 Then
            'add columns O and T to data sheet to record point data
            '
            EVEData.Activate()
            ' Three percent columns replace the single one in column 6, each filled with an
            ' xlPasteAll copy of it. The positions 15, 20 and 24 are taken before column 6 is
            ' deleted, so afterwards they sit at 14, 19 and 23. The inserts in steps 20 and 33
            ' then move them to 14, 21 and 26, where PrepareDataSheet puts %CompC, %CompW and
            ' %CompQ.
            EVEData.Columns(15).Insert()
            EVEData.Columns(6).Copy
            EVEData.Columns(15).PasteSpecial(Excel.XlPasteType.xlPasteAll, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
            EVEData.Cells(1, 15).Value = "%CompC"
            myrange = EVEData.Columns(15)
            formatCells(myrange, 64)
            myrange = EVEData.Columns(15)
            formatPercentRange(myrange)

            EVEData.Columns(20).Insert()
            EVEData.Columns(6).Copy
            EVEData.Columns(20).PasteSpecial(Excel.XlPasteType.xlPasteAll, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
            EVEData.Cells(1, 20).Value = "%CompW"
            myrange = EVEData.Columns(20)
            formatCells(myrange, 64)
            myrange = EVEData.Columns(20)
            formatPercentRange(myrange)

            EVEData.Columns(24).Insert()
            EVEData.Columns(6).Copy
            EVEData.Columns(24).PasteSpecial(Excel.XlPasteType.xlPasteAll, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
            EVEData.Cells(1, 24).Value = "%CompQ"
            myrange = EVEData.Columns(24)
            formatCells(myrange, 64)
            myrange = EVEData.Columns(24)
            formatPercentRange(myrange)

            EVEData.Columns(6).Delete()

            ControlSheet.Range("B1").Value = 19
        End If

        If CInt(ControlSheet.Range("B1").Value) = 19 Then
            EVEData.Activate()
            ' Reapplies the split that PrepareDataSheet sets on new books, with the same row and
            ' column counts.
            splitWindow(EVEData, 1, 5)
            ControlSheet.Range("B1").Value = 20
        End If

        If CInt(ControlSheet.Range("B1").Value) = 20 Then
            ' After step 33's insert at column 20, the columns added here end at 19 (Cost Var.),
            ' 25 (Work Var.), 30 (Qty Var.) and 32, which PrepareDataSheet heads Var. Type.
            EVEData.Columns(19).Insert()
            EVEData.Cells(1, 19).Value = "Cost Var."
            myrange = EVEData.Columns(19)
            formatCells(myrange, 64)
            myrange = EVEData.Columns(19)
            formatcostrange(myrange)
            EVEData.Columns(19).Columns.AutoFit()

            EVEData.Columns(24).Insert()
            EVEData.Cells(1, 24).Value = "Work Var."
            myrange = EVEData.Columns(24)
            formatCells(myrange, 64)
            myrange = EVEData.Columns(24)
            FormatWorkRange(myrange)
            EVEData.Columns(24).Columns.AutoFit()

            EVEData.Columns(29).Insert()
            EVEData.Cells(1, 29).Value = "Qty. Var."
            myrange = EVEData.Columns(29)
            formatCells(myrange, 64)
            myrange = EVEData.Columns(29)
            FormatQtyRange(myrange)
            EVEData.Columns(29).Columns.AutoFit()


            EVEData.Columns(31).Insert()
            EVEData.Cells(1, 31).Value = "Var. Status"
            myrange = EVEData.Columns(31)
            formatCells(myrange, 32)
            myrange = EVEData.Columns(31)
            formatPercentRange(myrange)
            EVEData.Columns(31).Columns.AutoFit()

            ControlSheet.Range("B1").Value = 21
        End If

        If CInt(ControlSheet.Range("B1").Value) = 21 Then

            ' GUID inserted at 41 ends at 43 after the insert at 40 in step 32 and the insert at
            ' 20 in step 33, matching PrepareDataSheet.
            EVEData.Columns(41).Insert()
            EVEData.Cells(1, 41).Value = "GUID"
            myrange = EVEData.Columns(41)
            formatCells(myrange, 32)
            EVEData.Columns(41).Columns.AutoFit()
            ControlSheet.Range("B1").Value = 22
        End If

        If CInt(ControlSheet.Range("B1").Value) = 22 Then

            ' version 22 adds the ability to specify and interigate u nspecified field both in case and in the project data

            If WorksheetExists("CA Data", EVEBook) Then
                ' Row 3, column 1 of each lookup sheet is set to the code Unspecified. This
                ' overwrites whatever that cell held; no row is inserted.
                EVECASheet = EVEBook.Worksheets("CA Data")
                EVECASheet.Cells(3, 1).Value = "Unspecified"
                EVECASheet = Nothing
            End If
            If WorksheetExists("OBS Data", EVEBook) Then
                EVEOBSSheet = EVEBook.Worksheets("OBS Data")
                EVEOBSSheet.Cells(3, 1).Value = "Unspecified"
                EVEOBSSheet = Nothing
            End If
            If WorksheetExists("Resource Data", EVEBook) Then
                EVEResourceSheet = EVEBook.Worksheets("Resource Data")
                EVEResourceSheet.Cells(3, 1).Value = "Unspecified"
                EVEResourceSheet = Nothing
            End If
            If WorksheetExists("Stage Data", EVEBook) Then
                EVEStageSheet = EVEBook.Worksheets("Stage Data")
                EVEStageSheet.Cells(3, 1).Value = "Unspecified"
                EVEStageSheet = Nothing
            End If
            If WorksheetExists("Area Data", EVEBook) Then
                EVEAreaSheet = EVEBook.Worksheets("Area Data")
                EVEAreaSheet.Cells(3, 1).Value = "Unspecified"
                EVEAreaSheet = Nothing
            End If
            If WorksheetExists("User1 Data", EVEBook) Then
                EVEUser1Sheet = EVEBook.Worksheets("User1 Data")
                EVEUser1Sheet.Cells(3, 1).Value = "Unspecified"
                EVEUser1Sheet = Nothing
            End If
            If WorksheetExists("User2 Data", EVEBook) Then
                EVEUser2Sheet = EVEBook.Worksheets("User2 Data")
                EVEUser2Sheet.Cells(3, 1).Value = "Unspecified"
                EVEUser2Sheet = Nothing
            End If
            ControlSheet.Range("B1").Value = 23
        End If
        'Remove unused columns from the Management reserve sheet
        If CInt(ControlSheet.Range("B1").Value) = 23 Then

            If WorksheetExists("Management Reserve", EVEBook) Then
                EVEManagementReserveSheet = EVEBook.Worksheets("Management Reserve")
                ' Removes columns 5 to 10 in one delete, leaving the four columns that
                ' createManagementReserveSheet writes for new sheets.
                EVEManagementReserveSheet.Range(EVEManagementReserveSheet.Columns(5), EVEManagementReserveSheet.Columns(10)).Delete()
                EVEManagementReserveSheet = Nothing
            End If
            ControlSheet.Range("B1").Value = 24
        End If
        'Extra Historical timescales
        If CInt(ControlSheet.Range("B1").Value) = 24 Then

            ' Labels B5 and B6 on control sheets made before these settings existed. The values
            ' stay empty until checkHistoricalOptions or saveReportPeriod writes them.
            EVEControl.Range("A5").Value = "End Of Period Historical"
            EVEControl.Range("A6").Value = "Last Used End Of Period"
            ControlSheet.Range("B1").Value = 25
        End If
        'Extra Prior Period data
        If CInt(ControlSheet.Range("B1").Value) = 25 Then

            If WorksheetExists("EVE Historical Data", EVEBook) Then
                EVEHistoricalData = EVEBook.Worksheets("EVE Historical Data")
                EVEHistoricalData.Activate()

                Dim i As Integer
                ' The historical sheet is walked as consecutive blocks whose first row has column
                ' 2 filled. For each block, three rows are inserted at offsets 13 to 15 and filled
                ' with a copy of offsets 10 to 12, the six rows at offsets 10 to 15 are
                ' relabelled, and i then moves on 19 rows, the block length once the rows are
                ' inserted. Example: for a block starting at row 2, rows 15 to 17 become copies of
                ' rows 12 to 14.
                i = 2
                ' AndAlso keeps ToString from running on an empty cell.
                Do While Not EVEHistoricalData.Cells(i, 2).Value Is Nothing AndAlso EVEHistoricalData.Cells(i, 2).Value.ToString <> ""
                    'insert three extra lines

                    EVEHistoricalData.Range(EVEHistoricalData.Rows(i + 13), EVEHistoricalData.Rows(i + 15)).Insert()
                    ' The copy takes whole rows, so the new rows carry the same Project and CA
                    ' values in columns 1 and 2 as the rows they were copied from.
                    EVEHistoricalData.Range(EVEHistoricalData.Rows(i + 10), EVEHistoricalData.Rows(i + 12)).Copy()
                    EVEHistoricalData.Cells(i + 13, 1).PasteSpecial(Excel.XlPasteType.xlPasteAll, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)

                    EVEHistoricalData.Cells(i + 10, 3).Value = "%EV Complete (C)"
                    EVEHistoricalData.Cells(i + 11, 3).Value = "%EV Complete (W)"
                    EVEHistoricalData.Cells(i + 12, 3).Value = "%EV Complete (Q)"
                    EVEHistoricalData.Cells(i + 13, 3).Value = "%AC Complete (C)"
                    EVEHistoricalData.Cells(i + 14, 3).Value = "%AC Complete (W)"
                    EVEHistoricalData.Cells(i + 15, 3).Value = "%AC Complete (Q)"

                    i = i + 19
                Loop

                ' A row with an empty column 2 ends the first run of blocks. i steps over that
                ' row, and a second run of blocks below it is converted the same way.
                i = i + 1
                Do While Not EVEHistoricalData.Cells(i, 2).Value Is Nothing AndAlso EVEHistoricalData.Cells(i, 2).Value.ToString <> ""
                    EVEHistoricalData.Range(EVEHistoricalData.Rows(i + 13), EVEHistoricalData.Rows(i + 15)).Insert()
                    EVEHistoricalData.Range(EVEHistoricalData.Rows(i + 10), EVEHistoricalData.Rows(i + 12)).Copy()
                    EVEHistoricalData.Cells(i + 13, 1).PasteSpecial(Excel.XlPasteType.xlPasteAll, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)

                    EVEHistoricalData.Cells(i + 10, 3).Value = "%EV Complete (C)"
                    EVEHistoricalData.Cells(i + 11, 3).Value = "%EV Complete (W)"
                    EVEHistoricalData.Cells(i + 12, 3).Value = "%EV Complete (Q)"
                    EVEHistoricalData.Cells(i + 13, 3).Value = "%AC Complete (C)"
                    EVEHistoricalData.Cells(i + 14, 3).Value = "%AC Complete (W)"
                    EVEHistoricalData.Cells(i + 15, 3).Value = "%AC Complete (Q)"

                    i = i + 19
                Loop


                ' Copy mode is cleared once, after every paste in both runs.
                EVEglobals.ExcelApp.CutCopyMode = False
                EVEData.Columns(3).Columns.AutoFit()

                EVEHistoricalData = Nothing

            End If


            ControlSheet.Range("B1").Value = 26
        End If

        'Historical prior period data
        If CInt(ControlSheet.Range("B1").Value) = 26 Then
            If WorksheetExists("EVE Historical Data", EVEBook) Then
                EVEHistoricalData = EVEBook.Worksheets("EVE Historical Data")
                EVEHistoricalData.Activate()

                Dim i As Integer
                ' Uses the same block walk as step 25, now over 19-row blocks. One row is inserted
                ' at offset 16, copied from offset 10 and labelled %ESP Complete, and i then moves
                ' on 20 rows. Example: a block at row 2 gets its new row at 18, copied from row
                ' 12.
                i = 2
                Do While Not EVEHistoricalData.Cells(i, 2).Value Is Nothing AndAlso EVEHistoricalData.Cells(i, 2).Value.ToString <> ""
                    'insert one extra line

                    EVEHistoricalData.Range(EVEHistoricalData.Rows(i + 16), EVEHistoricalData.Rows(i + 16)).Insert()
                    EVEHistoricalData.Range(EVEHistoricalData.Rows(i + 10), EVEHistoricalData.Rows(i + 10)).Copy()
                    EVEHistoricalData.Cells(i + 16, 1).PasteSpecial(Excel.XlPasteType.xlPasteAll, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    EVEHistoricalData.Cells(i + 16, 3).Value = "%ESP Complete"

                    i = i + 20
                Loop

                i = i + 1
                Do While Not EVEHistoricalData.Cells(i, 2).Value Is Nothing AndAlso EVEHistoricalData.Cells(i, 2).Value.ToString <> ""
                    EVEHistoricalData.Range(EVEHistoricalData.Rows(i + 16), EVEHistoricalData.Rows(i + 16)).Insert()
                    EVEHistoricalData.Range(EVEHistoricalData.Rows(i + 10), EVEHistoricalData.Rows(i + 10)).Copy()
                    EVEHistoricalData.Cells(i + 16, 1).PasteSpecial(Excel.XlPasteType.xlPasteAll, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    EVEHistoricalData.Cells(i + 16, 3).Value = "%ESP Complete"
                    i = i + 20
                Loop

                EVEglobals.ExcelApp.CutCopyMode = False
                EVEData.Columns(3).Columns.AutoFit()

                EVEHistoricalData = Nothing

            End If
            ControlSheet.Range("B1").Value = 27
        End If
        'Unhide worked rows on CA data
        If CInt(ControlSheet.Range("B1").Value) = 27 Then
            If WorksheetExists("CA Data", EVEBook) Then
                EVECASheet = EVEBook.Worksheets("CA Data")
                ' Undoes the row hiding from step 6 and reapplies the split below the heading row.
                EVECASheet.Rows(2).Hidden = False
                splitWindow(EVECASheet, 1, 0)
                EVECASheet = Nothing
            End If
            ControlSheet.Range("B1").Value = 28
        End If

        'Extract Resource Rate field in to its own field

        If CInt(ControlSheet.Range("B1").Value) = 28 Then
            If WorksheetExists("Resource Data", EVEBook) Then
                EVEResourceSheet = EVEBook.Worksheets("Resource Data")

                ' The resource rate gets its own column at 6, and step 29 then formats that column
                ' as a cost.
                EVEResourceSheet.Columns(6).Insert()
                EVEResourceSheet.Cells(1, 6).Value = "Resource Rate"

                EVEResourceSheet = Nothing

            End If
            ControlSheet.Range("B1").Value = 29
        End If
        'format the rate field

        If CInt(ControlSheet.Range("B1").Value) = 29 Then

            If WorksheetExists("Resource Data", EVEBook) Then
                EVEResourceSheet = EVEBook.Worksheets("Resource Data")
                formatcostrange(EVEResourceSheet.Columns(6))

                EVEResourceSheet = Nothing

            End If
            ControlSheet.Range("B1").Value = 30
        End If
        'Add new columns to CA data

        If CInt(ControlSheet.Range("B1").Value) = 30 Then

            If WorksheetExists("CA Data", EVEBook) Then
                EVECASheet = EVEBook.Worksheets("CA Data")
                ' Nine columns are inserted at once in front of column 11; they become the base
                ' date, weightings A to G and their total.
                EVECASheet.Columns.Range(EVECASheet.Columns.Columns(11), EVECASheet.Columns.Columns(19)).Insert()
                EVECASheet.Cells(1, 11).Value = "Base Date"
                EVECASheet.Cells(1, 11).WrapText = True
                formatdaterange(EVECASheet.Columns(11))
                EVECASheet.Cells(1, 12).Value = "Weighting A"
                EVECASheet.Cells(1, 12).WrapText = True
                formatPercentRange(EVECASheet.Columns(12))
                EVECASheet.Cells(1, 12).ColumnWidth = 10
                EVECASheet.Cells(1, 13).Value = "Weighting B"
                EVECASheet.Cells(1, 13).WrapText = True
                formatPercentRange(EVECASheet.Columns(13))
                EVECASheet.Cells(1, 13).ColumnWidth = 10
                EVECASheet.Cells(1, 14).Value = "Weighting C"
                EVECASheet.Cells(1, 14).WrapText = True
                formatPercentRange(EVECASheet.Columns(14))
                EVECASheet.Cells(1, 14).ColumnWidth = 10
                EVECASheet.Cells(1, 15).Value = "Weighting D"
                EVECASheet.Cells(1, 15).WrapText = True
                formatPercentRange(EVECASheet.Columns(15))
                EVECASheet.Cells(1, 15).ColumnWidth = 10
                EVECASheet.Cells(1, 16).Value = "Weighting E"
                EVECASheet.Cells(1, 16).WrapText = True
                formatPercentRange(EVECASheet.Columns(16))
                EVECASheet.Cells(1, 16).ColumnWidth = 10
                EVECASheet.Cells(1, 17).Value = "Weighting F"
                EVECASheet.Cells(1, 17).WrapText = True
                formatPercentRange(EVECASheet.Columns(17))
                EVECASheet.Cells(1, 17).ColumnWidth = 10
                EVECASheet.Cells(1, 18).Value = "Weighting G"
                EVECASheet.Cells(1, 18).WrapText = True
                formatPercentRange(EVECASheet.Columns(18))
                EVECASheet.Cells(1, 18).ColumnWidth = 10
                EVECASheet.Cells(1, 19).Value = "Weighting Total"
                EVECASheet.Cells(1, 19).WrapText = True
                formatPercentRange(EVECASheet.Columns(19))
                EVECASheet.Cells(1, 19).ColumnWidth = 10
                EVECASheet = Nothing
            End If
            ControlSheet.Range("B1").Value = 31
        End If
        'Aadd Group track to CA OBS and Resource data
        If CInt(ControlSheet.Range("B1").Value) = 31 Then

            If WorksheetExists("CA Data", EVEBook) Then
                EVECASheet = EVEBook.Worksheets("CA Data")
                EVECASheet.Columns(3).Insert()
                EVECASheet.Cells(1, 3).Value = "Group"
                EVECASheet = Nothing
            End If

            If WorksheetExists("OBS Data", EVEBook) Then
                EVEOBSSheet = EVEBook.Worksheets("OBS Data")
                EVEOBSSheet.Columns(3).Insert()
                EVEOBSSheet.Cells(1, 3).Value = "Group"
                EVEOBSSheet = Nothing
            End If

            If WorksheetExists("Resource Data", EVEBook) Then
                EVEResourceSheet = EVEBook.Worksheets("Resource Data")
                ' The sheet is activated because PasteSpecial and the cell Select below need it
                ' active. After the insert at 3, the old column 4, which step 13 headed Resource
                ' Group, sits at 5. It is copied into 3 and then deleted, and column 3 is
                ' relabelled Group.
                ActivateWorksheet(EVEResourceSheet)
                EVEResourceSheet.Columns(3).Insert()
                EVEResourceSheet.Columns(5).Copy
                EVEResourceSheet.Columns(3).PasteSpecial(Excel.XlPasteType.xlPasteAll, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                setDisplayAlerts(False)
                EVEResourceSheet.Columns(5).Delete()
                restoreDisplayAlerts()
                EVEResourceSheet.Cells(1, 1).Select()
                EVEResourceSheet.Cells(1, 3).Value = "Group"
                EVEResourceSheet = Nothing
            End If

            If WorksheetExists("Stage Data", EVEBook) Then
                EVEStageSheet = EVEBook.Worksheets("Stage Data")
                EVEStageSheet.Columns(3).Insert()
                EVEStageSheet.Cells(1, 3).Value = "Group"
                EVEStageSheet = Nothing
            End If

            If WorksheetExists("Area Data", EVEBook) Then
                EVEAreaSheet = EVEBook.Worksheets("Area Data")
                EVEAreaSheet.Columns(3).Insert()
                EVEAreaSheet.Cells(1, 3).Value = "Group"
                EVEAreaSheet = Nothing
            End If

            If WorksheetExists("User1 Data", EVEBook) Then
                EVEUser1Sheet = EVEBook.Worksheets("User1 Data")
                EVEUser1Sheet.Columns(3).Insert()
                EVEUser1Sheet.Cells(1, 3).Value = "Group"
                EVEUser1Sheet = Nothing
            End If

            If WorksheetExists("User2 Data", EVEBook) Then
                EVEUser2Sheet = EVEBook.Worksheets("User2 Data")
                EVEUser2Sheet.Columns(3).Insert()
                EVEUser2Sheet.Cells(1, 3).Value = "Group"
                EVEUser2Sheet = Nothing
            End If

            If WorksheetExists("Project Names", EVEBook) Then
                EVEProjectSheet = EVEBook.Worksheets("Project Names")
                EVEProjectSheet.Columns(3).Insert()
                EVEProjectSheet.Cells(1, 3).Value = "Group"
                EVEProjectSheet = Nothing
            End If


            ControlSheet.Range("B1").Value = 32

        End If
        'Add milestones
        If CInt(ControlSheet.Range("B1").Value) = 32 Then

            ' CreateMilestoneSheet deletes any existing 'Milestone' sheet before adding an empty
            ' one. The field is cleared here and set again by the reload at the end of this
            ' method.
            CreateMilestoneSheet()
            EVEMilestoneSheet = Nothing

            'Insert field in to main data sheet
            EVEData.Columns(40).Insert()
            ' The Milestones column inserted at 40 ends at 41 after step 33's insert at column 20.
            EVEData.Cells(1, 40).Value = "Milestones"
            EVEData.Columns(40).Columns.AutoFit()

            If WorksheetExists("EVE Raw Actuals Data", EVEBook) Then
                EVEActualDataSheet = EVEBook.Worksheets("EVE Raw Actuals Data")
                EVEActualDataSheet.Columns(14).Insert()
                EVEActualDataSheet.Cells(1, 14).Value = "Milestone"
                EVEActualDataSheet.Columns(14).Columns.AutoFit()
                EVEActualDataSheet = Nothing
            End If

            If WorksheetExists("Summary Tasks", EVEBook) Then
                EVEWBSSheet = EVEBook.Worksheets("Summary Tasks")
                EVEWBSSheet.Columns(11).Insert()
                EVEWBSSheet.Cells(1, 11).Value = "Milestone"
                EVEWBSSheet.Columns(11).Columns.AutoFit()
                EVEWBSSheet = Nothing
            End If


            ControlSheet.Range("B1").Value = 33

        End If
        'Add the second varicance column to data sheet both for schedule and cost
        If CInt(ControlSheet.Range("B1").Value) = 33 Then
            ' This is the last insert into the data sheet in the chain. After it, the positions
            ' traced in the comments above line up with PrepareDataSheet's headings.
            EVEData.Columns(20).Insert()
            EVEData.Cells(1, 20).Value = "SP Var."
            myrange = EVEData.Cells(1, 20)
            formatCells(myrange, 64)
            myrange = EVEData.Cells(1, 20)
            formatcostrange(myrange)
            EVEData.Columns(20).Columns.AutoFit()

            ControlSheet.Range("B1").Value = 34
        End If
        'add field column to payment ledger
        If CInt(ControlSheet.Range("B1").Value) = 34 Then

            If WorksheetExists("Payment Ledger", EVEBook) Then
                Dim evels As Excel.Worksheet
                evels = EVEBook.Worksheets("Payment Ledger")
                ' Field goes into column 2 and pushes the code column to 3, the same order
                ' createCertificateAuditSheet uses for new ledgers.
                evels.Columns(2).Insert()
                evels.Cells(1, 2).Value = "Field"
                EVEData.Columns(2).Columns.AutoFit()
                evels.Cells(1, 3).Value = "Code."
            End If

            ControlSheet.Range("B1").Value = 35
        End If

        'add stage payments the resource SP rate column
        If CInt(ControlSheet.Range("B1").Value) = 35 Then

            If WorksheetExists("Resource Data", EVEBook) Then
                EVEResourceSheet = EVEBook.Worksheets("Resource Data")
                ActivateWorksheet(EVEResourceSheet)
                ' SP rate is inserted at 7, next to the rate column from step 28, where
                ' CreateResourceSheet puts it for new sheets.
                EVEResourceSheet.Columns(7).Insert()
                EVEResourceSheet.Cells(1, 7).Value = "Resource SP Rate"
                formatcostrange(EVEResourceSheet.Columns(7))
                EVEResourceSheet = Nothing
            End If

            ' 36 is the version initBook writes, so the chain stops here for every book.
            ControlSheet.Range("B1").Value = 36

        End If
        'check the actuals data sheet exists for older spreasdsheets
        If WorksheetExists("EVE Raw Actuals Data", EVEBook) Then
            ' From here on, each sheet field except the certificate audit one is read again by
            ' name. Each ends up holding the live sheet or Nothing, whatever the upgrade steps
            ' above set or cleared.
            EVEActualDataSheet = EVEBook.Worksheets("EVE Raw Actuals Data")
        Else
            EVEActualDataSheet = Nothing
        End If

        If WorksheetExists("EVE Historical Data", EVEBook) Then
            EVEHistoricalData = EVEBook.Worksheets("EVE Historical Data")
        Else
            EVEHistoricalData = Nothing
        End If
        'check the wbs data exits for older spreadsheets
        If WorksheetExists("Summary Tasks", EVEBook) Then
            EVEWBSSheet = EVEBook.Worksheets("Summary Tasks")
        Else
            EVEWBSSheet = Nothing
        End If

        If WorksheetExists("CA Data", EVEBook) Then
            EVECASheet = EVEBook.Worksheets("CA Data")
        Else
            EVECASheet = Nothing
        End If

        If WorksheetExists("OBS Data", EVEBook) Then
            EVEOBSSheet = EVEBook.Worksheets("OBS Data")
        Else
            EVEOBSSheet = Nothing
        End If
        If WorksheetExists("Resource Data", EVEBook) Then
            EVEResourceSheet = EVEBook.Worksheets("Resource Data")
        Else
            EVEResourceSheet = Nothing
        End If
        If WorksheetExists("Stage Data", EVEBook) Then
            EVEStageSheet = EVEBook.Worksheets("Stage Data")
        Else
            EVEStageSheet = Nothing
        End If
        If WorksheetExists("Area Data", EVEBook) Then
            EVEAreaSheet = EVEBook.Worksheets("Area Data")
        Else
            EVEAreaSheet = Nothing
        End If
        If WorksheetExists("Area Data", EVEBook) Then
            EVEAreaSheet = EVEBook.Worksheets("Area Data")
        Else
            EVEAreaSheet = Nothing
        End If
        If WorksheetExists("User1 Data", EVEBook) Then
            EVEUser1Sheet = EVEBook.Worksheets("User1 Data")
        Else
            EVEUser1Sheet = Nothing
        End If
        If WorksheetExists("User2 Data", EVEBook) Then
            EVEUser2Sheet = EVEBook.Worksheets("User2 Data")
        Else
            EVEUser2Sheet = Nothing
        End If
        If WorksheetExists("Project Names", EVEBook) Then
            EVEProjectSheet = EVEBook.Worksheets("Project Names")
        Else
            EVEProjectSheet = Nothing
        End If
        If WorksheetExists("Milestone", EVEBook) Then
            EVEMilestoneSheet = EVEBook.Worksheets("Milestone")
        Else
            EVEMilestoneSheet = Nothing
        End If
        If WorksheetExists("Escalation Indicies", EVEBook) Then
            EVEEscalationSheet = EVEBook.Worksheets("Escalation Indicies")
        Else
            EVEEscalationSheet = Nothing
        End If
        If WorksheetExists("Management Reserve", EVEBook) Then
            EVEManagementReserveSheet = EVEBook.Worksheets("Management Reserve")
        Else
            EVEManagementReserveSheet = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Gets the name of the active book.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetActiveBookName() As String
        ' Needs at least one open workbook: with none, ActiveWorkbook is Nothing and reading Name
        ' throws.
        Return EVEglobals.ExcelApp.ActiveWorkbook.Name
    End Function

    ''' <summary>
    ''' Gets the names of eve books. They are returned colon deliminated
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getEVEBooks() As String
        ' A book counts as an EVE file when it has both Control4 and EVE Project Data, the same
        ' two sheets SetupBook requires. Names are joined with colons, so books named A and B give
        ' 'A:B', and no match gives an empty string.
        Dim response As String = ""
        Dim bk As Excel.Workbook

        For Each bk In EVEglobals.ExcelApp.Workbooks
            If WorksheetExists("Control4", bk) And WorksheetExists("EVE Project Data", bk) Then
                If Len(response) = 0 Then
                    response = bk.Name
                Else
                    response = response & ":" & bk.Name
                End If
            End If
        Next

        Return response
    End Function
#End Region

    ''' <summary>
    ''' Copies actual values from another workbook into a freshly rebuilt actuals sheet. The source
    ''' book is opened read-only unless it is already open, and a sheet named Actuals is preferred
    ''' over EVE Raw Actuals Data. Rows are copied until column 2 is empty. Source columns 1 to 8
    ''' are copied by position, with dates, codes and work values normalised, and columns from 15 up
    ''' to the first empty heading are copied as they are.
    ''' </summary>
    Public Sub importActuals(ByRef filename As String)

        Dim bookopen As Boolean
        Dim sheetname As String
        Dim bk As Excel.Workbook
        Dim st As Excel.Worksheet
        Dim row As Integer
        Dim col As Integer
        Dim maxcol As Integer
        Dim newrow As Integer


        If WorkbookOpen(filename) Then
            bookopen = True
            bk = EVEglobals.ExcelApp.Workbooks(filename)
        Else
            ' The third argument of Workbooks.Open is ReadOnly. The book is closed at the end only
            ' because this method opened it.
            bk = EVEglobals.ExcelApp.Workbooks.Open(filename, , True)
        End If

        If WorksheetExists("Actuals", bk) Then
            st = CType(bk.Worksheets("Actuals"), Excel.Worksheet)
        ElseIf WorksheetExists("EVE Raw Actuals Data", bk) Then
            st = CType(bk.Worksheets("EVE Raw Actuals Data"), Excel.Worksheet)
        Else
            preForm()
            MsgBox("No actuals data found")
            postForm()
            Exit Sub
        End If

        ' The actuals sheet is rebuilt before any row is copied, so the actuals already in this
        ' file are discarded even when the source turns out to be empty.
        CreateActualsSheet()

        row = 1
        If st.Cells(row, 2).Value Is Nothing Then
            sheetname = ""
        Else
            sheetname = st.Cells(row, 2).Value.ToString
        End If
        ' Row 1 of the source counts as data only when its column 2 parses as a date; otherwise it
        ' is taken as headings and copying starts at row 2. Example: the heading 'Finish Date' is
        ' not a date, so row becomes 2.
        If Not IsDate(sheetname) Then
            row = 2
        End If

        ' maxcol ends at the first column from 15 on whose row 1 cell is empty; e.g. headings in
        ' 15 to 17 give 18. The loops below run to maxcol inclusive.
        maxcol = 15

        Do While Not st.Cells(1, maxcol).Value Is Nothing
            maxcol = maxcol + 1
        Loop

        ' The extra headings are copied only when row 1 of the source was treated as headings.
        If row <> 1 Then
            For col = 15 To maxcol


                If Not st.Cells(1, col).Value Is Nothing Then
                    EVEActualDataSheet.Cells(1, col).Value = st.Cells(1, col).Value
                End If

            Next
        End If

        newrow = 2

        ' Copying stops at the first source row whose column 2 is empty, even if rows further down
        ' hold data.
        Do While Not st.Cells(row, 2).Value Is Nothing

            ' Dates go through FormatDate; anything else in column 2 is copied unchanged.
            If IsDate(st.Cells(row, 2).Value) Then
                EVEActualDataSheet.Cells(newrow, 2).Value = FormatDate(CDate((st.Cells(row, 2).Value)))
            Else
                EVEActualDataSheet.Cells(newrow, 2).Value = st.Cells(row, 2).Value
            End If

            If Not st.Cells(row, 1).Value Is Nothing Then
                EVEActualDataSheet.Cells(newrow, 1).Value = st.Cells(row, 1).Value
            End If
            If Not st.Cells(row, 7).Value Is Nothing Then
                ' Columns 6, 7 and 8 (WBS, CA and OBS) are trimmed and passed through
                ' stripApostrophy and addApostrophe, the same treatment CopyNewEVEData gives the
                ' WBS column of the data sheet.
                EVEActualDataSheet.Cells(newrow, 7).Value = addApostrophe(Trim(stripApostrophy(st.Cells(row, 7).Value.ToString)))
            End If
            If Not st.Cells(row, 8).Value Is Nothing Then
                EVEActualDataSheet.Cells(newrow, 8).Value = addApostrophe(Trim(stripApostrophy(st.Cells(row, 8).Value.ToString)))
            End If
            If Not st.Cells(row, 6).Value Is Nothing Then
                EVEActualDataSheet.Cells(newrow, 6).Value = addApostrophe(Trim(stripApostrophy(st.Cells(row, 6).Value.ToString)))
            End If

            If Not st.Cells(row, 3).Value Is Nothing Then
                EVEActualDataSheet.Cells(newrow, 3).Value = st.Cells(row, 3).Value
            End If
            If Not st.Cells(row, 4).Value Is Nothing Then
                'Strip out any label from work.                                 
                sheetname = stripUnits(st.Cells(row, 4).Value.ToString)
                ' stripUnits removes any unit label before the numeric test. A value that then
                ' parses is rebuilt with an ' h' suffix and passed to FormatWork, so stripped text
                ' of 12 becomes FormatWork('12 h'); text that is still not numeric is copied raw.
                If Not IsNumeric(sheetname) Then
                    'unable to interprit time data
                    EVEActualDataSheet.Cells(newrow, 4).Value = st.Cells(row, 4).Value
                Else
                    EVEActualDataSheet.Cells(newrow, 4).Value = FormatWork(CDbl(stripUnits(st.Cells(row, 4).Value.ToString())) & " h")
                End If

            End If
            If Not st.Cells(row, 5).Value Is Nothing Then
                EVEActualDataSheet.Cells(newrow, 5).Value = st.Cells(row, 5).Value
            End If

            ' Extra columns keep their source column numbers in the actuals sheet.
            For col = 15 To maxcol
                If Not st.Cells(row, col).Value Is Nothing Then
                    EVEActualDataSheet.Cells(newrow, col).Value = st.Cells(row, col).Value
                End If

            Next

            row = row + 1
            newrow = newrow + 1

        Loop

        ' A book that was already open before the import stays open.
        If Not bookopen Then
            bk.Close()
        End If
        EVEActualDataSheet.Columns.AutoFit()
    End Sub

    ''' <summary>
    ''' Copy in new data
    ''' </summary>
    ''' <param name="FromSheet">the worksheet containing the new data</param>
    ''' <param name="statusDate">The account status date as a string</param>
    ''' <remarks></remarks>
    Public Sub CopyNewEVEData(ByRef FromSheet As Excel.Worksheet, Optional ByVal statusDate As String = "1/1/1900")
        ' Copies task rows from FromSheet into the data sheet, then rebuilds the headings,
        ' normalises the WBS column and sets the status date. Runs of rows with a date in column 6
        ' count as data, and short gaps between runs are skipped. The status date comes from the
        ' argument, from a date in column 1 just below the last run, or, when neither is present,
        ' from a dialog fed by a trial data load.
        Dim er As Calculation
        Dim row As Integer
        Dim desrow As Integer
        Dim lastrow As Integer
        Dim actualrow As Integer
        Dim gap As Integer
        Dim myerror As ErrorList
        Dim statusdateform As frmStausDate
        Dim options As CalculationOptions

        ' Screen updating stays off for the whole copy; both return paths below call
        ' restoreDisplayUpdates.
        setDisplayUpdates(False)

        'Find first data line

        If Not IsDate(FromSheet.Cells(1, 6).Value) Then
            ' Row 1 of the source counts as data only when its column 6 holds a date; otherwise it
            ' is a heading row.
            actualrow = 2
        Else
            actualrow = 1
        End If
        desrow = 1
        'Find last row

        Do

            ' lastrow is the first free destination row. desrow starts at 1, so the first run
            ' lands at row 2, under the headings.
            lastrow = desrow + 1

            row = actualrow
            'Does this have to be date???, what about text activities that use start?
            Do While IsDate(FromSheet.Cells(row, 6).Value)
                row = row + 1
            Loop
            row = row - 1

            ' desrow is the last destination row for this run. Example: source rows 2 to 11 with
            ' dates give row 11 and desrow 11-2+2 = 11. If the next run is source rows 14 to 18,
            ' lastrow becomes 12 and desrow 18-14+12 = 16, so the gap rows 12 and 13 are left out.
            desrow = row - actualrow + lastrow

            ' row is below actualrow when the first row checked has no date; in that case nothing
            ' is pasted on this pass.
            If row >= actualrow Then
                EVEBook.Activate()

                ' The destination rows are selected, and PasteSpecial with no arguments pastes
                ' into that selection. The book is activated first because selecting requires the
                ' active workbook.
                EVEData.Range(EVEData.Rows(lastrow), EVEData.Rows(desrow)).Select()
                FromSheet.Range(FromSheet.Rows(actualrow), FromSheet.Rows(row)).Copy()
                EVEData.PasteSpecial()
                EVEglobals.ExcelApp.CutCopyMode = False
            End If

            '21 is the max rows of checking
            gap = 1
            ' Looks up to 21 rows ahead for the next dated row. When none of the next 20 rows has
            ' a date, gap reaches 21 and the copy ends; otherwise the next run starts at row +
            ' gap. Example: rows 12 and 13 without dates and row 14 dated give gap 3 and actualrow
            ' 14.
            Do While gap <= 21 And Not IsDate(FromSheet.Cells(row + gap, 6).Value)
                gap = gap + 1
            Loop

            If gap > 20 Then
                Exit Do
            End If

            actualrow = row + gap

        Loop

        'Get stasu date once all the data has been strung in
        row = row - 1
        ' After the decrement, row + 2 is the row directly below the last dated row found. A date
        ' in its column 1 replaces the statusDate argument.
        If IsDate(FromSheet.Cells(row + 2, 1).Value) Then
            statusDate = FromSheet.Cells(row + 2, 1).Value.ToString
        End If

        'set up the new data
        PrepareDataSheet()

        'format WBS column correctly
        For li = 2 To desrow
            ' Column 33 is WBS in PrepareDataSheet's layout. desrow is the last pasted row, so
            ' each copied row is covered.
            If Not EVEData.Cells(li, 33).Value Is Nothing Then
                EVEData.Cells(li, 33).Value = addApostrophe(Trim(stripApostrophy(CStr(EVEData.Cells(li, 33).Value))))
            End If
        Next

        EVEData.Columns.AutoFit()

        'ask user for status date
        If statusDate = "1/1/1900" Then
            ' The default 1/1/1900 means no status date was given or found. A load with actuals,
            ' historical data and calculation turned off checks the new data and supplies
            ' firstdate and ActualStatusDate for the dialog; if the load reports errors, the
            ' method stops before showing the dialog.
            options = New CalculationOptions
            statusdateform = New frmStausDate
            er = New Calculation

            options.Actuals = False
            options.historical = False
            options.SupressCalculation = True

            myerror = er.LoadData(Me, options, Nothing, False)

            If myerror.HasErrors() Then
                preForm()

                MsgBox("There is a problem with the EVE data. Please use Validate Data to find and fix the errors.")

                postForm()
                restoreDisplayUpdates()
                Exit Sub
            End If

            statusdateform.Setup(Me, er.firstdate, er.ActualStatusDate)

            preForm()
            statusdateform.ShowDialog()
            postForm()
        Else
            ' CDate parses the string using the current culture before FormatDate writes the
            ' result to B2.
            ControlSheet.Range("B2").Value = FormatDate(CDate(statusDate))
        End If
        restoreDisplayUpdates()

    End Sub

    Public Sub SetStatusDate(ByVal Statusdate As Date)
        ' Writes the date as text with a four-digit year, an abbreviated month name and a
        ' two-digit day; the MMM abbreviation follows the current culture.
        EVEControl.Range("B2").Value = Statusdate.ToString("yyyy-MMM-dd")
    End Sub

    ''' <summary>
    ''' Writes the three key headings and their column formats. Column 2, headed CA, is the column
    ''' SetupBook's step 4 relabels in older historical sheets, and steps 25 and 26 test it to find
    ''' where blocks start.
    ''' </summary>
    Public Sub prepareHistoricalSheet(ByRef destsheet As Excel.Worksheet)
        destsheet.Cells(1, 1).Value = "Project"
        destsheet.Cells(1, 2).Value = "CA"
        destsheet.Cells(1, 3).Value = "Data Type"

        formatCells(destsheet.Columns(1), 32)
        formatCells(destsheet.Columns(2), 16)
        formatCells(destsheet.Columns(3), 32)
        formatCells(destsheet.Rows(1), 17)

        splitWindow(destsheet, 1, 0)

    End Sub

End Class
