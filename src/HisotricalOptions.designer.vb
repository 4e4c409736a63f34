<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HisotricalOptions
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HisotricalOptions))
        Me.DaysFloat = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.ReportPeriodSelect = New System.Windows.Forms.Button()
        Me.ReportPeriodDescr = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'DaysFloat
        '
        Me.DaysFloat.Enabled = False
        Me.DaysFloat.Location = New System.Drawing.Point(340, 12)
        Me.DaysFloat.Name = "DaysFloat"
        Me.DaysFloat.Size = New System.Drawing.Size(100, 20)
        Me.DaysFloat.TabIndex = 1
        Me.DaysFloat.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(322, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Maximum float for a task to be considered Nearly Critical (days)"
        Me.Label1.UseCompatibleTextRendering = True
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(284, 67)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(75, 23)
        Me.OkButton.TabIndex = 2
        Me.OkButton.Text = "OK"
        Me.OkButton.UseCompatibleTextRendering = True
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'Cancel
        '
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Location = New System.Drawing.Point(365, 67)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Cancel.TabIndex = 2
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseCompatibleTextRendering = True
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'ReportPeriodSelect
        '
        Me.ReportPeriodSelect.Enabled = False
        Me.ReportPeriodSelect.Location = New System.Drawing.Point(12, 38)
        Me.ReportPeriodSelect.Name = "ReportPeriodSelect"
        Me.ReportPeriodSelect.Size = New System.Drawing.Size(122, 23)
        Me.ReportPeriodSelect.TabIndex = 3
        Me.ReportPeriodSelect.Text = "Report Period End"
        Me.ReportPeriodSelect.UseVisualStyleBackColor = True
        '
        'ReportPeriodDescr
        '
        Me.ReportPeriodDescr.AutoSize = True
        Me.ReportPeriodDescr.Location = New System.Drawing.Point(140, 43)
        Me.ReportPeriodDescr.Name = "ReportPeriodDescr"
        Me.ReportPeriodDescr.Size = New System.Drawing.Size(39, 13)
        Me.ReportPeriodDescr.TabIndex = 4
        Me.ReportPeriodDescr.Text = "Label2"
        '
        'HisotricalOptions
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(454, 100)
        Me.Controls.Add(Me.ReportPeriodDescr)
        Me.Controls.Add(Me.ReportPeriodSelect)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DaysFloat)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "HisotricalOptions"
        Me.Text = "Historical Options"
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
    Friend WithEvents DaysFloat As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents ReportPeriodSelect As System.Windows.Forms.Button
    Friend WithEvents ReportPeriodDescr As System.Windows.Forms.Label
End Class
