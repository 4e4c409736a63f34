''' <summary>
''' A class that takes care of getting data from the Var2 blocks.
''' </summary>
''' <remarks>Var2 blocks are field based. The index identifies the location of the data in the index.
'''  ids identify the record and offset block. i.e. per record multiple items can exist 
''' </remarks>
Friend Class Var2Data
    ''' <summary>
    ''' Every getter seeks the shared mystream to the field's offset, so the cursor left after a
    ''' call has no meaning for the next one.
    ''' </summary>
    Protected myIndex As VarMetaBase
    Protected mystream As OLEStream

    ''' <summary>
    ''' Checks if a id is present
    ''' </summary>
    ''' <param name="id">The id to check</param>
    ''' <returns>true/false</returns>
    Public Function hasDataForID(ByVal id As Integer) As Boolean
        Return myIndex.hasID(id)
    End Function

    ''' <summary> 
    ''' Creates the Var2 class for a specific stream.
    ''' </summary>
    ''' <param name="stream">The stream containing the data</param>
    ''' <param name="index">The class handling this streams meta</param>
    Sub New(ByVal stream As OLEStream, ByVal index As VarMetaBase)
        ' The index is loaded here, so the VarMetaBase passed in must not be loaded yet.
        Me.myIndex = index
        mystream = stream
        index.loadIndex()
    End Sub

    Public Function getUniqueIDArray() As Integer()
        Return myIndex.getUniqueIDArray
    End Function

    ''' <summary>
    ''' Returns a prop file that is stored in the Var2 File under the requested id
    ''' </summary>
    ''' <param name="id">The id of the item to find</param>
    ''' <param name="field">The field type of the record</param>
    ''' <returns>A propfile object loaded with the data requested</returns>
    ''' <remarks>this is used for meta data stored in the assignemnt table and resource files</remarks>
    Public Function getPropData(ByVal id As Integer, ByVal field As Integer) As PropsData
        'Locate and load the Var2FixedIndex parts

        mystream.seek(myIndex.GetOffset(id, field))

        Dim file As New PropsData


        ' The value at the field's offset is itself a Props block, and LoadProps reads its size
        ' integer first.
        file.LoadProps(mystream)

        Return file
    End Function

    ''' <summary>
    ''' Returns a Unicode String for the given field ID combination. Strings longer than 2 characters are made to end on
    ''' a 4 byte boundary.
    ''' </summary> 
    ''' <param name="id">identifies the group the field is znstrecorded in</param>
    ''' <param name="field">Identifies the stream to read</param>
    ''' <returns>A string found in the unicode section of the database</returns>
    ''' <remarks>Currently the method expects that the ID doesnt cross a block boundary. Names are normally followed the
    ''' number of characters encoded in 4 bytes followed by the charctersm with any unused bytes making up the size up to
    ''' the next 4 byte boundary. </remarks>
    Public Function getUnicodeString(ByVal id As Integer, ByVal field As Integer) As String

        'Locate and load the Var2FixedIndex parts
        mystream.seek(myIndex.GetOffset(id, field))

        ' Each value is preceded by a 4-byte integer that is skipped, so the value starts 4 bytes
        ' after the indexed offset.
        mystream.readInteger()
        Return mystream.ReadUnicodeString

    End Function

    Function getdouble(ByVal id As Integer, ByVal field As Integer) As Double
        'Locate and load the Var2FixedIndex parts
        mystream.seek(myIndex.GetOffset(id, field))

        mystream.readInteger()
        Return mystream.readDouble()
    End Function

    Function getSingle(ByVal id As Integer, ByVal field As Integer) As UInt16
        'Locate and load the Var2FixedIndex parts
        mystream.seek(myIndex.GetOffset(id, field))

        mystream.readInteger()
        Return mystream.readSingle()
    End Function

    Function getdate(ByVal id As Integer, ByVal field As Integer) As Date
        'Locate and load the Var2FixedIndex parts
        mystream.seek(myIndex.GetOffset(id, field))

        mystream.readInteger()
        Return mystream.readDate()
    End Function

    Function getInteger(ByVal id As Integer, ByVal field As Integer) As Integer
        'Locate and load the Var2FixedIndex parts
        mystream.seek(myIndex.GetOffset(id, field))

        mystream.readInteger()
        Return mystream.readInteger()
    End Function

    ''' <summary>
    ''' The offset counts from the first byte after that 4-byte prefix. An offset of 8 reads bytes
    ''' 12 to 15 past the indexed offset.
    ''' </summary>
    Function getInteger(ByVal id As Integer, ByVal field As Integer, ByVal offset As Integer) As Integer
        'Locate and load the Var2FixedIndex parts
        mystream.seek(myIndex.GetOffset(id, field) + 4 + offset)

        Return mystream.readInteger()
    End Function

    Function getShort(ByVal id As Integer, ByVal field As Integer) As Short
        'Locate and load the Var2FixedIndex parts
        mystream.seek(myIndex.GetOffset(id, field))

        mystream.readInteger()
        Return mystream.readShort()
    End Function

    Sub DumpAsDates(ByVal id As Integer)
        Dim field As Integer

        ' Every field of the id is decoded as the requested type, whatever it actually holds.
        For Each field In myIndex.getValueKeys(id)
            Debug.WriteLine(getdate(id, field))
        Next
    End Sub

    Sub DumpAsInteger(ByVal id As Integer)
        Dim field As Integer

        For Each field In myIndex.getValueKeys(id)
            Debug.WriteLine(getInteger(id, field))
        Next
    End Sub

    Sub DumpAsSingle(ByVal id As Integer)
        Dim field As Integer

        For Each field In myIndex.getValueKeys(id)
            Debug.WriteLine(getSingle(id, field))
        Next
    End Sub
End Class
