''' <summary>
''' Registers four GUIDs and answers, for each GUID, which kind of import it is, which importer to
''' create, and what file description and extension to show. Two GUIDs cover plain imports of xls
''' and xlsx files, handled by ExcelImport, and two cover estimate imports of the same formats,
''' handled by ExcelEstiamteImport. ImporterGuids lists all four, and the other members match a
''' given GUID against the constants, giving None, Nothing or an empty string for unknown ones. No
''' server-based importer is offered.
''' </summary>
Public Class ExcelPluginInterface
    Implements IEvePlugIn

    ''' <summary>
    ''' Each workbook format has one GUID for plain imports and one for estimate imports;
    ''' ImporterGuids and every lookup below parse these strings.
    ''' </summary>
    Private Const ExcelXLSguid As String = "{BEEE0198-49A7-48f4-9DDD-79ACFCD6AF50}"
    Private Const ExcelXLSXguid As String = "{B826ACC9-294B-4b92-87CB-35E9F9C2C434}"
    Private Const ExcelXLSestimateGUID As String = "{DD045931-99EF-4f8f-957F-12036D18C867}"
    Private Const ExcelXLSXestimateGUID As String = "{8C9BC87A-FC9E-4299-89E6-F7BDD3B3CFE7}"

    ''' <summary>
    ''' A GUID that matches none of the four constants gives None.
    ''' </summary>
    Public ReadOnly Property this(descriptor As System.Guid) As ImportSource Implements IEvePlugIn.Item
        Get
            If descriptor.Equals(New Guid(ExcelXLSguid)) Or descriptor.Equals(New Guid(ExcelXLSXguid)) Then
                Return EVEngine.ImportSource.FileBased
            ElseIf descriptor.Equals(New Guid(ExcelXLSestimateGUID)) Or descriptor.Equals(New Guid(ExcelXLSXestimateGUID)) Then
                Return EVEngine.ImportSource.EstiamteFileBased
            Else
                Return EVEngine.ImportSource.None
            End If
        End Get
    End Property

    Public ReadOnly Property PlugInAuthor() As String Implements IEvePlugIn.PlugInAuthor

        Get
            Return "Alradex Project Management"
        End Get
    End Property

    Public ReadOnly Property PlugInDescription() As String Implements IEvePlugIn.PlugInDescription

        Get
            Return "Excel Importer"
        End Get
    End Property

    Public ReadOnly Property PlugInName() As String Implements IEvePlugIn.PlugInName

        Get
            Return "Excel Importer"
        End Get
    End Property

    ''' <summary>
    ''' A new importer is returned on every call, so each import gets its own row counter and
    ''' workbook fields instead of sharing them.
    ''' </summary>
    Public ReadOnly Property FileBasedImporterForGuid(descriptor As System.Guid) As IEveFileBasedImporter Implements IEvePlugIn.FileBasedImporterForGuid
        Get

            If descriptor.Equals(New Guid(ExcelXLSguid)) Or descriptor.Equals(New Guid(ExcelXLSXguid)) Then
                Return New ExcelImport
            ElseIf descriptor.Equals(New Guid(ExcelXLSestimateGUID)) Or descriptor.Equals(New Guid(ExcelXLSXestimateGUID)) Then
                Return New ExcelEstiamteImport
            Else
                Return Nothing
            End If


        End Get
    End Property

    ''' <summary>
    ''' All four GUIDs share one description, so FileExtensionForGuid is the only member that tells
    ''' the formats apart.
    ''' </summary>
    Public ReadOnly Property FileDescriptionForGuid(descriptor As System.Guid) As String Implements IEvePlugIn.FileDescriptionForGuid
        Get
            If descriptor.Equals(New Guid(ExcelXLSguid)) Or descriptor.Equals(New Guid(ExcelXLSestimateGUID)) Or descriptor.Equals(New Guid(ExcelXLSXguid)) Or descriptor.Equals(New Guid(ExcelXLSXestimateGUID)) Then
                Return "Excel File"
            Else
                Return ""
            End If

        End Get
    End Property

    ''' <summary>
    ''' The extension follows the workbook format, not the import kind: both xls GUIDs give xls and
    ''' both xlsx GUIDs give xlsx.
    ''' </summary>
    Public ReadOnly Property FileExtensionForGuid(descriptor As System.Guid) As String Implements IEvePlugIn.FileExtensionForGuid
        Get

            If descriptor.Equals(New Guid(ExcelXLSguid)) Or descriptor.Equals(New Guid(ExcelXLSestimateGUID)) Then
                Return "xls"
            ElseIf descriptor.Equals(New Guid(ExcelXLSXguid)) Or descriptor.Equals(New Guid(ExcelXLSXestimateGUID)) Then
                Return "xlsx"
            Else
                Return ""
            End If

        End Get
    End Property

    ''' <summary>
    ''' Every GUID gets Nothing here, because this plug-in has no server-based importer.
    ''' </summary>
    Public ReadOnly Property ServerBasedImporterForGuid(descriptor As System.Guid) As IEveServerBasedImporter Implements IEvePlugIn.ServerBasedImporterForGuid
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property ServerDescriptionDescriptionForGuid(descriptor As System.Guid) As String Implements IEvePlugIn.ServerDescriptionDescriptionForGuid
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property ServerMenuForGuid(ByVal descriptor As System.Guid) As String Implements IEvePlugIn.ServerMenuForGuid
        Get
            Return ""
        End Get
    End Property
    ''' <summary>
    ''' Returns True for every GUID, known or not.
    ''' </summary>
    Public ReadOnly Property IncludeForExtensionsByGuid(ByVal descriptor As System.Guid) As Boolean Implements IEvePlugIn.IncludeForExtensionsByGuid
        Get
            Return True
        End Get
    End Property

    Public Function ImporterGuids() As Guid() Implements IEvePlugIn.ImporterGuids
        Dim tempguidarray As Guid()
        Dim newguid As Guid
        ' ReDim with an upper bound of 3 makes four slots, filled in the order xls, xlsx, xls
        ' estimate, xlsx estimate.
        ReDim tempguidarray(3)

        newguid = New Guid(ExcelXLSguid)
        tempguidarray(0) = newguid

        newguid = New Guid(ExcelXLSXguid)
        tempguidarray(1) = newguid

        newguid = New Guid(ExcelXLSestimateGUID)
        tempguidarray(2) = newguid

        newguid = New Guid(ExcelXLSXestimateGUID)
        tempguidarray(3) = newguid

        Return tempguidarray

    End Function

End Class
