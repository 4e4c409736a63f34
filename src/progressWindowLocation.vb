''' <summary>
''' Makes the progress windows and places them so that windows open at the same time (every report
''' of a run opens its own in Setup) stack one under another instead of on top of each other. A
''' closed window's place is given to the next new one.
''' </summary>
Friend Class progressWindowLocation

    Private Shared sharedInstance As progressWindowLocation

    ''' <summary>
    ''' Entry n is the window in place n, or Nothing when that place is free.
    ''' </summary>
    Private windows As New List(Of frmProgress)

    Public Shared Function GetSharedInstance() As progressWindowLocation
        If sharedInstance Is Nothing Then sharedInstance = New progressWindowLocation
        Return sharedInstance
    End Function

    ''' <summary>
    ''' Closes every window still open and drops the shared instance.
    ''' </summary>
    Public Shared Sub DestroyWindowManager()
        If sharedInstance Is Nothing Then Exit Sub
        For Each frm As frmProgress In sharedInstance.windows
            If frm IsNot Nothing Then frm.Close()
        Next
        sharedInstance = Nothing
    End Sub

    ''' <summary>
    ''' The window is not shown yet: the caller shows it.
    ''' </summary>
    Public Function NewWindow(ByVal title As String) As frmProgress
        Dim frm As New frmProgress
        frm.Text = title
        Dim place As Integer = windows.IndexOf(Nothing)
        If place < 0 Then
            place = windows.Count
            windows.Add(frm)
        Else
            windows(place) = frm
        End If
        ' Centred across the screen, from the top down; past the bottom the places start again at
        ' the top.
        Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
        Dim rows As Integer = Math.Max(1, area.Height \ frm.Height)
        frm.Location = New Point(area.Left + (area.Width - frm.Width) \ 2, area.Top + (place Mod rows) * frm.Height)
        Return frm
    End Function

    Public Sub CloseForm(ByVal frm As frmProgress)
        Dim place As Integer = windows.IndexOf(frm)
        If place >= 0 Then windows(place) = Nothing
        frm.Close()
    End Sub

End Class
