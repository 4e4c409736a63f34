''' <summary>
''' Splits a fixed-data stream into one storage block per index entry, keyed by entry number. The
''' constructor loads the FixedMeta index, takes each entry's second integer as its record offset,
''' and reads up to the next entry's offset, or to the end of the stream for the last entry. Records
''' are copied out at construction, so the lookups only query the dictionary.
''' </summary>
Friend Class FixedData
    Protected myIndex As FixedMeta
    Protected mystream As OLEStream
    Protected offsets As Dictionary(Of Integer, MPPDataStorage)

    Sub New(ByVal stream As OLEStream, ByVal MaxRecordLength As Integer, ByVal index As FixedMeta)
        ' Runs the parameterless constructor first so the offsets dictionary exists before records
        ' are added.
        MyClass.New()

        Me.myIndex = index
        myIndex.loadIndex()
        mystream = stream

        Dim id As Integer
        Dim myData As MPPDataStorage
        Dim offset As Integer
        Dim tempData As MPPDataStorage
        Dim myReadlength As Integer
        Dim maxReadLength As Integer

        For id = 0 To myIndex.EntryCount - 1
            tempData = index.GetMetaForentry(id)
            tempData.seek(0)
            tempData.readInteger()

            offset = tempData.readInteger

            If id < myIndex.EntryCount - 1 Then
                'there is another record
                Dim nextdata As MPPDataStorage = index.GetMetaForentry(id + 1)

                nextdata.readInteger()
                myReadlength = nextdata.readInteger - offset
            Else
                'there is no other record
                myReadlength = mystream.DataLength - offset

            End If

            If offset <= mystream.DataLength Then
                mystream.seek(offset)
                maxReadLength = mystream.DataLength - offset

                ' Out-of-range lengths are clamped: with 100 bytes of data, offset 90 and next
                ' offset 80 the length is -10, so it becomes 10, or 8 when MaxRecordLength is 8;
                ' zero means no cap.
                If myReadlength < 0 Or myReadlength > maxReadLength Then
                    If MaxRecordLength = 0 Then
                        myReadlength = maxReadLength
                    Else
                        If maxReadLength < MaxRecordLength Then
                            myReadlength = maxReadLength
                        Else
                            myReadlength = MaxRecordLength
                        End If
                    End If
                End If

                ' Records of four bytes or less are not stored, so hasDataForID reports them as
                ' absent.
                If myReadlength > 4 Then
                    myData = mystream.readDataStorage(myReadlength)
                    offsets.Add(id, myData)
                End If
            End If
        Next
    End Sub


    Public Function hasDataForID(ByVal id As Integer) As Boolean
        Return offsets.ContainsKey(id)
    End Function

    ''' <summary>
    ''' Throws KeyNotFoundException for an id with no stored record; check hasDataForID first.
    ''' </summary>
    Public Function GetDataForSlot(ByVal id As Integer) As MPPDataStorage
        Return offsets(id)
    End Function

    Public Function entryCount() As Integer
        Return myIndex.EntryCount
    End Function

    Public Sub New()
        offsets = New Dictionary(Of Integer, MPPDataStorage)
    End Sub
End Class
