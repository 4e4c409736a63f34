' Exposes two CSV importers to the host through IEvePlugIn, each identified by one of two fixed
' GUIDs. The host first gets both GUIDs from ImporterGuids, then passes one back as the descriptor
' to the per-GUID members to get the importer object, its file extension, its description and its
' import source kind. Only file-based importing is offered: the server-based members return
' Nothing or empty strings. The class keeps no state, so the members can be called in any order.
Imports System.IO

Public Class CSVPluginInterface
    Implements IEvePlugIn

    ''' <summary>
    ''' Each member parses these strings into fresh Guid values when called, so changing a value
    ''' here changes every member consistently.
    ''' </summary>
    Const CSVGUID As String = "{88EA63F5-4D48-4349-9A22-FE9ABA682921}"
    Const CSVEstimateGUID As String = "{F916CDE0-5410-4471-A6C4-D9A0BF436CDE}"

#Region "BoilerPlate"
    Public ReadOnly Property PlugInAuthor() As String Implements IEvePlugIn.PlugInAuthor
        Get
            Return "Contoso Planning"
        End Get
    End Property

    Public ReadOnly Property PlugInDescription() As String Implements IEvePlugIn.PlugInDescription
        Get
            Return "CSV Importer"
        End Get
    End Property

    Public ReadOnly Property PlugInName() As String Implements IEvePlugIn.PlugInName
        Get
            Return "CSV Importer"
        End Get
    End Property

    Public Function ImporterGuids() As System.Guid() Implements IEvePlugIn.ImporterGuids
        ' In VB, returnGuids(1) declares two elements, indexes 0 and 1, one for each importer.
        Dim returnGuids(1) As Guid

        Dim tempGuid As Guid = New Guid(CSVGUID)
        returnGuids(0) = tempGuid

        tempGuid = New Guid(CSVEstimateGUID)
        returnGuids(1) = tempGuid

        Return returnGuids
    End Function

    ''' <summary>
    ''' Returns a new importer instance on every call: CSVImport for the first GUID and
    ''' CSVEstimateImport for the second. Any other descriptor gives Nothing.
    ''' </summary>
    Public ReadOnly Property FileBasedImporterForGuid(ByVal descriptor As System.Guid) As IEveFileBasedImporter Implements IEvePlugIn.FileBasedImporterForGuid
        Get
            Dim tempGuid As Guid = New Guid(CSVGUID)
            If descriptor.Equals(tempGuid) Then
                Return New CSVImport()
            End If

            tempGuid = New Guid(CSVEstimateGUID)
            If descriptor.Equals(tempGuid) Then
                Return New CSVEstimateImport()
            End If

            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' No server-based importer exists for any descriptor, so the host gets Nothing here.
    ''' </summary>
    Public ReadOnly Property ServerBasedImporterForGuid(ByVal descriptor As System.Guid) As IEveServerBasedImporter Implements IEvePlugIn.ServerBasedImporterForGuid
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Returns True for every descriptor, including ones this plugin does not recognise.
    ''' </summary>
    Public ReadOnly Property IncludeForExtensionsByGuid(ByVal descriptor As System.Guid) As Boolean Implements IEvePlugIn.IncludeForExtensionsByGuid
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property ServerMenuForGuid(ByVal descriptor As System.Guid) As String Implements IEvePlugIn.ServerMenuForGuid
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property ServerDescriptionDescriptionForGuid(ByVal descriptor As System.Guid) As String Implements IEvePlugIn.ServerDescriptionDescriptionForGuid
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property FileExtensionForGuid(ByVal descriptor As System.Guid) As String Implements IEvePlugIn.FileExtensionForGuid
        Get
            Dim tempGuid As Guid = New Guid(CSVGUID)
            Dim tempGuidEstimate As Guid = New Guid(CSVEstimateGUID)

            ' Both importers share the csv extension, so a host cannot tell them apart by
            ' extension alone. Or evaluates both comparisons, which does no harm here.
            If descriptor.Equals(tempGuid) Or descriptor.Equals(tempGuidEstimate) Then
                Return "csv"
            End If

            Return ""
        End Get
    End Property

    Public ReadOnly Property FileDescriptionForGuid(ByVal descriptor As System.Guid) As String Implements IEvePlugIn.FileDescriptionForGuid
        Get
            Dim tempGuid As Guid = New Guid(CSVGUID)
            Dim tempGuidEstimate As Guid = New Guid(CSVEstimateGUID)

            If descriptor.Equals(tempGuid) Or descriptor.Equals(tempGuidEstimate) Then
                Return "CSV File"
            End If

            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Private, yet it implements IEvePlugIn.Item, so callers reach it only through the interface.
    ''' An unrecognised descriptor maps to ImportSource.None.
    ''' </summary>
    Private ReadOnly Property [ImportSource](ByVal descriptor As System.Guid) As EVEngine.ImportSource Implements EVEngine.IEvePlugIn.Item
        Get
            Dim tempGuid As Guid = New Guid(CSVGUID)
            If descriptor.Equals(tempGuid) Then
                Return EVEngine.ImportSource.FileBased
            End If

            tempGuid = New Guid(CSVEstimateGUID)
            If descriptor.Equals(tempGuid) Then
                Return EVEngine.ImportSource.EstiamteFileBased
            End If

            Return EVEngine.ImportSource.None
        End Get
    End Property

#End Region

End Class
