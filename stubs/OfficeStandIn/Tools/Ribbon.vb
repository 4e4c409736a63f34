' Stands in for the add-in runtime's ribbon (Microsoft.Office.Tools.Ribbon): the ribbon classes
' the add-in's ribbon designers build, kept as plain objects that the host program shows.
' The host raises a ribbon's Load with PerformLoad and a button's Click with PerformClick.
Namespace Microsoft.Office.Tools.Ribbon

    Public Interface IRibbonExtension
    End Interface

    Public Class RibbonUIEventArgs
        Inherits EventArgs
    End Class

    Public Class RibbonControlEventArgs
        Inherits EventArgs
    End Class

    Public Class RibbonFactory

        Private ribbons As IRibbonExtension() = {}

        Public Function CreateRibbonTab() As RibbonTab
            Return New RibbonTab
        End Function

        Public Function CreateRibbonGroup() As RibbonGroup
            Return New RibbonGroup
        End Function

        Public Function CreateRibbonButton() As RibbonButton
            Return New RibbonButton
        End Function

        ''' <summary>The ribbons given here are the ones the host shows.</summary>
        Public Function CreateRibbonManager(ribbons As IRibbonExtension()) As Microsoft.Office.Core.IRibbonExtensibility
            Me.ribbons = ribbons
            Return New RibbonManager(ribbons)
        End Function

        Friend Function GetRibbon(Of T As RibbonBase)() As T
            For Each extension In ribbons
                If TypeOf extension Is T Then Return DirectCast(extension, T)
            Next
            Return Nothing
        End Function

    End Class

    Public NotInheritable Class RibbonManager
        Implements Microsoft.Office.Core.IRibbonExtensibility

        Public ReadOnly Property Ribbons As IRibbonExtension()

        Friend Sub New(ribbons As IRibbonExtension())
            Me.Ribbons = ribbons
        End Sub

    End Class

    Public MustInherit Class RibbonCollectionBase

        Private ReadOnly factory As RibbonFactory

        Protected Sub New(factory As RibbonFactory)
            Me.factory = factory
        End Sub

        Protected Function GetRibbon(Of T As RibbonBase)() As T
            Return factory.GetRibbon(Of T)()
        End Function

    End Class

    Public Class RibbonBase
        Inherits System.ComponentModel.Component
        Implements IRibbonExtension

        Public Event Load(sender As Object, e As RibbonUIEventArgs)

        Public ReadOnly Property Factory As RibbonFactory
        Public ReadOnly Property Tabs As New List(Of RibbonTab)
        Public Property RibbonType As String
        Public Property Name As String

        Public Sub New(factory As RibbonFactory)
            Me.Factory = factory
        End Sub

        Public Sub PerformLoad()
            RaiseEvent Load(Me, New RibbonUIEventArgs)
        End Sub

    End Class

    Public MustInherit Class RibbonComponent

        Public Property Label As String
        Public Property Name As String

        ''' <summary>
        ''' These layout calls have empty bodies in this stub, so they change nothing, unlike the
        ''' runtime's ribbon controls, where they hold off and then resume the ribbon's layout
        ''' logic.
        ''' </summary>
        Public Sub SuspendLayout()
        End Sub

        Public Sub ResumeLayout(performLayout As Boolean)
        End Sub

        Public Sub PerformLayout()
        End Sub

    End Class

    Public Class RibbonTab
        Inherits RibbonComponent

        Public ReadOnly Property Groups As New List(Of RibbonGroup)
    End Class

    Public Class RibbonGroup
        Inherits RibbonComponent

        Public ReadOnly Property Items As New List(Of RibbonComponent)
        Public Property Visible As Boolean = True
    End Class

    Public Class RibbonButton
        Inherits RibbonComponent

        Public Event Click(sender As Object, e As RibbonControlEventArgs)

        Public Sub PerformClick()
            RaiseEvent Click(Me, New RibbonControlEventArgs)
        End Sub
    End Class

End Namespace
