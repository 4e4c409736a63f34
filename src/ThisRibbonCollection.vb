' Gives typed, read-only access to three ribbon classes, each property asking the inherited
' RibbonCollectionBase for the ribbon held under its class type.
<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "12.0.0.0")> _
Partial Friend NotInheritable Class ThisRibbonCollection
    Inherits Global.Microsoft.Office.Tools.Ribbon.RibbonCollectionBase

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Sub New(ByVal factory As Global.Microsoft.Office.Tools.Ribbon.RibbonFactory)
        MyBase.New(factory)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend ReadOnly Property RibbonControls() As RibbonControl
        Get
            ' The lookup is keyed by the generic type argument, not by the property name, and
            ' nothing is cached here, so each read repeats the lookup.
            Return Me.GetRibbon(Of RibbonControl)()
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend ReadOnly Property RibbonPremium() As RibbonPremium
        Get
            ' This property's name matches its ribbon class.
            Return Me.GetRibbon(Of RibbonPremium)()
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend ReadOnly Property StandardRibbon() As RibbonStandard
        Get
            ' The property name differs from the RibbonStandard class it returns.
            Return Me.GetRibbon(Of RibbonStandard)()
        End Get
    End Property
End Class
