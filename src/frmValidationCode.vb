' Registration dialog that passes expiry, customer number and key to SecurityCodes.saveRegKeys.
' The public Cancel field tells the caller whether the user gave up.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Friend Class frmValidationCode
	Inherits System.Windows.Forms.Form
	Public Cancel As Boolean
	
	Private Sub cmd_ok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_ok.Click
		
		If Not SecurityCodes.saveRegKeys(txtExpiry.Text, txtCustNumber.Text, txtKey.Text) Then
			MsgBox("The registration keys you have supplied are invalid. Please type them in exactly as they were sent to you. Case is important.")
			' A DialogResult of None keeps the form open for another attempt.
			Me.DialogResult = Windows.Forms.DialogResult.None
			Exit Sub
		End If
		Cancel = False
		Me.DialogResult = Windows.Forms.DialogResult.OK
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Cancel = True
		Me.DialogResult = Windows.Forms.DialogResult.Cancel
	End Sub

End Class
