''' <summary>
''' Class which takes care of slot information in a var file.
''' </summary>
Friend Class VarMeta9
    Inherits VarMetaBase

    ''' <summary>
    ''' The base constructor also creates the empty id index that loadIndex fills.
    ''' </summary>
    Sub New(ByVal dataStream As OLEStream)
        MyBase.New(dataStream)
    End Sub
    Protected count As Integer
    Protected datasize As Integer

    Public Overrides Sub loadIndex()
        Dim i As Integer

        ' The header is six integers: the third is the entry count and the sixth goes into
        ' datasize; the others are skipped.
        myStream.readInteger()
        myStream.readInteger()
        count = myStream.readInteger()
        myStream.readInteger()
        myStream.readInteger()
        datasize = myStream.readInteger()

        For i = 0 To count - 1
            Dim tempIndex As New varIndexItem
            Dim fields As Dictionary(Of Integer, varIndexItem)

            ' Each entry takes eight bytes: a three-byte record id, a one-byte field number and a
            ' four-byte stream offset.
            tempIndex.id = myStream.readThreeByteInteger()
            tempIndex.field = myStream.readByte()
            tempIndex.offset = myStream.readInteger()

            If index.ContainsKey(tempIndex.id) = False Then
                fields = New Dictionary(Of Integer, varIndexItem)
                index.Add(tempIndex.id, fields)
            Else
                fields = index.Item(tempIndex.id)
            End If
            ' Entries are grouped by id; a repeated field for the same id makes Dictionary.Add
            ' throw.
            fields.Add(tempIndex.field, tempIndex)
        Next
    End Sub
End Class
