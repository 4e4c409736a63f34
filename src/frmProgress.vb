''' <summary>
''' A progress window for one report or import. progressWindowLocation makes and places it; the
''' caller shows it and moves ProgressBar1.
''' </summary>
Friend Class frmProgress

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The work runs on this thread, so the window is painted at once rather than when messages are
    ''' next handled.
    ''' </summary>
    Private Sub frmProgress_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible Then Refresh()
    End Sub

End Class
