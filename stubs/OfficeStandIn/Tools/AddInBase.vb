' Stands in for the add-in runtime's AddInBase (Microsoft.Office.Tools): the base class of the
' add-in's ThisAddIn. The host program constructs the add-in, then calls RunStartup and, when it
' closes, RunShutdown; these take the place of the runtime's own entry interfaces.
Namespace Microsoft.Office.Tools

    Public Class AddInBase

        Private ReadOnly serviceProvider As IServiceProvider

        Public Event Startup As EventHandler
        Public Event Shutdown As EventHandler

        ''' <summary>
        ''' The host items (the Excel Application) come from serviceProvider.GetService(type).
        ''' </summary>
        Public Sub New(factory As Factory, serviceProvider As IServiceProvider, primaryCookie As String, identifier As String)
            Me.serviceProvider = serviceProvider
        End Sub

        ''' <summary>
        ''' Runs the start-up in the runtime's order and returns the ribbon the add-in built.
        ''' </summary>
        Public Function RunStartup() As Microsoft.Office.Core.IRibbonExtensibility
            Initialize()
            InitializeDataBindings()
            RunStartup = CreateRibbonExtensibilityObject()
            FinishInitialization()
        End Function

        Public Sub RunShutdown()
            OnShutdown()
        End Sub

        Protected Overridable Sub Initialize()
        End Sub

        Protected Overridable Sub InitializeDataBindings()
        End Sub

        Protected Overridable Sub FinishInitialization()
        End Sub

        Protected Overridable Function CreateRibbonExtensibilityObject() As Microsoft.Office.Core.IRibbonExtensibility
            Return Nothing
        End Function

        Protected Overridable Sub OnStartup()
            RaiseEvent Startup(Me, EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnShutdown()
            RaiseEvent Shutdown(Me, EventArgs.Empty)
        End Sub

        Protected Function GetHostItem(Of T)(type As Type, primaryCookie As String) As T
            Return DirectCast(serviceProvider.GetService(type), T)
        End Function

        Protected ReadOnly Property DataHost As Microsoft.VisualStudio.Tools.Applications.Runtime.ICachedDataProvider
            Get
                Return Nothing
            End Get
        End Property

        Public Sub BeginInit()
        End Sub

        Public Sub EndInit()
        End Sub

    End Class

End Namespace
