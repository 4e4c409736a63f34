' Stands in for Excel's add-in host: makes the stand-in Excel Application, starts the add-in as
' the add-in runtime does, and shows one window with the ribbon the add-in returned, the open
' workbooks and the cells of the active sheet. Closing the window shuts the add-in down.
' Command line: EVEngineHost.exe [workbook.xlsx]
Imports System.ComponentModel.Design
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Tools.Ribbon

Public Class HostForm
    Inherits Form

    Private ReadOnly excelApp As Excel.Application
    Private ReadOnly addIn As EVEngine.ThisAddIn
    Private WithEvents books As New ListBox With {.Dock = DockStyle.Left, .Width = 180}
    Private WithEvents sheets As New ComboBox With {.Dock = DockStyle.Top, .DropDownStyle = ComboBoxStyle.DropDownList}
    Private WithEvents grid As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersWidth = 60}
    Private showing As Boolean
    Private shownSheet As Excel.Worksheet

    <STAThread>
    Public Shared Sub Main(args As String())
        ' Excel runs under the user's regional settings; with none (the invariant culture), en-US.
        If Globalization.CultureInfo.CurrentCulture.Name = "" Then Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Dim excelApp As New Excel.Application
        If args.Length > 0 Then excelApp.Workbooks.Open(IO.Path.GetFullPath(args(0)))
        Dim services As New ServiceContainer
        services.AddService(GetType(Excel.Application), excelApp)
        Dim addIn As New EVEngine.ThisAddIn(New Microsoft.Office.Tools.Excel.ApplicationFactory, services)
        Dim ribbon = DirectCast(addIn.RunStartup(), RibbonManager)
        For Each r As RibbonBase In ribbon.Ribbons
            r.PerformLoad()
        Next
        ' An exception that escapes an event handler is shown and the window stays, as .NET does.
        AddHandler Application.ThreadException, Sub(sender, e) MessageBox.Show(e.Exception.ToString(), "EVEngine Host")
        Application.Run(New HostForm(excelApp, addIn, ribbon))
    End Sub

    Private Sub New(excelApp As Excel.Application, addIn As EVEngine.ThisAddIn, ribbon As RibbonManager)
        Me.excelApp = excelApp
        Me.addIn = addIn
        Size = New Size(1200, 760)
        Dim tabs As New TabControl With {.Dock = DockStyle.Top, .Height = 175}
        For Each r As RibbonBase In ribbon.Ribbons
            For Each ribbonTab In r.Tabs
                Dim groups As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False, .AutoScroll = True}
                For Each group In ribbonTab.Groups
                    If Not group.Visible Then Continue For
                    Dim box As New GroupBox With {.Text = group.Label, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
                    Dim buttons As New FlowLayoutPanel With {.Location = New Point(4, 18), .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .FlowDirection = FlowDirection.TopDown}
                    ' Each group item is converted to RibbonButton, so a group holding any other
                    ' kind of ribbon control throws here, whereas Excel's ribbon shows every kind.
                    ' A button's Visible and Enabled are not read, so hidden or disabled buttons
                    ' still appear and can be clicked.
                    For Each button As RibbonButton In group.Items
                        Dim shown As New Button With {.Text = button.Label, .AutoSize = True}
                        AddHandler shown.Click, Sub() RunJob(button)
                        buttons.Controls.Add(shown)
                    Next
                    box.Controls.Add(buttons)
                    groups.Controls.Add(box)
                Next
                Dim page As New TabPage(ribbonTab.Label)
                page.Controls.Add(groups)
                tabs.TabPages.Add(page)
            Next
        Next
        Dim file As New ToolStripMenuItem("&File")
        file.DropDownItems.Add("&New", Nothing, Sub() ChangeBooks(Sub() excelApp.Workbooks.Add()))
        file.DropDownItems.Add("&Open...", Nothing, Sub() ChangeBooks(AddressOf OpenBook))
        file.DropDownItems.Add("Save &As...", Nothing, Sub() ChangeBooks(AddressOf SaveBookAs))
        ' Close discards the workbook's changes without asking, unlike Excel, which offers to save
        ' them.
        file.DropDownItems.Add("&Close", Nothing, Sub() ChangeBooks(Sub() excelApp.ActiveWorkbook?.Close(False)))
        MainMenuStrip = New MenuStrip
        MainMenuStrip.Items.Add(file)
        Controls.AddRange({grid, sheets, books, tabs, MainMenuStrip})
        ShowBooks()
    End Sub

    Private Sub RunJob(button As RibbonButton)
        ChangeBooks(AddressOf button.PerformClick)
    End Sub

    Private Sub ChangeBooks(change As Action)
        change()
        ShowBooks()
    End Sub

    Private Sub OpenBook()
        Using dialog As New OpenFileDialog With {.Filter = "Excel workbook (*.xlsx)|*.xlsx"}
            If dialog.ShowDialog(Me) = DialogResult.OK Then excelApp.Workbooks.Open(dialog.FileName)
        End Using
    End Sub

    Private Sub SaveBookAs()
        If excelApp.ActiveWorkbook Is Nothing Then Return
        Using dialog As New SaveFileDialog With {.Filter = "Excel workbook (*.xlsx)|*.xlsx"}
            If dialog.ShowDialog(Me) = DialogResult.OK Then excelApp.ActiveWorkbook.SaveAs(dialog.FileName)
        End Using
    End Sub

    ''' <summary>Lists the open workbooks and the sheets of the active one, and shows its active sheet.</summary>
    Private Sub ShowBooks()
        showing = True
        books.Items.Clear()
        sheets.Items.Clear()
        Dim active = excelApp.ActiveWorkbook
        For Each book As Excel.Workbook In excelApp.Workbooks
            books.Items.Add(book.Name)
        Next
        If active IsNot Nothing Then
            books.SelectedItem = active.Name
            ' Only worksheets are listed and shown, while Excel's sheet tabs also show chart
            ' sheets. When a chart sheet is active, the grid here stays empty.
            For Each sheet As Excel.Worksheet In active.Worksheets
                sheets.Items.Add(sheet.Name)
            Next
            sheets.SelectedItem = TryCast(active.ActiveSheet, Excel.Worksheet)?.Name
        End If
        Text = "EVEngine Host" & If(active Is Nothing, "", " - " & active.Name)
        ShowCells()
    End Sub

    ''' <summary>
    ''' Fills the grid with the used range of the active sheet and a margin of empty cells; the
    ''' same sheet shown again keeps its scroll position and current cell.
    ''' </summary>
    Private Sub ShowCells()
        showing = True
        Dim top = grid.FirstDisplayedScrollingRowIndex
        Dim current = grid.CurrentCellAddress
        grid.Rows.Clear()
        grid.Columns.Clear()
        Dim sheet = TryCast(excelApp.ActiveSheet, Excel.Worksheet)
        If sheet IsNot Nothing Then
            Dim used = sheet.UsedRange
            Dim lastRow = used.Row + used.Rows.Count + 20
            Dim lastColumn = used.Column + used.Columns.Count + 5
            ' Only values are read, so formulas, number formats and styles do not appear, unlike
            ' in Excel's own grid.
            Dim values = sheet.Range(sheet.Cells(1, 1), sheet.Cells(lastRow, lastColumn)).Value
            For c = 1 To lastColumn
                grid.Columns(grid.Columns.Add(ColumnName(c), ColumnName(c))).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            grid.Rows.Add(lastRow)
            For r = 1 To lastRow
                grid.Rows(r - 1).HeaderCell.Value = CStr(r)
                For c = 1 To lastColumn
                    grid(c - 1, r - 1).Value = values(r, c)
                Next
            Next
            If sheet Is shownSheet AndAlso current.Y >= 0 AndAlso current.Y < lastRow AndAlso current.X < lastColumn Then
                grid.CurrentCell = grid(current.X, current.Y)
                If top < lastRow Then grid.FirstDisplayedScrollingRowIndex = top
            End If
        End If
        shownSheet = sheet
        showing = False
    End Sub

    Private Shared Function ColumnName(column As Integer) As String
        ColumnName = ""
        Do While column > 0
            ColumnName = Chr(65 + (column - 1) Mod 26) & ColumnName
            column = (column - 1) \ 26
        Loop
    End Function

    Private Sub books_SelectedIndexChanged(sender As Object, e As EventArgs) Handles books.SelectedIndexChanged
        If Not showing Then ChangeBooks(Sub() excelApp.Workbooks(books.SelectedItem).Activate())
    End Sub

    Private Sub sheets_SelectedIndexChanged(sender As Object, e As EventArgs) Handles sheets.SelectedIndexChanged
        If Not showing Then ChangeBooks(Sub() excelApp.ActiveWorkbook.Worksheets(sheets.SelectedItem).Activate())
    End Sub

    ''' <summary>An edited cell is written to the sheet as Excel would, then the sheet is shown again.</summary>
    Private Sub grid_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles grid.CellValueChanged
        If showing Then Return
        Dim text = CStr(grid(e.ColumnIndex, e.RowIndex).Value)
        CType(excelApp.ActiveSheet, Excel.Worksheet).Cells(e.RowIndex + 1, e.ColumnIndex + 1).Value = If(text = "", Nothing, text)
        BeginInvoke(New Action(AddressOf ShowCells))
    End Sub

    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
        ' The add-in is shut down without closing the workbooks or asking to save them, so unsaved
        ' changes are lost, whereas Excel asks before it exits.
        addIn.RunShutdown()
        MyBase.OnFormClosed(e)
    End Sub

End Class
