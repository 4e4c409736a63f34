''' <summary>
''' Lets the user pick a status date and, on OK, writes it as yyyy-MMM-dd text into cell B2 of the
''' control sheet of the file passed to Setup. Setup must run before OK is clicked. Cancel only
''' closes the dialog with a Cancel result.
''' </summary>
Friend Class frmStausDate

    Private FileDetails As evefile
    Private earliest As Date

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Sub Setup(ByRef newfile As evefile, ByRef firstdate As Date, ByRef statusdate As Date)
        FileDetails = newfile
        earliest = firstdate
        StatusDatePicker.Value = statusdate
    End Sub
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        FileDetails.ControlSheet.Range("B2").Value = StatusDatePicker.Value.ToString("yyyy-MMM-dd")

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
