' Stands in for the add-in runtime's factories: Microsoft.Office.Tools.Factory, which makes the
' add-in's task pane and smart tag collections and hands out the ribbon factory, and
' Microsoft.Office.Tools.Excel.ApplicationFactory, the one the host gives an Excel add-in.
Namespace Microsoft.Office.Tools

    Public MustInherit Class Factory

        Private ReadOnly ribbonFactory As New Microsoft.Office.Tools.Ribbon.RibbonFactory

        Public Function GetRibbonFactory() As Microsoft.Office.Tools.Ribbon.RibbonFactory
            Return ribbonFactory
        End Function

        Public Function CreateCustomTaskPaneCollection(hostItemProvider As Object, serviceProvider As IServiceProvider, primaryCookie As String, identifier As String, containerComponent As Object) As CustomTaskPaneCollection
            Return New CustomTaskPaneCollection
        End Function

        Public Function CreateSmartTagCollection(hostItemProvider As Object, serviceProvider As IServiceProvider, primaryCookie As String, identifier As String, containerComponent As Object) As SmartTagCollection
            Return New SmartTagCollection
        End Function

    End Class

    ''' <summary>The add-in's task panes; it opens none.</summary>
    Public NotInheritable Class CustomTaskPaneCollection
        Implements IDisposable

        Public Sub BeginInit()
        End Sub

        Public Sub EndInit()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>The add-in's smart tags; it registers none.</summary>
    Public NotInheritable Class SmartTagCollection
        Implements IDisposable

        Public Sub BeginInit()
        End Sub

        Public Sub EndInit()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace

Namespace Microsoft.Office.Tools.Excel

    Public NotInheritable Class ApplicationFactory
        Inherits Microsoft.Office.Tools.Factory
    End Class

End Namespace
