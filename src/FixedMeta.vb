''' <summary>
''' Class which reads the index of the Fixed Data
''' </summary> 
''' <remarks>Has logic to read the index in which data is stored. Because of the way it was defined the Index is
''' store inside the data.
''' </remarks>
Friend Class FixedMeta
    ''' <summary>
    ''' Holds one fixed-size storage per index entry, in file order.
    ''' </summary>
    Protected myStream As OLEStream
    Protected index As ArrayList
    Protected myRecLen As Integer
    Protected count As Integer

    Sub New(ByVal dataStream As OLEStream, ByVal recLen As Integer)
        MyClass.New()
        myRecLen = recLen
        myStream = dataStream
    End Sub

    ''' <summary>
    ''' Reads from the stream's current cursor. Four integers come first, the third being the entry
    ''' count, then count entries of myRecLen bytes each. A second call appends the entries again.
    ''' </summary>
    Public Sub loadIndex()
        Dim tableSizeMaybe As Integer
        Dim i As Integer

        myStream.readInteger()
        tableSizeMaybe = myStream.readInteger()

        count = myStream.readInteger()
        myStream.readInteger()
        For i = 0 To count - 1
            index.Add(myStream.readDataStorage(myRecLen))
        Next
    End Sub

    Public Function EntryCount() As Integer
        Return count
    End Function

    Public Function GetMetaForentry(ByVal entry As Integer) As MPPDataStorage
        Return CType(index(entry), MPPDataStorage)
    End Function

    Public Sub New()
        index = New ArrayList
    End Sub
End Class
