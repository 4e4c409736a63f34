''' <summary>
''' One storage of a compound file (OpenMcdf). The importer opens the root over the file.
''' </summary>
Friend Class OLEStorage
    Protected myStorage As OpenMcdf.Storage

    Public Function OpenStorage(ByVal name As String) As OLEStorage
        Return New OLEStorage(myStorage.OpenStorage(name))
    End Function

    Public Function OpenStream(ByVal name As String) As OLEStream
        Dim data As New IO.MemoryStream

        Using stream As OpenMcdf.CfbStream = myStorage.OpenStream(name)
            stream.CopyTo(data)
        End Using

        Return New OLEStream(data.ToArray)
    End Function

    Public Sub New(ByVal storage As OpenMcdf.Storage)
        myStorage = storage
    End Sub
End Class
