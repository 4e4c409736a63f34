''' <summary>
''' Offers one file-based importer to the host plugin system. ImporterGuids returns a one-element
''' array holding the fixed GUID. The host then queries the other members with that GUID:
''' FileBasedImporterForGuid builds a new MPXMLImportClass on each call, the description and "xml"
''' extension are returned, and the import source is FileBased. Any other GUID gets Nothing, an
''' empty string or ImportSource.None. The server members return Nothing, an empty string or False
''' for every GUID, so no server importer is offered. Each member rebuilds the Guid from the
''' constant string and compares it with Guid.Equals.
''' </summary>
Public Class MPXMLPluginInterface
    Implements EVEngine.IEvePlugIn

    Private Const MPXMLGUID As String = "{0D44D969-2936-4ed7-9033-52B7504D89F3}"

    Private ReadOnly Property FileBasedImporterInterfaceForGuid(ByVal descriptor As System.Guid) As EVEngine.IEveFileBasedImporter Implements EVEngine.IEvePlugIn.FileBasedImporterForGuid
        Get
            Dim myguid As New System.Guid(MPXMLGUID)
            If descriptor.Equals(myguid) Then
                Return New MPXMLImportClass()
            End If
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property FileDescriptionForGuid(ByVal descriptor As System.Guid) As String Implements EVEngine.IEvePlugIn.FileDescriptionForGuid
        Get
            Dim myguid As New System.Guid(MPXMLGUID)
            If descriptor.Equals(myguid) Then
                Return "MSP XML file"
            End If
            Return ""
        End Get
    End Property

    Private ReadOnly Property FileExtensionForGuid(ByVal descriptor As System.Guid) As String Implements EVEngine.IEvePlugIn.FileExtensionForGuid
        Get
            Dim myguid As New System.Guid(MPXMLGUID)
            If descriptor.Equals(myguid) Then
                Return "xml"
            End If
            Return ""
        End Get
    End Property

    Private ReadOnly Property ServerBasedImporterForGuid(ByVal descriptor As System.Guid) As EVEngine.IEveServerBasedImporter Implements EVEngine.IEvePlugIn.ServerBasedImporterForGuid
        Get
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property ServerDescriptionDescriptionForGuid(ByVal descriptor As System.Guid) As String Implements EVEngine.IEvePlugIn.ServerDescriptionDescriptionForGuid
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property ServerMenuForGuid(ByVal descriptor As System.Guid) As String Implements EVEngine.IEvePlugIn.ServerMenuForGuid
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property IncludeForExtensionsByGuid(ByVal descriptor As System.Guid) As Boolean Implements EVEngine.IEvePlugIn.IncludeForExtensionsByGuid
        Get
            Return False
        End Get
    End Property

    Public Function ImporterGuids() As System.Guid() Implements EVEngine.IEvePlugIn.ImporterGuids
        Dim mylist(0) As Guid
        Dim g As New System.Guid(MPXMLGUID)
        mylist(0) = g
        Return mylist
    End Function

    Private ReadOnly Property ImportSourceReference(ByVal descriptor As System.Guid) As EVEngine.ImportSource Implements EVEngine.IEvePlugIn.Item
        Get
            Dim myguid As New System.Guid(MPXMLGUID)
            If descriptor.Equals(myguid) Then
                Return ImportSource.FileBased
            End If
            Return ImportSource.None
        End Get
    End Property

    Public ReadOnly Property PlugInAuthor As String Implements EVEngine.IEvePlugIn.PlugInAuthor
        Get
            Return "Alradex Project Management"
        End Get
    End Property

    Public ReadOnly Property PlugInDescription As String Implements EVEngine.IEvePlugIn.PlugInDescription
        Get
            Return "Microsoft Project XML Importer"
        End Get
    End Property

    Public ReadOnly Property PlugInName As String Implements EVEngine.IEvePlugIn.PlugInName
        Get
            Return "Microsoft Project XML Importer"
        End Get
    End Property
End Class
