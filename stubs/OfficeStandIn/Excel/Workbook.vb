' Stands in for Excel's Workbook (and _Workbook), Sheets, Window and ServerViewableItems
' (Microsoft.Office.Interop.Excel). A workbook's cells live in a ClosedXML XLWorkbook; its sheet
' list keeps worksheets and chart sheets in tab order.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Interface _Workbook
        Sub Activate()
    End Interface

    Public Class Workbook
        Implements _Workbook
        Friend ReadOnly App As Application
        Friend ReadOnly Book As XLWorkbook
        Friend ReadOnly SheetList As New List(Of Object)
        Friend ReadOnly SheetCounter As New Dictionary(Of String, Integer) From {{"Sheet", 0}, {"Chart", 0}}
        Private _name As String
        Private ReadOnly _window As Window

        Public ReadOnly Property Worksheets As Sheets
        Public ReadOnly Property Sheets As Sheets
        Public ReadOnly Property Charts As Sheets
        Public ReadOnly Property ServerViewableItems As New ServerViewableItems()
        Friend Active As Object

        Public ReadOnly Property ActiveSheet As Object
            Get
                Return Active
            End Get
        End Property

        Friend Sub New(app As Application, book As XLWorkbook, name As String)
            Me.App = app
            Me.Book = book
            _name = name
            Worksheets = New Sheets(Me, 1)
            Sheets = New Sheets(Me, 0)
            Charts = New Sheets(Me, 2)
            _window = New Window(Me)
            For Each ws In book.Worksheets.OrderBy(Function(w) w.Position)
                SheetList.Add(New Worksheet(Me, ws))
            Next
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property

        Public Sub Activate() Implements _Workbook.Activate
            App.ActiveBook = Me
        End Sub

        Public Sub Close(Optional SaveChanges As Object = Nothing, Optional Filename As Object = Nothing)
            App.Workbooks.Books.Remove(Me)
            If App.ActiveBook Is Me Then App.ActiveBook = If(App.Workbooks.Books.Count = 0, Nothing, App.Workbooks.Books(App.Workbooks.Books.Count - 1))
            Book.Dispose()
        End Sub

        ' Excel's Windows collection is replaced by this indexed property: a type named Windows in
        ' this namespace would hide System.Windows.Forms in files that import the namespace.
        Public ReadOnly Property Windows(Optional Index As Object = Nothing) As Window
            Get
                Return _window
            End Get
        End Property

        ' Writes the book as .xlsx; an http(s) address receives the file by HTTP PUT. ClosedXML
        ' builds each later save from the stream it saved to last, so that stream stays open.
        Public Sub SaveAs(Filename As String, Optional FileFormat As Object = Nothing)
            Dim uri As Uri = Nothing
            Dim ms As New IO.MemoryStream()
            SaveBook(ms)
            If Uri.TryCreate(Filename, UriKind.Absolute, uri) AndAlso (uri.Scheme = "http" OrElse uri.Scheme = "https") Then
                Using client As New Net.WebClient()
                    client.UseDefaultCredentials = True
                    client.UploadData(uri, "PUT", ms.ToArray())
                End Using
                _name = IO.Path.GetFileName(uri.LocalPath)
            Else
                IO.File.WriteAllBytes(Filename, ms.ToArray())
                _name = IO.Path.GetFileName(Filename)
            End If
        End Sub

        ' Under .NET Framework ClosedXML writes numbers with 15 significant digits; Excel keeps
        ' every digit of a double, so each number is written again in round-trip form.
        Private Sub SaveBook(stream As IO.Stream)
            Book.SaveAs(stream)
            Using doc = DocumentFormat.OpenXml.Packaging.SpreadsheetDocument.Open(stream, True)
                For Each sheet In doc.WorkbookPart.Workbook.Descendants(Of DocumentFormat.OpenXml.Spreadsheet.Sheet)()
                    Dim ws = Book.Worksheet(sheet.Name.Value)
                    Dim part = CType(doc.WorkbookPart.GetPartById(sheet.Id.Value), DocumentFormat.OpenXml.Packaging.WorksheetPart)
                    For Each c In part.Worksheet.Descendants(Of DocumentFormat.OpenXml.Spreadsheet.Cell)()
                        If c.CellFormula IsNot Nothing OrElse Not ws.Cell(c.CellReference.Value).Value.IsNumber Then Continue For
                        c.CellValue.Text = ws.Cell(c.CellReference.Value).Value.GetNumber().ToString("G17", Globalization.CultureInfo.InvariantCulture)
                    Next
                Next
            End Using
        End Sub

        ' ClosedXML keeps only worksheets: their positions follow the tab order.
        Friend Sub SyncPositions()
            Dim pos = 1
            For Each s In SheetList
                If TypeOf s Is Worksheet Then
                    CType(s, Worksheet).WS.Position = pos
                    pos += 1
                End If
            Next
        End Sub

        Friend Function NameTaken(name As String) As Boolean
            For Each s In SheetList
                If String.Equals(SheetName(s), name, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        Friend Shared Function SheetName(sheet As Object) As String
            Return If(TypeOf sheet Is Worksheet, DirectCast(sheet, Worksheet).Name, DirectCast(sheet, Chart).Name)
        End Function

        Friend Sub Remove(sheet As Object)
            SheetList.Remove(sheet)
            If Active Is sheet Then Active = If(SheetList.Count = 0, Nothing, SheetList(0))
        End Sub
    End Class

    ' Worksheets (kind 1), Charts (kind 2) or all Sheets (kind 0) of a workbook, in tab order.
    Public Class Sheets
        Implements IEnumerable
        Private ReadOnly _book As Workbook
        Private ReadOnly _kind As Integer

        Friend Sub New(book As Workbook, kind As Integer)
            _book = book
            _kind = kind
        End Sub

        Private Function List() As List(Of Object)
            Return _book.SheetList.FindAll(Function(s) _kind = 0 OrElse (_kind = 1) = (TypeOf s Is Worksheet))
        End Function

        Default Public ReadOnly Property Item(Index As Object) As Object
            Get
                Dim l = List()
                If TypeOf Index Is String Then
                    For Each s In l
                        If String.Equals(Workbook.SheetName(s), CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return s
                    Next
                    Throw New ArgumentException("No sheet is named " & CStr(Index) & ".")
                End If
                Return l(CInt(Index) - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return List().Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List().GetEnumerator()
        End Function

        ' Excel puts a new sheet before the active one when neither Before nor After is given;
        ' the new sheet becomes the active one.
        Public Function Add(Optional Before As Object = Nothing, Optional After As Object = Nothing, Optional Count As Object = Nothing, Optional Type As Object = Nothing) As Object
            Dim sheet As Object = Nothing
            For i = 1 To If(IsGiven(Count), CInt(Count), 1)
                Dim prefix = If(_kind = 2, "Chart", "Sheet")
                Do
                    _book.SheetCounter(prefix) += 1
                Loop While _book.NameTaken(prefix & _book.SheetCounter(prefix))
                If _kind = 2 Then
                    sheet = New Chart(_book, prefix & _book.SheetCounter(prefix))
                Else
                    sheet = New Worksheet(_book, _book.Book.AddWorksheet(prefix & _book.SheetCounter(prefix)))
                End If
                Dim pos As Integer
                If IsGiven(Before) Then
                    pos = _book.SheetList.IndexOf(Before)
                ElseIf IsGiven(After) Then
                    pos = _book.SheetList.IndexOf(After) + 1
                Else
                    pos = Math.Max(0, _book.SheetList.IndexOf(_book.ActiveSheet))
                End If
                _book.SheetList.Insert(pos, sheet)
                _book.Active = sheet
            Next
            _book.SyncPositions()
            Return sheet
        End Function
    End Class

    ' The book's window: freezing panes and gridlines apply to the active sheet, as in Excel.
    Public Class Window
        Private ReadOnly _book As Workbook
        Private _freeze As Boolean

        Friend Sub New(book As Workbook)
            _book = book
        End Sub

        Private ReadOnly Property Sheet As Worksheet
            Get
                Return TryCast(_book.ActiveSheet, Worksheet)
            End Get
        End Property

        ' Freezes the rows above and the columns left of the active sheet's selected cell.
        Public Property FreezePanes As Boolean
            Get
                Return _freeze
            End Get
            Set(value As Boolean)
                _freeze = value
                If Sheet Is Nothing Then Return
                If Not value Then
                    Sheet.WS.SheetView.Freeze(0, 0)
                ElseIf Sheet.Selection IsNot Nothing Then
                    Sheet.WS.SheetView.Freeze(Sheet.Selection.Row - 1, Sheet.Selection.Column - 1)
                End If
            End Set
        End Property

        Public Property DisplayGridlines As Boolean
            Get
                Return Sheet Is Nothing OrElse Sheet.WS.ShowGridLines
            End Get
            Set(value As Boolean)
                If Sheet IsNot Nothing Then Sheet.WS.ShowGridLines = value
            End Set
        End Property

        Public Sub Activate()
            _book.Activate()
        End Sub
    End Class

    ' Publishing to Excel Services: only ever reached with a SharePoint destination.
    Public Class ServerViewableItems
        Private ReadOnly _items As New List(Of Object)
        Public Function Add(Obj As Object) As Object
            _items.Add(Obj)
            Return Obj
        End Function
    End Class

End Namespace
