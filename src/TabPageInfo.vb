Imports System.Windows.Forms
Class TabPageInfo
    ''' --------------------------------------
    ''' <summary>The name of the tabpage in the control</summary>
    ''' --------------------------------------
    Public TabPageName As String
    ''' --------------------------------------
    ''' <summary>A description of the tabpage to show to the user</summary>
    ''' --------------------------------------
    Public TabPageDescription As String
    ''' --------------------------------------
    ''' <summary>The tabpage object</summary>
    ''' --------------------------------------
    Public TabPage As TabPage
    ''' --------------------------------------
    ''' <summary>A collection of checkboxes that are used to control
    '''          the above tab page.</summary>
    ''' --------------------------------------
    Public EnabledControlsColl As New Collection
    Public OutputValidWhen As OutputValidWhenEnum
    Public HardRemove As Boolean
    ''' --------------------------------------
    ''' <summary>Provides an instance of TabPageInfo</summary>
    ''' --------------------------------------
    ReadOnly Property getobject() As TabPageInfo
        Get
            getobject = Me
        End Get
    End Property
    ''' --------------------------------------
    ''' <summary>Create the object with the specified properties</summary>
    ''' --------------------------------------
    Public Sub New(ByVal TbPageName As String, ByVal Description As String, _
                ByVal tabpageCtrl As TabPage, _
                ByVal enabledCtrl1 As CheckBox, ByVal outputValidWhenVal As OutputValidWhenEnum)
        TabPageName = TbPageName
        TabPageDescription = Description
        TabPage = tabpageCtrl
        OutputValidWhen = outputValidWhenVal
        EnabledControlsColl.Add(enabledCtrl1)
    End Sub
    ''' --------------------------------------
    ''' <summary>Create the object with extra checkbox control</summary>
    ''' --------------------------------------
    Public Sub New(ByVal TbPageName As String, ByVal Description As String, _
                ByVal tabpageCtrl As TabPage, ByVal enabledCtrl1 As CheckBox, _
                ByVal enabledCtrl2 As CheckBox, _
                ByVal outputvalidwhenval As OutputValidWhenEnum)
        Me.New(TbPageName, Description, tabpageCtrl, enabledCtrl1, outputvalidwhenval)
        EnabledControlsColl.Add(enabledCtrl2)
    End Sub
End Class
