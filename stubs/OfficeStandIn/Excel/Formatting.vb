' Stands in for Excel's formatting objects (Microsoft.Office.Interop.Excel): Font, Interior,
' Borders, Border and Characters. A cell range's font and fill colour index go to its ClosedXML
' style; the rest is presentation and is only kept.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Class Font
        Private ReadOnly _range As Range
        Private _bold As Object = False, _size As Object = 11.0, _color As Object = 0
        Public Property FontStyle As Object = "Regular"
        Public Property Underline As Object = XlUnderlineStyle.xlUnderlineStyleNone
        Public Property ColorIndex As Object = XlColorIndex.xlColorIndexAutomatic

        Friend Sub New(Optional range As Range = Nothing)
            _range = range
        End Sub

        Private Sub Apply(act As Action(Of IXLFont))
            If _range IsNot Nothing Then
                For Each st In _range.Styles()
                    act(st.Font)
                Next
            End If
        End Sub

        Public Property Bold As Object
            Get
                ' Reads the first cell only, whereas Excel returns null for a range with mixed
                ' bold.
                Return If(_range Is Nothing, _bold, _range.TopStyle.Font.Bold)
            End Get
            Set(value As Object)
                _bold = CBool(value)
                Apply(Sub(f) f.Bold = CBool(value))
            End Set
        End Property

        Public Property Size As Object
            Get
                Return If(_range Is Nothing, _size, _range.TopStyle.Font.FontSize)
            End Get
            Set(value As Object)
                _size = CDbl(value)
                Apply(Sub(f) f.FontSize = CDbl(value))
            End Set
        End Property

        ' An OLE colour: &HBBGGRR.
        Public Property Color As Object
            Get
                ' Gives the colour last set through this object, not the cells' font colour as
                ' Excel does, so a fresh Range.Font reads 0.
                Return _color
            End Get
            Set(value As Object)
                _color = CInt(value)
                Apply(Sub(f) f.FontColor = XLColor.FromColor(Drawing.ColorTranslator.FromOle(CInt(value))))
            End Set
        End Property
    End Class

    ' ColorIndex is kept in the cells' fill (Excel's index n is the file's indexed colour n + 7):
    ' the add-in reads it back (6 marks an editable cell).
    Public Class Interior
        Private ReadOnly _range As Range
        Private _colorIndex As Object = XlColorIndex.xlColorIndexNone
        Public Property Color As Object = 16777215

        Friend Sub New(Optional range As Range = Nothing)
            _range = range
        End Sub

        Public Property ColorIndex As Object
            Get
                If _range Is Nothing Then Return _colorIndex
                Dim fill = _range.TopStyle.Fill.BackgroundColor
                Return If(fill.ColorType = XLColorType.Indexed AndAlso fill.Indexed > 7, CObj(fill.Indexed - 7), XlColorIndex.xlColorIndexNone)
            End Get
            Set(value As Object)
                _colorIndex = value
                ' A negative index such as xlColorIndexNone leaves the fill as it was, whereas
                ' Excel removes the fill.
                If _range Is Nothing OrElse CInt(value) < 0 Then Return
                For Each st In _range.Styles()
                    st.Fill.BackgroundColor = XLColor.FromIndex(CInt(value) + 7)
                Next
            End Set
        End Property
        Public Property Pattern As Object = 1
        Public Property PatternColorIndex As Object = XlColorIndex.xlColorIndexAutomatic
        Public Property ThemeColor As Object = 0
        Public Property TintAndShade As Object = 0
    End Class

    Public Class Border
        Public Property LineStyle As Object = XlLineStyle.xlLineStyleNone
        Public Property Weight As Object = XlBorderWeight.xlThin
        Public Property Color As Object = 0
        Public Property ColorIndex As Object = XlColorIndex.xlColorIndexAutomatic
    End Class

    ' Borders(index) gives one edge; LineStyle and the rest set all edges at once.
    Public Class Borders
        Inherits Border
        Private ReadOnly _edges As New Dictionary(Of Integer, Border)

        Default Public ReadOnly Property Item(Index As XlBordersIndex) As Border
            Get
                If Not _edges.ContainsKey(Index) Then _edges(Index) = New Border()
                Return _edges(Index)
            End Get
        End Property
    End Class

    Public Class Characters
        Public Property Text As String = ""
        Public ReadOnly Property Font As New Font()
    End Class

End Namespace
