''' <summary>
''' Builds the nested index from the stream. It reads six header integers, keeping the third as the
''' entry count and the sixth as datasize. It then reads each entry's id, offset and field, skips a
''' trailing short, and files the entry under index(id)(field).
''' </summary>
Friend Class VarMeta12
    Inherits VarMetaBase

    Protected count As Integer
    Protected datasize As Integer

    Public Overrides Sub loadIndex()
        myStream.readInteger()
        myStream.readInteger()
        count = myStream.readInteger
        myStream.readInteger()
        myStream.readInteger()
        datasize = myStream.readInteger

        ' A count of zero or less reads no entries and leaves index unchanged.
        For i = 0 To count - 1
            Dim item As varIndexItem = Nothing
            item.id = myStream.readInteger
            item.offset = myStream.readInteger
            item.field = myStream.readShort()
            myStream.readShort()

            Dim tmpField As System.Collections.Generic.Dictionary(Of Integer, varIndexItem)
            If Not index.ContainsKey(item.id) Then
                tmpField = New System.Collections.Generic.Dictionary(Of Integer, varIndexItem)
                index.Add(item.id, tmpField)
            Else
                tmpField = index(item.id)
            End If

            ' The first entry for an id and field pair is kept, and later duplicates are skipped.
            If Not tmpField.ContainsKey(item.field) Then
                tmpField.Add(item.field, item)
            End If
        Next

    End Sub


    Public Sub New(ByVal dataStream As OLEStream)
        MyBase.New(dataStream)

    End Sub
End Class
