''' <summary>
''' Abstract Base class for working with Props files.
''' </summary>
''' <remarks>Props files provide fixed data for multiple slots. 
''' Props files have data in 3 sizes. Short (2 bytes), Integer (4 bytes) and Double (8 bytes). 
''' Occasionally 4 byte records exist but I only use the Integer part.
''' Conversion methods exist to convert these to database values</remarks>
Friend MustInherit Class Props
    ''' <summary>
    ''' Maps each field key to its raw bytes. The storages are shared by all getters, so each getter
    ''' rewinds to 0 before reading.
    ''' </summary>
    Protected PropsMap As New Dictionary(Of Integer, MPPDataStorage)

    ''' <summary>
    ''' Classes will override this method to read in the Props file
    ''' </summary>
    ''' <param name="stream">stream to load data from</param>
    Public MustOverride Sub LoadProps(ByVal stream As OLEStream)

    ''' <summary>
    ''' Returns the date at a specific field in a Props file.
    ''' </summary>
    ''' <param name="field">The field from which to return data</param>
    ''' <returns>A Date from the Props file</returns>
    Public Function getDate(ByVal field As Integer) As Date
        'Make sure that the data for this field is at the start of the the stream

        If PropsMap.ContainsKey(field) = False Then Throw New MPPFieldNotFoundException

        PropsMap(field).seek(0)

        Return PropsMap(field).readDate()
    End Function

    ''' <summary>
    ''' Returns the Short value found in a prop file at an offset
    ''' </summary>
    ''' <param name="field">the offset in the prop file</param>
    ''' <returns>The short</returns>
    Public Function getShort(ByVal field As Integer) As Integer
        ' Each getter throws MPPFieldNotFoundException for an absent field, rather than the
        ' dictionary's KeyNotFoundException.
        If PropsMap.ContainsKey(field) = False Then Throw New MPPFieldNotFoundException

        PropsMap(field).seek(0)

        ' The 16-bit value is sign-extended, so the bytes FF FF give -1, not 65535.
        Return PropsMap(field).readShort()
    End Function

    ''' <summary>
    ''' Returns the Integer value in a given field
    ''' </summary>
    ''' <param name="field">the field to return</param>
    ''' <returns>the integer at the field</returns>
    Public Function getInteger(ByVal field As Integer) As Integer
        If PropsMap.ContainsKey(field) = False Then Throw New MPPFieldNotFoundException

        PropsMap(field).seek(0)

        Return PropsMap(field).readInteger
    End Function

    ''' <summary>
    ''' Returns the Double value at a specified field
    ''' </summary>
    ''' <param name="field">The field to return</param>
    ''' <returns>The double data value</returns>
    Public Function getDouble(ByVal field As Integer) As Double
        If PropsMap.ContainsKey(field) = False Then Throw New MPPFieldNotFoundException

        PropsMap(field).seek(0)

        Return PropsMap(field).readDouble
    End Function

    Public Function getSingle(ByVal field As Integer) As Single
        If PropsMap.ContainsKey(field) = False Then Throw New MPPFieldNotFoundException

        PropsMap(field).seek(0)

        ' Only the lower two of the four bytes are used, so the result is a whole number from 0 to
        ' 65535.
        Return PropsMap(field).readSingle
    End Function

    ''' <summary>
    ''' Returns the data storage at a given field
    ''' </summary>
    ''' <param name="field">Field to return</param>
    ''' <returns></returns>
    Public Function getData(ByVal field As Integer) As MPPDataStorage
        If PropsMap.ContainsKey(field) = False Then Throw New MPPFieldNotFoundException

        ' The stored object is returned, not a copy. Reads by the caller move the same cursor the
        ' other getters rewind.
        PropsMap(field).seek(0)

        Return PropsMap(field)
    End Function

    Sub dumpPropsDates()
        Dim offset As Integer

        For Each offset In PropsMap.Keys
            ' Only fields long enough for the read are dumped. getDate consumes four bytes.
            If PropsMap(offset).DataLength >= 4 Then
                Debug.WriteLine(getDate(offset))
            End If
        Next
    End Sub

    Sub dumpPropsDouble()
        Dim offset As Integer

        For Each offset In PropsMap.Keys
            If PropsMap(offset).DataLength >= 8 Then
                Debug.WriteLine(getDouble(offset))
            End If
        Next
    End Sub

    Sub dumpPropssingle()
        Dim offset As Integer

        For Each offset In PropsMap.Keys
            If PropsMap(offset).DataLength >= 4 Then
                Debug.WriteLine(getSingle(offset))
            End If
        Next
    End Sub

    Sub dumpPropsinteger()
        Dim offset As Integer

        For Each offset In PropsMap.Keys
            If PropsMap(offset).DataLength >= 4 Then
                Debug.WriteLine(getInteger(offset))
            End If
        Next
    End Sub
End Class

''' <summary>
''' Class to read the data from a Prop file
''' </summary>
''' <remarks>Has logic to read the index and break the file into fields</remarks>
Friend Class PropsData
    Inherits Props

    Sub New()

    End Sub

    ''' <summary>
    ''' Loads a Prop file from an OLE Stream
    ''' </summary>
    ''' <param name="stream">The stream to load from</param>
    ''' <remarks>Extracts the data from the Stream and Index and loads it into a dictionary list</remarks>
    Overrides Sub LoadProps(ByVal stream As OLEStream)
        ' An integer gives the block size, followed by the block itself. Inside the block come the
        ' end offset of the last field and the entry count. Pairs of field key and start offset
        ' follow, relative to the block start. Each field runs to the next pair's start, and the
        ' last runs to the end offset. Starts of 16 and 24 with an end of 40 give lengths 8 and
        ' 16.
        Dim tempStorage As MPPDataStorage
        Dim IndexOffset As Integer
        Dim currentoffset As Integer
        Dim nextoffset As Integer
        Dim length As Integer

        IndexOffset = stream.readInteger()
        tempStorage = stream.readDataStorage(IndexOffset)
        IndexOffset = tempStorage.readInteger()

        Dim offset As Integer
        Dim count As Integer = tempStorage.readInteger()

        ' With a count of 0 the map stays empty, and every getter throws.
        If count > 0 Then
            Dim entry As Integer
            Dim nextentry As Integer

            entry = tempStorage.readInteger
            nextoffset = tempStorage.readInteger

            For offset = 1 To count
                If offset = count Then
                    nextentry = 0
                    currentoffset = IndexOffset
                Else
                    nextentry = tempStorage.readInteger
                    currentoffset = tempStorage.readInteger
                End If

                length = currentoffset - nextoffset
                Dim myposistion As Integer

                ' Field data and the index share tempStorage, so the cursor is saved before each
                ' copy and restored after it.
                myposistion = tempStorage.Position
                tempStorage.seek(nextoffset)

                ' A repeated field key makes Dictionary.Add throw.
                PropsMap.Add(entry, tempStorage.readDataStorage(length))

                tempStorage.seek(myposistion)
                nextoffset = currentoffset
                entry = nextentry
            Next
        End If
    End Sub
End Class
