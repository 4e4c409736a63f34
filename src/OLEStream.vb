''' <summary>
''' One stream of a compound file, read whole into memory and read through MPPDataStorage.
''' </summary>
Friend Class OLEStream
    Inherits MPPDataStorage

    Public Sub New(ByVal NewData() As Byte)
        MyBase.New(NewData)
    End Sub
End Class
