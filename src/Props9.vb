''' <summary>
''' Fills PropsMap from a property stream. The record count sits at offset 12, and records start at
''' 16: a size, an ID, a further integer, then the payload. A payload is kept when its size is above
''' 1 and it fits, with the first per ID winning.
''' </summary>
Class Props9
    Inherits Props
    Overrides Sub LoadProps(ByVal stream As OLEStream)
        Dim totalBytes As Integer = stream.DataLength
        Dim ex As Integer
        stream.seek(12)

        Dim count As Integer = stream.readShort

        totalBytes -= 16
        stream.seek(16)


        For i As Integer = 0 To count - 1
            ex = stream.readInteger
            Dim id As Integer = stream.readInteger
            Dim t As Integer = stream.readInteger
            totalBytes -= 12
            If ex > 1 And ex <= totalBytes Then
                Dim bytes() As Byte = stream.readdata(ex)
                If Not PropsMap.ContainsKey(id) Then
                    PropsMap.Add(id, New MPPDataStorage(bytes))
                End If
                totalBytes -= ex
            End If
            ' Records are padded to even positions.
            If (stream.Position Mod 2 = 1) Then
                stream.readByte()
                totalBytes -= 1
            End If


        Next i

    End Sub
End Class
