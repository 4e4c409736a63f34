''' <summary>
''' Registers the .mpp importer under a single GUID. Every GUID-keyed member answers only for that
''' GUID and gives Nothing, "" or None for any other.
''' </summary>
Public Class MPPPluginInterface
    Implements EVEngine.IEvePlugIn

    ''' <summary>
    ''' The one importer GUID. Each GUID-keyed member parses it again and compares, and
    ''' ImporterGuids hands it to the host.
    ''' </summary>
    Private Const MPPGUID As String = "{EA588B65-B13B-467B-B740-BC9A86DE1AD0}"

    ''' <summary>
    ''' Returns a new MPPImportClass on each call, so each import has its own file, reader and
    ''' options fields.
    ''' </summary>
    Private ReadOnly Property FileBasedImporterInterfaceForGuid(ByVal descriptor As System.Guid) As EVEngine.IEveFileBasedImporter Implements EVEngine.IEvePlugIn.FileBasedImporterForGuid
        Get
            If descriptor.Equals(New System.Guid(MPPGUID)) Then
                Return New MPPImportClass()
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' The text the host pairs with the extension below for this GUID; any other GUID gets "".
    ''' </summary>
    Private ReadOnly Property FileDescriptionForGuid(ByVal descriptor As System.Guid) As String Implements EVEngine.IEvePlugIn.FileDescriptionForGuid
        Get
            If descriptor.Equals(New System.Guid(MPPGUID)) Then
                Return "Microsoft Project file"
            End If
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' The extension is given without a leading dot.
    ''' </summary>
    Private ReadOnly Property FileExtensionForGuid(ByVal descriptor As System.Guid) As String Implements EVEngine.IEvePlugIn.FileExtensionForGuid
        Get
            If descriptor.Equals(New System.Guid(MPPGUID)) Then
                Return "mpp"
            End If
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' No server import is offered: this member and the next two give Nothing or "" for every GUID,
    ''' including this plug-in's own.
    ''' </summary>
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

    ''' <summary>
    ''' True for every GUID, not only this plug-in's.
    ''' </summary>
    Public ReadOnly Property IncludeForExtensionsByGuid(ByVal descriptor As System.Guid) As Boolean Implements EVEngine.IEvePlugIn.IncludeForExtensionsByGuid
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' A one-element array, so the host sees exactly one importer from this plug-in.
    ''' </summary>
    Public Function ImporterGuids() As System.Guid() Implements EVEngine.IEvePlugIn.ImporterGuids
        Return New System.Guid() {New System.Guid(MPPGUID)}
    End Function

    ''' <summary>
    ''' Implements the interface's Item member: FileBased for this GUID, None for any other.
    ''' </summary>
    Private ReadOnly Property ImportSourceReference(ByVal descriptor As System.Guid) As EVEngine.ImportSource Implements EVEngine.IEvePlugIn.Item
        Get
            If descriptor.Equals(New System.Guid(MPPGUID)) Then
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
            Return "Microsoft Project MPP Importer"
        End Get
    End Property

    Public ReadOnly Property PlugInName As String Implements EVEngine.IEvePlugIn.PlugInName
        Get
            Return "Microsoft Project MPP Importer"
        End Get
    End Property
End Class
