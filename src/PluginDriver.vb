Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' Finds the IEvePlugIn implementers and offers their importers by file extension. One shared
''' instance; LoadPlugins fills it at start-up.
''' </summary>
Friend Class PluginDriver
    Private Shared sharedDriver As PluginDriver

    Private fileImporters As New ImporterList
    Private estimateImporters As New ImporterList

    ''' <summary>
    ''' The importers of one kind, by extension ("csv", without the dot). The first importer found
    ''' for an extension keeps it.
    ''' </summary>
    Private Class ImporterList
        Private importers As New Dictionary(Of String, KeyValuePair(Of IEvePlugIn, Guid))(StringComparer.OrdinalIgnoreCase)
        ''' <summary>
        ''' File description to its extensions as a filter pattern, for example "Excel File" to
        ''' "*.xls;*.xlsx".
        ''' </summary>
        Private fileTypes As New Dictionary(Of String, String)
        ''' <summary>
        ''' The patterns of the importers that IncludeForExtensionsByGuid puts in the listing of
        ''' all project files.
        ''' </summary>
        Private allTypes As String = ""

        Public Sub Add(ByVal plugin As IEvePlugIn, ByVal descriptor As Guid)
            Dim extension As String = plugin.FileExtensionForGuid(descriptor)
            If importers.ContainsKey(extension) Then Return
            importers.Add(extension, New KeyValuePair(Of IEvePlugIn, Guid)(plugin, descriptor))

            Dim description As String = plugin.FileDescriptionForGuid(descriptor)
            If fileTypes.ContainsKey(description) Then
                fileTypes(description) &= ";*." & extension
            Else
                fileTypes.Add(description, "*." & extension)
            End If
            If plugin.IncludeForExtensionsByGuid(descriptor) Then
                If allTypes <> "" Then allTypes &= ";"
                allTypes &= "*." & extension
            End If
        End Sub

        ''' <summary>
        ''' Takes the extension with or without its dot, as Path.GetExtension gives it. A new
        ''' importer on each call; Nothing for an extension no importer claims.
        ''' </summary>
        Public Function getImporter(ByVal extension As String) As IEveFileBasedImporter
            Dim entry As KeyValuePair(Of IEvePlugIn, Guid)
            If Not importers.TryGetValue(extension.TrimStart("."c), entry) Then Return Nothing
            Return entry.Key.FileBasedImporterForGuid(entry.Value)
        End Function

        ''' <summary>
        ''' The filter of Excel's GetOpenFilename: pairs of "description (patterns)" and patterns,
        ''' all comma separated, the listing of all project files first.
        ''' </summary>
        Public Function FilterText() As String
            Dim text As String = "All Project Files (" & allTypes & ")," & allTypes
            For Each fileType As KeyValuePair(Of String, String) In fileTypes
                text &= "," & fileType.Key & " (" & fileType.Value & ")," & fileType.Value
            Next
            Return text
        End Function
    End Class

    Public Shared Function getSharePluginDriver() As PluginDriver
        If sharedDriver Is Nothing Then sharedDriver = New PluginDriver
        Return sharedDriver
    End Function

    ''' <summary>
    ''' Looks through the add-in's own assembly, then through each .dll of the folder that the
    ''' registry value PluginLocation names, where one is set. An assembly whose types can't all be
    ''' loaded throws ReflectionTypeLoadException.
    ''' </summary>
    Public Sub LoadPlugins()
        fileImporters = New ImporterList
        estimateImporters = New ImporterList
        LoadAssembly(Assembly.GetExecutingAssembly)

        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey(EVERegPath)
        If key IsNot Nothing AndAlso key.GetValue(EVERegPlugins) IsNot Nothing Then
            For Each file As String In Directory.GetFiles(CStr(key.GetValue(EVERegPlugins)), "*.dll")
                LoadAssembly(Assembly.LoadFrom(file))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Importers the plugins report as None are not offered.
    ''' </summary>
    Private Sub LoadAssembly(ByVal pluginAssembly As Assembly)
        For Each pluginType As Type In pluginAssembly.GetTypes
            If pluginType.IsClass AndAlso Not pluginType.IsAbstract AndAlso GetType(IEvePlugIn).IsAssignableFrom(pluginType) Then
                Dim plugin As IEvePlugIn = CType(Activator.CreateInstance(pluginType), IEvePlugIn)
                For Each descriptor As Guid In plugin.ImporterGuids
                    Select Case plugin(descriptor)
                        Case ImportSource.FileBased
                            fileImporters.Add(plugin, descriptor)
                        Case ImportSource.EstiamteFileBased
                            estimateImporters.Add(plugin, descriptor)
                    End Select
                Next
            End If
        Next
    End Sub

    Public Function getImporterForExtension(ByVal extension As String) As IEveFileBasedImporter
        Return fileImporters.getImporter(extension)
    End Function

    Public Function getEstimateImporterForExtension(ByVal extension As String) As IEveFileBasedImporter
        Return estimateImporters.getImporter(extension)
    End Function

    Public Function getFileListingBoxText() As String
        Return fileImporters.FilterText()
    End Function

    Public Function getEstimateFileListingBoxText() As String
        Return estimateImporters.FilterText()
    End Function

End Class
