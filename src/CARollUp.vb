''' <summary>
''' Holds one rollup rule and applies it to a string with Rollup. The rule is a method plus one or
''' two 1-based character positions. A Set call chooses the method and positions; a new instance
''' returns strings unchanged. Start keeps the first position1 characters, Finish keeps the last
''' position1 characters, and Middle keeps characters position1 through position2 inclusive. With 2
''' and 4, "ABCDEFG" becomes "BCD". Only a Middle rule reads position2, so a value left from an
''' earlier SetMiddleRollup is ignored.
''' </summary>
Friend Class CARollUp
    Protected myMethod As RollupMethod
    Protected myPosition1 As Integer
    Protected myPosition2 As Integer

    Public Enum RollupMethod
        rollupNone = 0
        StartRollUp = 1
        FinishRollUp = 2
        MiddleRollUp = 3
    End Enum

    Public ReadOnly Property method() As RollupMethod
        Get
            Return myMethod
        End Get
    End Property
    Public ReadOnly Property position1() As Integer
        Get
            Return myPosition1

        End Get
    End Property
    Public ReadOnly Property position2() As Integer
        Get
            Return myPosition2

        End Get
    End Property
    Public Sub SetStartRollup(ByVal position As Integer)
        myMethod = RollupMethod.StartRollUp
        myPosition1 = position
    End Sub
    Public Sub SetEndRollup(ByVal position As Integer)
        myMethod = RollupMethod.FinishRollUp
        myPosition1 = position
    End Sub
    Public Sub SetMiddleRollup(ByVal start As Integer, ByVal finish As Integer)
        myMethod = RollupMethod.MiddleRollUp
        myPosition1 = start
        myPosition2 = finish
    End Sub

    Public Function Rollup(ByVal origional As String) As String
        Dim myStart As Integer = position1
        Dim myFinish As Integer = position2
        Select Case myMethod
            Case RollupMethod.StartRollUp
                Return Left(origional, myStart)
            Case RollupMethod.FinishRollUp
                Return Right(origional, myStart)
            Case RollupMethod.MiddleRollUp
                Return Mid(origional, myStart, myFinish - myStart + 1)
            Case Else
                Return origional
        End Select

    End Function

    Public Sub New()
        myMethod = RollupMethod.rollupNone
    End Sub
End Class
