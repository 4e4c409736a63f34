''' <summary>
''' Chooses the reporting period: its length, and for all but daily periods, optionally the day
''' they end on (a weekday, a day of the month, or the end of a chosen month for quarters and
''' years). Calc is replaced only on OK; the object that was passed in is never changed.
''' </summary>
Friend Class PeriodSelector

    Private myCalc As New periodCalculations

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        cboPeriod.SelectedIndex = periodCalculations.CalculationType.Monthly
    End Sub

    Public Property Calc() As periodCalculations
        Get
            Return myCalc
        End Get
        Set(ByVal value As periodCalculations)
            myCalc = value
            ' The list index is the CalculationType number. Selecting it refills cboSpecial.
            cboPeriod.SelectedIndex = value.getcalculation()
            chkSpecial.Checked = value.getSpecial()
            If value.getSpecial() Then
                Select Case value.getcalculation()
                    Case periodCalculations.CalculationType.Weekely
                        cboSpecial.SelectedIndex = value.GetSpecialDay()
                    Case periodCalculations.CalculationType.Monthly
                        cboSpecial.SelectedIndex = value.GetSpecialDay() - 1
                    Case Else
                        cboSpecial.SelectedIndex = value.GetSpecialMonth() - 1
                End Select
            End If
        End Set
    End Property

    ''' <summary>
    ''' Fills cboSpecial with the end days the period length allows. periodCalculations takes the
    ''' weekday as an EVEdayOfWeek number, the day of month as the day, and for quarters and years
    ''' only the end of a month. Quarters are named by their first end month, January to March,
    ''' since the other three follow it. Days of the month stop at 28 so that every month has the
    ''' day.
    ''' </summary>
    Private Sub cboPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPeriod.SelectedIndexChanged
        cboSpecial.Items.Clear()
        Select Case cboPeriod.SelectedIndex
            Case periodCalculations.CalculationType.Weekely
                For day As Integer = periodCalculations.EVEdayOfWeek.Sunday To periodCalculations.EVEdayOfWeek.Saturday
                    cboSpecial.Items.Add(CType(day, periodCalculations.EVEdayOfWeek).ToString)
                Next
            Case periodCalculations.CalculationType.Monthly
                For day As Integer = 1 To 28
                    cboSpecial.Items.Add(day & periodCalculations.getSuffix(day) & " of the month")
                Next
            Case periodCalculations.CalculationType.Quarterly
                For month As Integer = 1 To 3
                    cboSpecial.Items.Add("End of " & MonthName(month, True) & ", " & MonthName(month + 3, True) & ", " & MonthName(month + 6, True) & ", " & MonthName(month + 9, True))
                Next
            Case periodCalculations.CalculationType.Yearly
                For month As Integer = 1 To 12
                    cboSpecial.Items.Add("End of " & MonthName(month))
                Next
        End Select
        If cboSpecial.Items.Count > 0 Then cboSpecial.SelectedIndex = 0
        ' Daily periods have no special form.
        chkSpecial.Enabled = cboSpecial.Items.Count > 0
        cboSpecial.Enabled = chkSpecial.Enabled And chkSpecial.Checked
    End Sub

    Private Sub chkSpecial_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSpecial.CheckedChanged
        cboSpecial.Enabled = chkSpecial.Enabled And chkSpecial.Checked
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim newCalc As New periodCalculations
        Dim type As periodCalculations.CalculationType = CType(cboPeriod.SelectedIndex, periodCalculations.CalculationType)
        If chkSpecial.Enabled And chkSpecial.Checked Then
            Select Case type
                Case periodCalculations.CalculationType.Weekely
                    newCalc.setSpecialCalculation(type, 0, cboSpecial.SelectedIndex)
                Case periodCalculations.CalculationType.Monthly
                    newCalc.setSpecialCalculation(type, 0, cboSpecial.SelectedIndex + 1)
                Case Else
                    ' -1 is the end of the month.
                    newCalc.setSpecialCalculation(type, cboSpecial.SelectedIndex + 1, -1)
            End Select
        Else
            newCalc.setCalculation(type)
        End If
        myCalc = newCalc
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
