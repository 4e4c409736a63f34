' Stands in for Excel's Application object, its Workbooks collection and WorksheetFunction
' (Microsoft.Office.Interop.Excel). Workbook data lives in ClosedXML workbooks; the application
' keeps the books, the active one, the clipboard and the state the add-in reads back.
Imports System.Windows.Forms

Namespace Microsoft.Office.Interop.Excel

    Public Class Application
        Public ReadOnly Property Workbooks As Workbooks
        Public ReadOnly Property WorksheetFunction As WorksheetFunction
        ''' <summary>
        ''' These four settings are only stored and read back. Nothing here redraws, prompts,
        ''' changes the pointer or recalculates because of them, as Excel does.
        ''' </summary>
        Public Property ScreenUpdating As Boolean = True
        Public Property DisplayAlerts As Boolean = True
        Public Property Cursor As XlMousePointer = XlMousePointer.xlDefault
        Public Property Calculation As XlCalculation = XlCalculation.xlCalculationAutomatic
        Friend ActiveBook As Workbook
        Friend Clipboard As Range

        Public Sub New()
            Workbooks = New Workbooks(Me)
            WorksheetFunction = New WorksheetFunction()
        End Sub

        Public ReadOnly Property Version As String
            Get
                ' Fixed, whereas Excel reports the version that is running.
                Return "16.0"
            End Get
        End Property

        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                Return ActiveBook
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Object
            Get
                Return If(ActiveBook Is Nothing, Nothing, ActiveBook.ActiveSheet)
            End Get
        End Property

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return ActiveBook.Worksheets
            End Get
        End Property

        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Return CType(ActiveSheet, Worksheet).Range(Cell1, Cell2)
            End Get
        End Property

        ' False (or 0) empties the clipboard; Excel reads back xlCopy (1) while something is copied.
        Public Property CutCopyMode As Object
            Get
                Return If(Clipboard Is Nothing, CObj(False), CObj(1))
            End Get
            Set(value As Object)
                If Not CBool(value) Then Clipboard = Nothing
            End Set
        End Property

        ' The filter is Excel's "Description,pattern,Description,pattern"; returns the path, or False.
        Public Function GetOpenFilename(Optional FileFilter As Object = Nothing, Optional FilterIndex As Object = Nothing, Optional Title As Object = Nothing, Optional ButtonText As Object = Nothing, Optional MultiSelect As Object = Nothing) As Object
            ' FilterIndex, ButtonText and MultiSelect are ignored, so only one path or False is
            ' returned. Excel returns an array of paths when MultiSelect is True.
            Using dlg As New OpenFileDialog()
                If IsGiven(FileFilter) Then
                    Dim parts = CStr(FileFilter).Split(","c)
                    Dim pairs As New List(Of String)
                    For i = 0 To parts.Length - 2 Step 2
                        pairs.Add(parts(i).Trim() & "|" & parts(i + 1).Trim())
                    Next
                    dlg.Filter = String.Join("|", pairs)
                End If
                If IsGiven(Title) Then dlg.Title = CStr(Title)
                If dlg.ShowDialog() = DialogResult.OK Then Return dlg.FileName
            End Using
            Return False
        End Function
    End Class

    Public Class Workbooks
        Implements IEnumerable
        Friend ReadOnly App As Application
        Friend ReadOnly Books As New List(Of Workbook)

        Friend Sub New(app As Application)
            Me.App = app
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As Workbook
            Get
                If TypeOf Index Is String Then
                    Dim found = Books.Find(Function(b) String.Equals(b.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If found Is Nothing Then Throw New ArgumentException("No open workbook is named " & CStr(Index) & ".")
                    Return found
                End If
                Return Books(CInt(Index) - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Books.Count
            End Get
        End Property

        ' A new book holds Sheet1 to Sheet3, as Excel's default template gives.
        Public Function Add(Optional Template As Object = Nothing) As Workbook
            ' The lowest free number is reused, so closing Book2 and then adding gives Book2
            ' again, whereas Excel keeps counting up. Template is ignored.
            Dim n = 1
            While Books.Exists(Function(b) b.Name = "Book" & n)
                n += 1
            End While
            Dim wb As New Workbook(App, New ClosedXML.Excel.XLWorkbook(), "Book" & n)
            For i = 1 To 3
                wb.Worksheets.Add(After:=If(i = 1, Nothing, wb.Worksheets(i - 1)))
            Next
            wb.Active = wb.Worksheets(1)
            Books.Add(wb)
            wb.Activate()
            Return wb
        End Function

        ' .xlsx and .xlsm through ClosedXML; .xls (values only) through ExcelDataReader.
        Public Function Open(Filename As String, Optional UpdateLinks As Object = Nothing, Optional [ReadOnly] As Object = Nothing) As Workbook
            ' UpdateLinks and ReadOnly are ignored. A file with the same name as an open workbook
            ' is added as a second book, whereas Excel refuses to open two workbooks of the same
            ' name.
            Dim book As ClosedXML.Excel.XLWorkbook
            If Filename.EndsWith(".xls", StringComparison.OrdinalIgnoreCase) Then
                book = ReadXls(Filename)
            ElseIf Filename.EndsWith(".xlsx", StringComparison.OrdinalIgnoreCase) OrElse Filename.EndsWith(".xlsm", StringComparison.OrdinalIgnoreCase) Then
                book = New ClosedXML.Excel.XLWorkbook(Filename)
            Else
                Throw New NotSupportedException("This stand-in for Excel opens .xlsx, .xlsm and .xls workbooks only: " & Filename)
            End If
            Dim wb As New Workbook(App, book, IO.Path.GetFileName(Filename))
            wb.Active = wb.Sheets(1)
            Books.Add(wb)
            wb.Activate()
            Return wb
        End Function

        Private Shared Function ReadXls(filename As String) As ClosedXML.Excel.XLWorkbook
            Dim book As New ClosedXML.Excel.XLWorkbook()
            Using stream = IO.File.Open(filename, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                Using reader = ExcelDataReader.ExcelReaderFactory.CreateBinaryReader(stream)
                    Do
                        Dim ws = book.AddWorksheet(reader.Name)
                        If reader.VisibleState = "hidden" Then ws.Visibility = ClosedXML.Excel.XLWorksheetVisibility.Hidden
                        If reader.VisibleState = "veryhidden" Then ws.Visibility = ClosedXML.Excel.XLWorksheetVisibility.VeryHidden
                        While reader.Read()
                            For c = 0 To reader.FieldCount - 1
                                Dim v = reader.GetValue(c)
                                If TypeOf v Is String Then
                                    ws.Cell(reader.Depth + 1, c + 1).Value = CStr(v)
                                ElseIf v IsNot Nothing Then
                                    Range.WriteCell(ws.Cell(reader.Depth + 1, c + 1), v)
                                End If
                            Next
                        End While
                    Loop While reader.NextResult()
                End Using
            End Using
            Return book
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Books.ToArray().GetEnumerator()
        End Function
    End Class

    Public Class WorksheetFunction
        Public Function Max(Arg1 As Range) As Double
            Dim nums = Arg1.Numbers()
            Return If(nums.Count = 0, 0, nums.Max())
        End Function

        Public Function Min(Arg1 As Range) As Double
            Dim nums = Arg1.Numbers()
            Return If(nums.Count = 0, 0, nums.Min())
        End Function
    End Class

    Friend Module Args
        ' An optional argument counts as omitted when it is Nothing or Missing.Value.
        Friend Function IsGiven(arg As Object) As Boolean
            Return arg IsNot Nothing AndAlso Not TypeOf arg Is System.Reflection.Missing
        End Function
    End Module

End Namespace
