''' <summary>
''' Abstract base class for processing the index in a variable table
''' </summary>
''' <remarks>The index in a var file is in stored differently depending on the file var2,4,9,24,33</remarks>
Friend MustInherit Class VarMetaBase
    Protected myStream As OLEStream

    ''' <summary>
    ''' Maps record id to field to location. Subclasses fill it in loadIndex.
    ''' </summary>
    Protected index As Dictionary(Of Integer, Dictionary(Of Integer, varIndexItem))

    Public MustOverride Sub loadIndex()

    ''' <summary>
    ''' Returns the offset into the Var2 stream for the given Id and Field.
    ''' </summary>
    ''' <param name="id">Identifies the record</param> 
    ''' <param name="type">Identifies the field in the record</param>
    ''' <returns>Integer offset in the stream</returns>
    ''' <remarks>Loads the Var2s Index.</remarks>
    Public Function GetOffset(ByVal id As Integer, ByVal type As Integer) As Integer
        ' An unknown id throws KeyNotFoundException from the dictionary. An unknown field throws
        ' MPPFieldNotFoundException.
        Dim fields As Dictionary(Of Integer, varIndexItem) = index.Item(id)

        If fields.ContainsKey(type) = False Then
            Throw New MPPFieldNotFoundException("Field " & type & " not found")
        End If

        Return fields.Item(type).offset
    End Function

    Public Function hasID(ByVal id As Integer) As Boolean
        Return index.ContainsKey(id)
    End Function

    Public Function getUniqueIDArray() As Integer()
        Dim counter As Integer
        Dim id As Integer
        Dim result() As Integer

        ' With no ids the result is an empty array. The order follows dictionary enumeration and
        ' is not sorted.
        ReDim result(0 To index.Count - 1)
        counter = 0

        For Each id In index.Keys
            result(counter) = id
            counter += 1
        Next

        Return result
    End Function

    ''' <summary>
    ''' Returns the keys (Offsets) of fields records which exist for a given id
    ''' </summary>
    ''' <param name="id">The id to which return the keys</param>
    ''' <returns>A list of offsets</returns>
    Public Function getValueKeys(ByVal id As Integer) As Dictionary(Of Integer, varIndexItem).KeyCollection
        Dim Values As Dictionary(Of Integer, varIndexItem) = index.Item(id)

        Return Values.Keys
    End Function

    Public Structure varIndexItem
        Dim offset As Integer
        Dim field As Integer
        Dim id As Integer
    End Structure

    Public Sub New(ByVal dataStream As OLEStream)
        MyClass.New()
        myStream = dataStream
    End Sub

    ''' <summary>
    ''' Both constructors create the index, so subclasses can add to it in loadIndex.
    ''' </summary>
    Public Sub New()
        index = New Dictionary(Of Integer, Dictionary(Of Integer, varIndexItem))
    End Sub
End Class
