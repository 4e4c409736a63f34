Imports System.Windows.Forms

''' --------------------------------------
''' <summary>To allow pages in a tab control to be accessed using
'''        strings to identify the page
'''</summary>
''' --------------------------------------
Class TabPageAccessor
    ''' --------------------------------------
    ''' <summary>Our instance variable holding the tabcontrol to work on</summary>
    ''' --------------------------------------
    Public MyTabControl As TabControl
    ''' --------------------------------------
    ''' <summary>Create a new instance, specifying the tab control
    '''          to work on</summary>
    '''
    ''' <param name="TabCtrl">The tab control to work on</param>
    ''' --------------------------------------
    Sub New(ByRef TabCtrl As TabControl)
        MyTabControl = TabCtrl
    End Sub
    ''' --------------------------------------
    ''' <summary>Return the index of a tabpage with given name in the control, 
    '''         or -1 if not found</summary>
    ''' --------------------------------------
    Function indexOf(ByVal tabpageName As String) As Integer
        Dim I As Integer

        For I = 0 To MyTabControl.TabCount - 1
            If UCase(MyTabControl.TabPages.Item(I).Text) = UCase(tabpageName) Then
                indexOf = I
                Exit Function
            End If
        Next
        Return -1
    End Function
    ''' --------------------------------------
    ''' <summary>Remove a tabpage with given name from the control</summary>
    '''
    ''' <param name="tabpageName">The name of the tabpage to remove</param>
    ''' --------------------------------------
    Sub removePage(ByVal tabpageName As String)
        Dim tp As TabPage
        Dim i As Integer
        i = indexOf(tabpageName)
        If i >= 0 Then
            tp = MyTabControl.TabPages.Item(i)
            MyTabControl.TabPages.Remove(tp)
        End If

    End Sub
    ''' --------------------------------------
    ''' <summary>If the specified tabpage is in the control,
    '''         set it as the selected tab</summary>
    ''' --------------------------------------
    Public Sub SetToActiveIfInPages(ByVal tabpage As TabPage)
        Dim i As Integer
        For i = 0 To MyTabControl.TabCount - 1
            If MyTabControl.TabPages.Item(i) Is tabpage Then
                MyTabControl.SelectedTab = MyTabControl.TabPages.Item(i)
                Exit Sub
            End If
        Next


    End Sub

End Class
