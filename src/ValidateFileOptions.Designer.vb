<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ValidateFileOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CboFiles As System.Windows.Forms.ComboBox
    Public WithEvents cmdOk As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
	Friend WithEvents Opts As System.Windows.Forms.Button
	Friend WithEvents ValidateEstimateData As System.Windows.Forms.CheckBox
	Friend WithEvents ReportPeriod As System.Windows.Forms.Label
	Friend WithEvents SelectReportPeriod As System.Windows.Forms.Button
	Friend WithEvents lblCboPrompt As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ValidateFileOptions))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.CboFiles = New System.Windows.Forms.ComboBox()
		Me.cmdOk = New System.Windows.Forms.Button()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.lblCboPrompt = New System.Windows.Forms.Label()
		Me.Opts = New System.Windows.Forms.Button()
		Me.ValidateEstimateData = New System.Windows.Forms.CheckBox()
		Me.ReportPeriod = New System.Windows.Forms.Label()
		Me.SelectReportPeriod = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		'
		'CboFiles
		'
		Me.CboFiles.BackColor = System.Drawing.SystemColors.Window
		Me.CboFiles.Cursor = System.Windows.Forms.Cursors.Default
		Me.CboFiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CboFiles.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CboFiles.Location = New System.Drawing.Point(145, 12)
		Me.CboFiles.Name = "CboFiles"
		Me.CboFiles.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CboFiles.Size = New System.Drawing.Size(280, 21)
		Me.CboFiles.TabIndex = 1
		'
		'cmdOk
		'
		Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOk.Location = New System.Drawing.Point(447, 62)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOk.Size = New System.Drawing.Size(75, 23)
		Me.cmdOk.TabIndex = 2
		Me.cmdOk.Text = "OK"
		Me.cmdOk.UseCompatibleTextRendering = True
		Me.cmdOk.UseVisualStyleBackColor = True
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(528, 62)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
		Me.cmdCancel.TabIndex = 3
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseCompatibleTextRendering = True
		Me.cmdCancel.UseVisualStyleBackColor = True
		'
		'lblCboPrompt
		'
		Me.lblCboPrompt.AutoSize = True
		Me.lblCboPrompt.Location = New System.Drawing.Point(12, 15)
		Me.lblCboPrompt.Name = "lblCboPrompt"
		Me.lblCboPrompt.Size = New System.Drawing.Size(127, 17)
		Me.lblCboPrompt.TabIndex = 0
		Me.lblCboPrompt.Text = "Please Select Workbook"
		Me.lblCboPrompt.UseCompatibleTextRendering = True
		'
		'Opts
		'
		Me.Opts.Location = New System.Drawing.Point(431, 10)
		Me.Opts.Name = "Opts"
		Me.Opts.Size = New System.Drawing.Size(75, 23)
		Me.Opts.TabIndex = 4
		Me.Opts.Text = "Options"
		Me.Opts.UseVisualStyleBackColor = True
		'
		'ValidateEstimateData
		'
		Me.ValidateEstimateData.AutoSize = True
		Me.ValidateEstimateData.Location = New System.Drawing.Point(470, 39)
		Me.ValidateEstimateData.Name = "ValidateEstimateData"
		Me.ValidateEstimateData.Size = New System.Drawing.Size(133, 17)
		Me.ValidateEstimateData.TabIndex = 5
		Me.ValidateEstimateData.Text = "Validate Estimate Data"
		Me.ValidateEstimateData.UseVisualStyleBackColor = True
		'
		'ReportPeriod
		'
		Me.ReportPeriod.AutoSize = True
		Me.ReportPeriod.Location = New System.Drawing.Point(12, 40)
		Me.ReportPeriod.Name = "ReportPeriod"
		Me.ReportPeriod.Size = New System.Drawing.Size(28, 13)
		Me.ReportPeriod.TabIndex = 6
		Me.ReportPeriod.Text = "XXX"
		'
		'SelectReportPeriod
		'
		Me.SelectReportPeriod.Location = New System.Drawing.Point(512, 9)
		Me.SelectReportPeriod.Name = "SelectReportPeriod"
		Me.SelectReportPeriod.Size = New System.Drawing.Size(91, 23)
		Me.SelectReportPeriod.TabIndex = 7
		Me.SelectReportPeriod.Text = "Report Period"
		Me.SelectReportPeriod.UseVisualStyleBackColor = True
		'
		'ValidateFileOptions
		'
		Me.AcceptButton = Me.cmdOk
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(620, 96)
		Me.Controls.Add(Me.SelectReportPeriod)
		Me.Controls.Add(Me.ReportPeriod)
		Me.Controls.Add(Me.ValidateEstimateData)
		Me.Controls.Add(Me.Opts)
		Me.Controls.Add(Me.lblCboPrompt)
		Me.Controls.Add(Me.CboFiles)
		Me.Controls.Add(Me.cmdOk)
		Me.Controls.Add(Me.cmdCancel)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 15)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "ValidateFileOptions"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Select Workbook"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
End Class
