' Stands in for Excel's Worksheet, PageSetup, Protection and AllowEditRanges
' (Microsoft.Office.Interop.Excel). The cells are a ClosedXML worksheet; shapes and embedded
' charts are kept as plain objects.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Class Worksheet
        Friend ReadOnly Book As Workbook
        Friend ReadOnly WS As IXLWorksheet
        Friend Selection As Range
        Friend ReadOnly ChartObjectList As New ChartObjects()
        Public ReadOnly Property Shapes As New Shapes()
        Public ReadOnly Property PageSetup As New PageSetup()
        Public ReadOnly Property Protection As New Protection()
        Public Property DisplayPageBreaks As Boolean

        Friend Sub New(book As Workbook, ws As IXLWorksheet)
            Me.Book = book
            Me.WS = ws
            ChartObjectList.Sheet = Me
        End Sub

        Public Property Name As String
            Get
                Return WS.Name
            End Get
            Set(value As String)
                WS.Name = value
            End Set
        End Property

        Public ReadOnly Property Parent As Workbook
            Get
                Return Book
            End Get
        End Property

        Public Property Visible As XlSheetVisibility
            Get
                Return If(WS.Visibility = XLWorksheetVisibility.Visible, XlSheetVisibility.xlSheetVisible, If(WS.Visibility = XLWorksheetVisibility.Hidden, XlSheetVisibility.xlSheetHidden, XlSheetVisibility.xlSheetVeryHidden))
            End Get
            Set(value As XlSheetVisibility)
                WS.Visibility = If(value = XlSheetVisibility.xlSheetVeryHidden, XLWorksheetVisibility.VeryHidden, If(value = XlSheetVisibility.xlSheetHidden, XLWorksheetVisibility.Hidden, XLWorksheetVisibility.Visible))
            End Set
        End Property

        Public Sub Activate()
            Book.Active = Me
            Book.Activate()
        End Sub

        ''' <summary>
        ''' Replace is ignored and the sheet is always activated alone, unlike Excel, where False
        ''' extends the selection.
        ''' </summary>
        Public Sub [Select](Optional Replace As Object = Nothing)
            Activate()
        End Sub

        Public Sub Delete()
            ' The sheet is removed even when it is the last visible one, unlike Excel, which
            ' refuses to delete it.
            Book.Remove(Me)
            WS.Delete()
        End Sub

        ' The copy is named as Excel names it ("Name (2)") and becomes the active sheet.
        Public Sub Copy(Optional Before As Object = Nothing, Optional After As Object = Nothing)
            Dim n = 2
            While Book.NameTaken(Name & " (" & n & ")")
                n += 1
            End While
            Dim copied As New Worksheet(Book, WS.CopyTo(Name & " (" & n & ")"))
            ' With neither Before nor After the copy goes to the end of this book here, whereas
            ' Excel puts it in a new workbook.
            Dim pos = If(IsGiven(Before), Book.SheetList.IndexOf(Before), If(IsGiven(After), Book.SheetList.IndexOf(After) + 1, Book.SheetList.Count))
            Book.SheetList.Insert(pos, copied)
            Book.SyncPositions()
            copied.Activate()
        End Sub

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, MaxRow, MaxCol, RangeKind.Cells)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Me, 1, 1, MaxRow, MaxCol, RangeKind.Rows)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 1, 1, MaxRow, MaxCol, RangeKind.Columns)
            End Get
        End Property

        ' Cell1 is an address ("A1", "B1:C4", "$B$8:$B$20,D8:D20") or a Range; with Cell2, the
        ' rectangle spanning both.
        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Return ResolveRange(Me, Cell1, Cell2)
            End Get
        End Property

        ' The sheet indexed like Range: ws(cell1, cell2).
        Default Public ReadOnly Property Item(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Return ResolveRange(Me, Cell1, Cell2)
            End Get
        End Property

        Public ReadOnly Property UsedRange As Range
            Get
                Dim used = WS.RangeUsed()
                If used Is Nothing Then Return New Range(Me, 1, 1, 1, 1, RangeKind.Cells)
                Return New Range(Me, used.FirstCell.Address.RowNumber, used.FirstCell.Address.ColumnNumber, used.LastCell.Address.RowNumber, used.LastCell.Address.ColumnNumber, RangeKind.Cells)
            End Get
        End Property

        ' Pastes the application's clipboard into Destination, or into the selection.
        Public Sub Paste(Optional Destination As Object = Nothing, Optional Link As Object = Nothing)
            Dim target = If(IsGiven(Destination), CType(Destination, Range), If(Selection, Cells(1, 1)))
            target.PasteSpecial()
        End Sub

        Public Sub PasteSpecial(Optional Format As Object = Nothing, Optional Link As Object = Nothing, Optional DisplayAsIcon As Object = Nothing, Optional IconFileName As Object = Nothing, Optional IconIndex As Object = Nothing, Optional IconLabel As Object = Nothing, Optional NoHTMLFormatting As Object = Nothing)
            ' Format and the other options are ignored; the stub pastes as Paste does.
            Paste()
        End Sub

        Public Function ChartObjects(Optional Index As Object = Nothing) As Object
            If IsGiven(Index) Then Return ChartObjectList.Item(Index)
            Return ChartObjectList
        End Function

        Public Sub Protect(Optional Password As Object = Nothing, Optional DrawingObjects As Object = Nothing, Optional Contents As Object = Nothing, Optional Scenarios As Object = Nothing, Optional UserInterfaceOnly As Object = Nothing)
            ' Only a flag is set: no argument is used and nothing is locked, unlike Excel.
            Protection.IsProtected = True
        End Sub
    End Class

    Public Class PageSetup
        Public Property LeftHeader As String = ""
        Public Property RightHeader As String = ""
        Public Property LeftFooter As String = ""
        Public Property RightFooter As String = ""
        Public Property PrintTitleRows As String = ""
        Public Property Orientation As XlPageOrientation = XlPageOrientation.xlPortrait
    End Class

    Public Class Protection
        Friend IsProtected As Boolean
        Public ReadOnly Property AllowEditRanges As New AllowEditRanges()
    End Class

    Public Class AllowEditRanges
        Private ReadOnly _ranges As New List(Of KeyValuePair(Of String, Range))
        Public Function Add(Title As String, Range As Range, Optional Password As Object = Nothing) As Object
            _ranges.Add(New KeyValuePair(Of String, Range)(Title, Range))
            ' Returns Nothing, unlike Excel, which returns the new AllowEditRange.
            Return Nothing
        End Function
    End Class

End Namespace
