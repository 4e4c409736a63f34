''' <summary>
''' Dialog for historical report options: the near-critical float in days and the report period. The
''' caller must set myFile before showing it, because Load reads the current float and the stored
''' period settings from it. The period button edits reportPeriod through a PeriodSelector. Callers
''' read the Have/NearCriticalFloat properties and reportPeriod after OK.
''' </summary>
Class HisotricalOptions
        

    Public Sub EnableHistoricalPeriod()
        ReportPeriodSelect.Enabled = True
    End Sub

    Public Sub EnableHistoricalCustomFloat()
        DaysFloat.Enabled = True
    End Sub

    Public ReadOnly Property HaveCriticalFloat() As Boolean
        Get
            Return DaysFloat.Enabled
        End Get
    End Property

    Public ReadOnly Property NearCriticalFloat() As Integer
        Get
            ' CInt rounds fractional text, so "2.5" gives 2, and it relies on OkButton_Click
            ' having checked the text first.
            Return CInt(DaysFloat.Text)
        End Get
    End Property

    Public ReadOnly Property HavePeriod() As Boolean
        Get
            Return ReportPeriodSelect.Enabled
        End Get
    End Property

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        If DaysFloat.Enabled = True Then
            ' CDbl compares against the Integer bounds, so the text is rejected before
            ' NearCriticalFloat's CInt could overflow. A disabled field skips the check.
            If Not IsNumeric(DaysFloat.Text) OrElse CDbl(DaysFloat.Text) > Integer.MaxValue OrElse CDbl(DaysFloat.Text) < Integer.MinValue Then
                MsgBox("The float needs to be a numeric value")
                ' Leaving DialogResult unset keeps the dialog open so the user can correct the
                ' value.
                Exit Sub
            End If
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Public myFile As evefile
    Public reportPeriod As New periodCalculations
    Private Sub HisotricalOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DaysFloat.Text = myFile.getNearCriticalLag.ToString

        Dim somestring As String

        somestring = myFile.getReportPeriod
        ' An empty settings string leaves reportPeriod at its defaults.
        If somestring = "" Then
            'Do nothing
        Else
            reportPeriod.writeSettignsString(somestring)
        End If

        ReportPeriodDescr.Text = "Current Period: " & reportPeriod.printCalculationType

    End Sub

    Private Sub ReportPeriodSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportPeriodSelect.Click
        Dim PeriodSelect As New PeriodSelector

        PeriodSelect.Calc = Me.reportPeriod

        If PeriodSelect.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            'Do nothing
        Else
            ' Any result other than Cancel takes the selector's Calc as the new period.
            Me.reportPeriod = PeriodSelect.Calc()
            ReportPeriodDescr.Text = "Current Period: " & reportPeriod.printCalculationType
        End If
        PeriodSelect.Dispose()

    End Sub
End Class
