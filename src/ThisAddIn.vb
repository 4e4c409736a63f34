' Hosts the add-in inside Excel through the Office tools runtime. The constructor stores the
' factory, and Initialize fetches the Excel Application host item and builds the task pane and
' smart tag collections. FinishInitialization then raises Startup through OnStartup. The Startup
' handler publishes the Application to EVEglobals, runs the license expiry warning and loads
' plugins through the shared PluginDriver. Shutdown clears that reference and forces collection,
' while OnShutdown disposes both collections before the base shutdown runs.
Imports System.Windows.Forms
<Microsoft.VisualStudio.Tools.Applications.Runtime.StartupObjectAttribute(0), _
 System.Security.Permissions.PermissionSetAttribute(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
Public NotInheritable Class ThisAddIn
    Inherits Microsoft.Office.Tools.AddInBase

    ''' <summary>
    ''' Both collections stay Nothing until InitializeControls runs, so BeginInitialization,
    ''' EndInitialization and OnShutdown depend on Initialize having run first.
    ''' </summary>
    Friend WithEvents CustomTaskPanes As Microsoft.Office.Tools.CustomTaskPaneCollection

    Friend WithEvents VstoSmartTags As Microsoft.Office.Tools.SmartTagCollection

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Sub New(ByVal factory As Microsoft.Office.Tools.Excel.ApplicationFactory, ByVal serviceProvider As System.IServiceProvider)
        MyBase.New(CType(factory, Microsoft.Office.Tools.Factory), serviceProvider, "AddIn", "ThisAddIn")
        ' Set here, before Initialize, because InitializeControls and
        ' CreateRibbonExtensibilityObject both read Globals.Factory.
        Globals.Factory = factory
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "12.0.0.0")> _
    Friend WithEvents Application As Global.Microsoft.Office.Interop.Excel.Application

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "12.0.0.0"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub Initialize()
        MyBase.Initialize()
        ' The host Application must be in place before Startup fires, since the Startup handler
        ' copies it into EVEglobals.
        Me.Application = Me.GetHostItem(Of Global.Microsoft.Office.Interop.Excel.Application)(GetType(Global.Microsoft.Office.Interop.Excel.Application), "Application")
        Globals.ThisAddIn = Me
        ' Enabled before any Windows Forms control is created, so later forms and panes draw with
        ' visual styles.
        System.Windows.Forms.Application.EnableVisualStyles()
        ' Cached data is filled before controls and components are created; InitializeData runs
        ' last and is empty.
        InitializeCachedData()
        InitializeControls()
        InitializeComponents()
        InitializeData()
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "12.0.0.0"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub FinishInitialization()
        Me.OnStartup()
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "12.0.0.0"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub InitializeDataBindings()
        ' BindToData is empty, so this bracket only pairs BeginInit and EndInit on the add-in and
        ' both collections.
        Me.BeginInitialization()
        Me.BindToData()
        Me.EndInitialization()
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "12.0.0.0"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeCachedData()
        ' Cached members are filled only when a data host exists and reports its cache as
        ' initialized; otherwise nothing happens.
        If (Not (Me.DataHost) Is Nothing) Then
            If Me.DataHost.IsCacheInitialized Then
                Me.DataHost.FillCachedData(Me)
            End If
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "12.0.0.0"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeData()
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "12.0.0.0"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub BindToData()
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub StartCaching(ByVal MemberName As String)
        ' Like StopCaching, IsCached and NeedsFill, this passes Me as the owner so the data host
        ' keys the member name to this add-in.
        Me.DataHost.StartCaching(Me, MemberName)
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub StopCaching(ByVal MemberName As String)
        Me.DataHost.StopCaching(Me, MemberName)
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function IsCached(ByVal MemberName As String) As Boolean
        Return Me.DataHost.IsCached(Me, MemberName)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "12.0.0.0"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub BeginInitialization()
        ' Begin order is add-in, panes, smart tags; EndInitialization closes them in reverse so
        ' the scopes nest.
        Me.BeginInit()
        Me.CustomTaskPanes.BeginInit()
        Me.VstoSmartTags.BeginInit()
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "12.0.0.0"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub EndInitialization()
        Me.VstoSmartTags.EndInit()
        Me.CustomTaskPanes.EndInit()
        Me.EndInit()
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "12.0.0.0"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeControls()
        ' Each collection is built through the factory with Me as its owner, under the same name
        ' and identifier string.
        Me.CustomTaskPanes = CType(Globals.Factory.CreateCustomTaskPaneCollection(Nothing, Nothing, "CustomTaskPanes", "CustomTaskPanes", Me), Microsoft.Office.Tools.CustomTaskPaneCollection)
        Me.VstoSmartTags = CType(Globals.Factory.CreateSmartTagCollection(Nothing, Nothing, "VstoSmartTags", "VstoSmartTags", Me), Microsoft.Office.Tools.SmartTagCollection)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "12.0.0.0"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeComponents()
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function NeedsFill(ByVal MemberName As String) As Boolean
        Return Me.DataHost.NeedsFill(Me, MemberName)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "12.0.0.0"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub OnShutdown()
        ' Disposed in reverse of creation, and before MyBase.OnShutdown so the base shutdown runs
        ' after the collections are released.
        DirectCast(Me.VstoSmartTags, System.IDisposable).Dispose()
        DirectCast(Me.CustomTaskPanes, System.IDisposable).Dispose()
        MyBase.OnShutdown()
    End Sub

    Private Sub ThisAddIn_Startup() Handles Me.Startup

        Try
            ' have to keep a handle on the ExcelApp in EVEGlobals:
            EVEglobals.ExcelApp = Me.Application

            'codes for the EVE license control
            SecurityCodes.WarnOnAproachingExpiry()

            ' One shared driver instance loads the plugins, so a failure inside LoadPlugins lands
            ' in the Catch blocks below.
            Dim p As PluginDriver = PluginDriver.getSharePluginDriver
            p.LoadPlugins()

        Catch exp As Reflection.ReflectionTypeLoadException
            ' Gathers every loader error. For example, two failures with messages A and B give a
            ' newline, "Additional information:", a newline, A, a newline, B.
            Dim msgstr As String = vbNewLine & "Additional information:"
            For Each ex As Exception In exp.LoaderExceptions
                msgstr += vbNewLine & ex.Message
            Next
            Utils.DisplayException(exp, "While trying to load the EVEngine Plugin" & msgstr)
            ' After the message, the cursor and display-update helpers are called and a collection
            ' is forced.
            Utils.clearCursor()
            Utils.clearDisplayUpdates()
            GC.Collect()
        Catch exp As Exception

            ' Any other startup error is only displayed and not rethrown, so Excel keeps running
            ' with the add-in loaded.
            Utils.DisplayException(exp, "while trying to load the EVE add-in")
        End Try

    End Sub

    Private Sub ThisAddIn_Shutdown() Handles Me.Shutdown

        ' Every error in this handler is skipped, so shutdown runs to its end even if a step
        ' throws.
        On Error Resume Next
        EVEglobals.ExcelApp = Nothing

        ' The first collection runs finalizers of dead objects, such as COM wrappers; the second
        ' pass frees what those finalizers released.
        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()
        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()

    End Sub

    Protected Overrides Function CreateRibbonExtensibilityObject() As Microsoft.Office.Core.IRibbonExtensibility
        ' The runtime calls this to obtain the ribbon.
        Dim ribbon As Microsoft.Office.Tools.Ribbon.IRibbonExtension = New RibbonControl()
        ' The ribbon manager is built from a single-element array holding only RibbonControl, the
        ' fullest ribbon: it holds every button of RibbonStandard and RibbonPremium and more.
        Return Globals.Factory.GetRibbonFactory().CreateRibbonManager(New Microsoft.Office.Tools.Ribbon.IRibbonExtension() {ribbon})

    End Function

End Class
