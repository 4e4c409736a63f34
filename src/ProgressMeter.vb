''' <summary>
''' A progress window behind IEveProgressMeter. Progress past the maximum stays at the maximum.
''' </summary>
Friend Class ProgressMeter
    Implements IEveProgressMeter

    Private form As frmProgress

    Public Sub New(ByVal progressForm As frmProgress)
        form = progressForm
        form.Show()
    End Sub

    Public Sub SetMax(ByVal max As Integer) Implements IEveProgressMeter.SetMax
        form.ProgressBar1.Maximum = max
    End Sub

    Public Sub IncrementProgress() Implements IEveProgressMeter.IncrementProgress
        IncrementProgress(1)
    End Sub

    Public Sub IncrementProgress(ByVal amount As Integer) Implements IEveProgressMeter.IncrementProgress
        ' Adds to the bar's current value and lets SetCurrentProgress apply the cap, so with
        ' Maximum 10 and Value 9, adding 3 leaves the bar at 10.
        SetCurrentProgress(form.ProgressBar1.Value + amount)
    End Sub

    Public Sub SetCurrentProgress(ByVal amount As Integer) Implements IEveProgressMeter.SetCurrentProgress
        ' Capped at Maximum: amount 12 with Maximum 10 sets 10.
        form.ProgressBar1.Value = Math.Min(amount, form.ProgressBar1.Maximum)
        ' Repaints now rather than waiting for the message loop, so the bar moves during long work
        ' on this thread.
        form.Refresh()
    End Sub

    Public Sub Completed() Implements IEveProgressMeter.Completed
        SetCurrentProgress(form.ProgressBar1.Maximum)
    End Sub

    ''' <summary>
    ''' Closing twice does no harm.
    ''' </summary>
    Public Sub Close() Implements IEveProgressMeter.Close
        ' The window is closed through the same shared progressWindowLocation that created it.
        progressWindowLocation.GetSharedInstance.CloseForm(form)
    End Sub

End Class
