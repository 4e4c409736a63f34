' Stands in for Excel's drawing objects (Microsoft.Office.Interop.Excel): Shapes, Shape,
' LineFormat, FillFormat and ColorFormat. Shapes keep their name, place and styling; nothing is
' drawn. An embedded chart appears among its sheet's shapes as "Chart N".
Namespace Microsoft.Office.Interop.Excel

    Public Class Shapes
        Friend ReadOnly Items As New List(Of Shape)

        Private Function Added(kind As String, left As Double, top As Double, width As Double, height As Double) As Shape
            Dim s As New Shape(kind & " " & (Items.Count + 1), left, top, width, height)
            Items.Add(s)
            Return s
        End Function

        Public Function AddShape(Type As Object, Left As Single, Top As Single, Width As Single, Height As Single) As Shape
            ' Any type but the oval and isosceles triangle is named "Rectangle" here, while Excel
            ' names a shape after its type.
            Return Added(If(CInt(Type) = 9, "Oval", If(CInt(Type) = 7, "Isosceles Triangle", "Rectangle")), Left, Top, Width, Height)
        End Function

        Public Function AddLine(BeginX As Single, BeginY As Single, EndX As Single, EndY As Single) As Shape
            Return Added("Straight Connector", Math.Min(BeginX, EndX), Math.Min(BeginY, EndY), Math.Abs(EndX - BeginX), Math.Abs(EndY - BeginY))
        End Function

        ''' <summary>
        ''' Orientation is ignored here; in Excel it sets the text direction.
        ''' </summary>
        Public Function AddTextbox(Orientation As Object, Left As Single, Top As Single, Width As Single, Height As Single) As Shape
            Return Added("TextBox", Left, Top, Width, Height)
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Function Item(Index As Object) As Shape
            ' A name that matches no shape gives Nothing here, unlike Excel, which throws.
            If TypeOf Index Is String Then Return Items.Find(Function(s) s.Name = CStr(Index))
            Return Items(CInt(Index) - 1)
        End Function
    End Class

    Public Class Shape
        Public Property Name As String
        Public Property Left As Double
        Public Property Top As Double
        Public Property Width As Double
        Public Property Height As Double
        Public Property Visible As Object = True
        Public ReadOnly Property Line As New LineFormat()
        Public ReadOnly Property Fill As New FillFormat()
        Friend ZOrderCmd As Object, FlipCmd As Object

        Friend Sub New(name As String, left As Double, top As Double, width As Double, height As Double)
            Me.Name = name
            Me.Left = left
            Me.Top = top
            Me.Width = width
            Me.Height = height
        End Sub

        Public Sub ZOrder(ZOrderCmd As Object)
            Me.ZOrderCmd = ZOrderCmd
        End Sub

        Public Sub Flip(FlipCmd As Object)
            Me.FlipCmd = FlipCmd
        End Sub
    End Class

    Public Class ColorFormat
        Public Property RGB As Integer
        Public Property SchemeColor As Integer
    End Class

    Public Class LineFormat
        Public Property Visible As Object = True
        Public Property Weight As Single = 0.75
        Public Property DashStyle As Object = 1
        Public ReadOnly Property ForeColor As New ColorFormat()
    End Class

    Public Class FillFormat
        Public Property Visible As Object = True
        Public Property Pattern As Object
        Public ReadOnly Property ForeColor As New ColorFormat()
        Public ReadOnly Property BackColor As New ColorFormat()

        Public Sub Solid()
            Pattern = Nothing
        End Sub

        Public Sub Patterned(Pattern As Object)
            Me.Pattern = Pattern
        End Sub
    End Class

End Namespace
