''' <summary>
''' Class for reading data out of the MPP database.
''' </summary>
''' <remarks>Includes routines for reading data types and handling data structures</remarks>
Friend Class MPPDataStorage
    'Declare variables and constants 
    Protected streamData() As Byte
    ''' <summary>
    ''' Read cursor into streamData. Every read starts here and advances it by the bytes consumed.
    ''' BitConverter decodes in the machine's byte order.
    ''' </summary>
    Protected StreamPosition As Integer

    Public Function DataLength() As Integer
        Return streamData.Length
    End Function

    Public Function Position() As Integer
        Return StreamPosition
    End Function

    ''' <summary>
    ''' Returns a block of data from the memory
    ''' </summary>
    ''' <param name="offset">Offset from start of file to read from</param>
    ''' <param name="length">Length to read</param>
    ''' <returns>A byte array of the bytes read</returns>
    Public Overloads Function readdata(ByVal offset As Integer, ByVal length As Integer) As Byte()
        Dim data() As Byte

        ' A read may run up to and include the last byte. A length of 0 returns an empty array.
        If offset + length - 1 > streamData.Length - 1 Then
            Throw New EVEImporterErrorException("Trying to read past end of stream")
        End If

        ReDim data(0 To length - 1)

        Array.ConstrainedCopy(streamData, offset, data, 0, length)

        Return data
    End Function

    ''' <summary>
    ''' Returns a block of data from the memory, starting from the current position
    ''' </summary>
    ''' <param name="length">Number of bytes to read</param>
    ''' <returns>Byte array containing the data</returns>
    Public Overloads Function readdata(ByVal length As Integer) As Byte()
        Dim data() As Byte

        If StreamPosition + length - 1 > streamData.Length - 1 Then
            Throw New EVEImporterErrorException("Trying to read past end of stream")
        End If

        ReDim data(0 To length - 1)

        Array.ConstrainedCopy(streamData, StreamPosition, data, 0, length)
        If StreamPosition + length - 1 <= streamData.Length - 1 Then
            relativeSeek(length)
        End If

        Return data
    End Function

    ''' <summary>
    ''' Reads DataLength bytes from the cursor, so it succeeds only when the cursor is at 0 and
    ''' throws otherwise.
    ''' </summary>
    Public Overloads Function readdata() As Byte()
        Dim data() As Byte

        If StreamPosition + DataLength() - 1 > streamData.Length - 1 Then
            Throw New EVEImporterErrorException("Trying to read past end of stream")
        End If

        ReDim data(0 To DataLength() - 1)

        Array.ConstrainedCopy(streamData, StreamPosition, data, 0, DataLength)
        If StreamPosition + DataLength() - 1 <= streamData.Length - 1 Then
            relativeSeek(DataLength)
        End If

        Return data
    End Function

    ''' <summary>
    ''' Moves the current position in the stream
    ''' </summary>
    ''' <param name="position">The new position</param>
    ''' <remarks>Unlike relativeSeek the seek is done from the beginning</remarks>
    Sub seek(ByVal position As Integer)
        ' Seeking to exactly DataLength throws, although relativeSeek and the reads may leave the
        ' cursor there.
        If position > streamData.Length - 1 Then
            Throw New EVEImporterErrorException("Trying to seek past end of stream")
        End If

        StreamPosition = position
    End Sub

    ''' <summary>
    ''' Moves the current position in the stream.
    ''' </summary>
    ''' <param name="position">Number of bytes to seek forward</param>
    Public Sub relativeSeek(ByVal position As Integer)
        ' The move may end at DataLength. With 10 bytes and the cursor at 6, relativeSeek(4) sets
        ' it to 10.
        If StreamPosition + position - 1 > streamData.Length - 1 Then
            Throw New EVEImporterErrorException("Trying to seek past end of stream")
        End If

        StreamPosition = StreamPosition + position
    End Sub

    ''' <summary>
    ''' Reads a date from the current position
    ''' </summary>
    ''' <returns>The date</returns>
    Public Overloads Function readDate() As Date
        ' The first two bytes are skipped. The next signed 16-bit value counts days from 31 Dec
        ' 1983, so 1 gives 1 Jan 1984 and negative values give earlier dates.
        Dim daysnoofdays As Short
        Dim Newdate As Date
        Dim start As Date = New Date(1983, 12, 31)

        readShort()
        daysnoofdays = readShort

        Newdate = start
        Newdate = Newdate.AddDays(daysnoofdays)

        Return Newdate
    End Function

    ''' <summary>
    ''' Reads a short from the current position
    ''' </summary>
    ''' <returns>A 16bit integer</returns>
    Public Overloads Function readShort() As Short
        Dim data() As Byte

        data = readdata(2)

        Return BitConverter.ToInt16(data, 0)
    End Function

    ''' <summary>
    ''' A 4-byte length is followed by that many bytes. All of them are consumed even when a zero
    ''' byte ends the text early. Chr maps bytes above 127 through the system ANSI code page.
    ''' </summary>
    Public Function readPrefixString() As String
        Dim result As String
        Dim preflen As Integer
        Dim data() As Byte
        Dim i As Integer

        preflen = readInteger()

        data = readdata(preflen)

        result = ""

        For i = 0 To preflen - 1
            If data(i) = 0 Then Return result
            result &= Chr(data(i))
        Next
        Return result
    End Function


    ''' <summary>
    ''' Reads a unicode string 
    ''' </summary>
    ''' <returns>The Character data is returned as a string</returns>
    ''' <remarks>The stream will automatically advance to the next even boundary for string lengths that are not divisable by 2
    ''' The number of bytes returned will be 2 * String length</remarks>
    Function ReadUnicodeString() As String
        Dim lcrtn As String = ""
        Dim temp As Short
        Dim i As Integer

        ' The bound only caps the number of iterations, and each readShort moves two bytes.
        ' Reading stops after the first zero character, which is consumed. An odd trailing byte
        ' makes readShort throw.
        For i = Position() To DataLength() - 1 Step 2
            temp = readShort()
            If temp <> 0 Then
                lcrtn &= ChrW(temp)
            Else
                Return lcrtn
            End If
        Next

        Return lcrtn
    End Function

    ''' <summary>
    ''' Reads a Double value from the stream
    ''' </summary>
    ''' <returns></returns>
    Function readDouble() As Double
        Dim data() As Byte


        data = readdata(8)

        Return BitConverter.ToDouble(data, 0)
    End Function

    ''' <summary>
    ''' Reads a 4 byte value from the stream.
    ''' </summary>
    ''' <returns>The lower 16 bits of the value read</returns>
    Overloads Function readSingle() As UInt16
        Dim data() As Byte

        ' All four bytes are consumed, and only the lower two form the result.
        data = readdata(4)

        Return BitConverter.ToUInt16(data, 0)
    End Function

    ''' <summary>
    ''' Reads a 4 byte Integer value
    ''' </summary>
    ''' <returns>Integer found</returns>
    Overloads Function readInteger() As Integer
        Dim data() As Byte

        data = readdata(4)

        Return BitConverter.ToInt32(data, 0)
    End Function

    ''' <summary>
    ''' Reads a 3 byte Integer value
    ''' </summary>
    ''' <returns>The integer value of the 3 bytes</returns>
    Function readThreeByteInteger() As Integer
        Dim data() As Byte

        data = readdata(3)

        'Make sure that the fourth byte is 0 so that bitconverter works consistently on High and Low endian machines
        ReDim Preserve data(0 To 3)
        data(3) = 0

        Return BitConverter.ToInt32(data, 0)
    End Function

    ''' <summary>
    ''' Reads the next byte from the stream 
    ''' </summary>
    ''' <returns>A single ascii byte</returns>
    Function readByte() As Byte
        Dim data() As Byte

        data = readdata(1)

        Return data(0)
    End Function

    ''' <summary>
    ''' The new storage holds a copy of the next len bytes with its own cursor at 0. This storage's
    ''' cursor moves past them.
    ''' </summary>
    Public Function readDataStorage(ByVal len As Integer) As MPPDataStorage
        Return New MPPDataStorage(readdata(len))
    End Function

    'Overload the constructor*
    Public Sub New(ByVal NewData() As Byte)
        MyClass.New()
        streamData = NewData
    End Sub

    Public Sub New()

    End Sub
End Class
