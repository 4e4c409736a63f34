''' <summary>
''' Registers two file-based importers with the host through IEvePlugIn, each identified by one of
''' the two GUID constants. Every per-GUID lookup parses the constants and compares them with the
''' descriptor. It returns the importer, description or extension for a match, and Nothing or an
''' empty string for any other GUID. The host can list the supported descriptors through
''' ImporterGuids and then query the other members with them. No server-based importer is offered,
''' so the server members always return Nothing or an empty string.
''' </summary>
Public Class PrimaveraPluginInterface
    Implements IEvePlugIn
    Const PrimnaveraImporterGUID = "{959DCB60-E48B-4332-AEC8-D225D6FBDFD8}"
    Const PrimnaveraXMLImporterGUID = "{17B7ED65-B922-4EEA-9DE1-0B4560FE5EE6}"

    ''' <summary>
    ''' Creates a new importer object on every call, so separate imports do not share importer
    ''' state.
    ''' </summary>
    Private ReadOnly Property FileBasedImporterForGuid(ByVal descriptor As Guid) As IEveFileBasedImporter Implements IEvePlugIn.FileBasedImporterForGuid
        Get
            If descriptor.Equals(New Guid(Me.PrimnaveraImporterGUID)) Then
                Return New PrimaveraXerImporter
            ElseIf descriptor.Equals(New Guid(Me.PrimnaveraXMLImporterGUID)) Then
                Return New PrimaveraXMLimporter
            Else
                Return Nothing
            End If
        End Get
    End Property

    Private ReadOnly Property FileDescriptionForGuid(ByVal descriptor As Guid) As String Implements IEvePlugIn.FileDescriptionForGuid
        Get
            If descriptor.Equals(New Guid(Me.PrimnaveraImporterGUID)) Then
                Return "Primavera XER"
            ElseIf descriptor.Equals(New Guid(Me.PrimnaveraXMLImporterGUID)) Then
                Return "Primavera XML"
            Else
                Return ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' Extensions are returned without a leading dot.
    ''' </summary>
    Private ReadOnly Property FileExtensionForGuid(ByVal descriptor As Guid) As String Implements IEvePlugIn.FileExtensionForGuid
        Get
            If descriptor.Equals(New Guid(Me.PrimnaveraImporterGUID)) Then
                Return "xer"
            ElseIf descriptor.Equals(New Guid(Me.PrimnaveraXMLImporterGUID)) Then
                Return "xml"
            Else
                Return ""
            End If
        End Get
    End Property

    Private ReadOnly Property ServerBasedImporterForGuid(ByVal descriptor As Guid) As IEveServerBasedImporter Implements IEvePlugIn.ServerBasedImporterForGuid
        Get
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property ServerDescriptionDescriptionForGuid(ByVal descriptor As Guid) As String Implements IEvePlugIn.ServerDescriptionDescriptionForGuid
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property ServerMenuForGuid(ByVal descriptor As Guid) As String Implements IEvePlugIn.ServerMenuForGuid
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Only the first GUID answers True; the second and any unknown GUID give False.
    ''' </summary>
    Public ReadOnly Property IncludeForExtensionsByGuid(ByVal descriptor As Guid) As Boolean Implements IEvePlugIn.IncludeForExtensionsByGuid
        Get
            If descriptor.Equals(New Guid(Me.PrimnaveraImporterGUID)) Then
                Return True
            ElseIf descriptor.Equals(New Guid(Me.PrimnaveraXMLImporterGUID)) Then
                Return False
            Else
                Return False
            End If
        End Get
    End Property

    Public Function ImporterGuids() As System.Guid() Implements IEvePlugIn.ImporterGuids
        ' Dim Guids(1) declares upper bound 1, i.e. two elements, filled in the same order as the
        ' constants.
        Dim Guids(1) As Guid
        Guids(0) = New Guid(Me.PrimnaveraImporterGUID)
        Guids(1) = New Guid(Me.PrimnaveraXMLImporterGUID)
        Return Guids
    End Function

    Private ReadOnly Property Item(ByVal Descriptor As System.Guid) As ImportSource Implements IEvePlugIn.Item
        Get
            ' Only the first GUID is reported as FileBased; the second constant, like any unknown
            ' GUID, gets ImportSource.None.
            If Descriptor.Equals(New Guid(Me.PrimnaveraImporterGUID)) Then
                Return ImportSource.FileBased
            Else
                Return ImportSource.None
            End If
        End Get
    End Property

    Public ReadOnly Property PlugInAuthor As String Implements IEvePlugIn.PlugInAuthor
        Get
            Return "Alradex Project Management"
        End Get
    End Property

    Public ReadOnly Property PlugInDescription As String Implements IEvePlugIn.PlugInDescription
        Get
            Return "Primavera Importer"
        End Get
    End Property

    Public ReadOnly Property PlugInName As String Implements IEvePlugIn.PlugInName
        Get
            Return "Primavera Importer"
        End Get
    End Property
End Class
