Partial Friend Class frmCrossTab
	Inherits System.Windows.Forms.Form
	
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponentPart16()
		Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label48.Location = New System.Drawing.Point(6, 455)
		Me.Label48.Name = "Label48"
		Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label48.Size = New System.Drawing.Size(27, 17)
		Me.Label48.TabIndex = 16
		Me.Label48.Text = "VAC"
		Me.Label48.UseCompatibleTextRendering = True
		Me.Label56.AutoSize = True
		Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label56.Location = New System.Drawing.Point(6, 395)
		Me.Label56.Name = "Label56"
		Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label56.Size = New System.Drawing.Size(34, 17)
		Me.Label56.TabIndex = 16
		Me.Label56.Text = "BAC2"
		Me.Label56.UseCompatibleTextRendering = True
		Me.Label420.AutoSize = True
		Me.Label420.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label420.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label420.Location = New System.Drawing.Point(6, 375)
		Me.Label420.Name = "Label420"
		Me.Label420.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label420.Size = New System.Drawing.Size(27, 17)
		Me.Label420.TabIndex = 16
		Me.Label420.Text = "BAC"
		Me.Label420.UseCompatibleTextRendering = True
		Me.Label421.AutoSize = True
		Me.Label421.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label421.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label421.Location = New System.Drawing.Point(6, 415)
		Me.Label421.Name = "Label421"
		Me.Label421.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label421.Size = New System.Drawing.Size(27, 17)
		Me.Label421.TabIndex = 17
		Me.Label421.Text = "EAC"
		Me.Label421.UseCompatibleTextRendering = True
		Me.Label422.AutoSize = True
		Me.Label422.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label422.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label422.Location = New System.Drawing.Point(6, 435)
		Me.Label422.Name = "Label422"
		Me.Label422.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label422.Size = New System.Drawing.Size(19, 17)
		Me.Label422.TabIndex = 18
		Me.Label422.Text = "SP"
		Me.Label422.UseCompatibleTextRendering = True
		Me.chkEnableCDR.AutoSize = True
		Me.chkEnableCDR.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkEnableCDR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkEnableCDR.Location = New System.Drawing.Point(3, 3)
		Me.chkEnableCDR.Name = "chkEnableCDR"
		Me.chkEnableCDR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkEnableCDR.Size = New System.Drawing.Size(164, 18)
		Me.chkEnableCDR.TabIndex = 0
		Me.chkEnableCDR.Text = "Enable Custom Data Report"
		Me.chkEnableCDR.UseCompatibleTextRendering = True
		Me.chkEnableCDR.UseVisualStyleBackColor = True
		Me.ProjectEstimates.Controls.Add(Me.GroupBox11)
		Me.ProjectEstimates.Controls.Add(Me.GroupBox16)
		Me.ProjectEstimates.Controls.Add(Me.chkEnableEstimatesGraphs)
		Me.ProjectEstimates.Controls.Add(Me.Frame36)
		Me.ProjectEstimates.Location = New System.Drawing.Point(4, 58)
		Me.ProjectEstimates.Name = "ProjectEstimates"
		Me.ProjectEstimates.Size = New System.Drawing.Size(754, 503)
		Me.ProjectEstimates.TabIndex = 2
		Me.ProjectEstimates.Text = "Project Estimates Graphs"
		Me.ProjectEstimates.UseVisualStyleBackColor = True
		Me.GroupBox11.Controls.Add(Me.optPeEarly)
		Me.GroupBox11.Controls.Add(Me.optPeLate)
		Me.GroupBox11.Location = New System.Drawing.Point(248, 109)
		Me.GroupBox11.Name = "GroupBox11"
		Me.GroupBox11.Size = New System.Drawing.Size(90, 73)
		Me.GroupBox11.TabIndex = 3
		Me.GroupBox11.TabStop = False
		Me.optPeEarly.AutoSize = True
		Me.optPeEarly.Checked = True
		Me.optPeEarly.Cursor = System.Windows.Forms.Cursors.Default
		Me.optPeEarly.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPeEarly.Location = New System.Drawing.Point(6, 19)
		Me.optPeEarly.Name = "optPeEarly"
		Me.optPeEarly.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optPeEarly.Size = New System.Drawing.Size(48, 18)
		Me.optPeEarly.TabIndex = 0
		Me.optPeEarly.TabStop = True
		Me.optPeEarly.Text = "Early"
		Me.optPeEarly.UseCompatibleTextRendering = True
		Me.optPeEarly.UseVisualStyleBackColor = True
		Me.optPeLate.AutoSize = True
		Me.optPeLate.Cursor = System.Windows.Forms.Cursors.Default
		Me.optPeLate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPeLate.Location = New System.Drawing.Point(6, 43)
		Me.optPeLate.Name = "optPeLate"
		Me.optPeLate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optPeLate.Size = New System.Drawing.Size(44, 18)
		Me.optPeLate.TabIndex = 1
		Me.optPeLate.TabStop = True
		Me.optPeLate.Text = "Late"
		Me.optPeLate.UseCompatibleTextRendering = True
		Me.optPeLate.UseVisualStyleBackColor = True
		Me.GroupBox16.Controls.Add(Me.optPEToStatus)
		Me.GroupBox16.Controls.Add(Me.optPEAllPeriods)
		Me.GroupBox16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox16.Location = New System.Drawing.Point(248, 28)
		Me.GroupBox16.Name = "GroupBox16"
		Me.GroupBox16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox16.Size = New System.Drawing.Size(90, 75)
		Me.GroupBox16.TabIndex = 2
		Me.GroupBox16.TabStop = False
		Me.GroupBox16.Text = "Report Period"
		Me.GroupBox16.UseCompatibleTextRendering = True
		Me.optPEToStatus.AutoSize = True
		Me.optPEToStatus.Cursor = System.Windows.Forms.Cursors.Default
		Me.optPEToStatus.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPEToStatus.Location = New System.Drawing.Point(6, 43)
		Me.optPEToStatus.Name = "optPEToStatus"
		Me.optPEToStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optPEToStatus.Size = New System.Drawing.Size(71, 18)
		Me.optPEToStatus.TabIndex = 1
		Me.optPEToStatus.TabStop = True
		Me.optPEToStatus.Text = "To Status"
		Me.optPEToStatus.UseCompatibleTextRendering = True
		Me.optPEToStatus.UseVisualStyleBackColor = True
		Me.optPEAllPeriods.AutoSize = True
		Me.optPEAllPeriods.Checked = True
		Me.optPEAllPeriods.Cursor = System.Windows.Forms.Cursors.Default
		Me.optPEAllPeriods.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPEAllPeriods.Location = New System.Drawing.Point(6, 19)
		Me.optPEAllPeriods.Name = "optPEAllPeriods"
		Me.optPEAllPeriods.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optPEAllPeriods.Size = New System.Drawing.Size(76, 18)
		Me.optPEAllPeriods.TabIndex = 0
		Me.optPEAllPeriods.TabStop = True
		Me.optPEAllPeriods.Text = "All Periods"
		Me.optPEAllPeriods.UseCompatibleTextRendering = True
		Me.optPEAllPeriods.UseVisualStyleBackColor = True
		Me.chkEnableEstimatesGraphs.AutoSize = True
		Me.chkEnableEstimatesGraphs.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkEnableEstimatesGraphs.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkEnableEstimatesGraphs.Location = New System.Drawing.Point(3, 3)
		Me.chkEnableEstimatesGraphs.Name = "chkEnableEstimatesGraphs"
		Me.chkEnableEstimatesGraphs.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkEnableEstimatesGraphs.Size = New System.Drawing.Size(202, 18)
		Me.chkEnableEstimatesGraphs.TabIndex = 0
		Me.chkEnableEstimatesGraphs.Text = "Generate Project Estimates Graphs"
		Me.chkEnableEstimatesGraphs.UseCompatibleTextRendering = True
		Me.chkEnableEstimatesGraphs.UseVisualStyleBackColor = True
		Me.Frame36.Controls.Add(Me.Label24)
		Me.Frame36.Controls.Add(Me.Label12)
		Me.Frame36.Controls.Add(Me.Frame37)
		Me.Frame36.Controls.Add(Me.Frame38)
		Me.Frame36.Controls.Add(Me.Frame39)
		Me.Frame36.Controls.Add(Me.Label319)
		Me.Frame36.Controls.Add(Me.Label320)
		Me.Frame36.Controls.Add(Me.Label18)
		Me.Frame36.Controls.Add(Me.Label321)
		Me.Frame36.Controls.Add(Me.Label16)
		Me.Frame36.Controls.Add(Me.Label13)
		Me.Frame36.Controls.Add(Me.Label322)
		Me.Frame36.Controls.Add(Me.Label14)
		Me.Frame36.Controls.Add(Me.Label78)
		Me.Frame36.Controls.Add(Me.Label2)
		Me.Frame36.Controls.Add(Me.Label323)
		Me.Frame36.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame36.Location = New System.Drawing.Point(3, 27)
		Me.Frame36.Name = "Frame36"
		Me.Frame36.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame36.Size = New System.Drawing.Size(239, 330)
		Me.Frame36.TabIndex = 1
		Me.Frame36.TabStop = False
		Me.Frame36.Text = "Independent Estimates"
		Me.Frame36.UseCompatibleTextRendering = True
		Me.Label24.AutoSize = True
		Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label24.Location = New System.Drawing.Point(6, 178)
		Me.Label24.Name = "Label24"
		Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label24.Size = New System.Drawing.Size(55, 17)
		Me.Label24.TabIndex = 7
		Me.Label24.Text = "IEAC(2)(t)"
		Me.Label24.UseCompatibleTextRendering = True
		Me.Label12.AutoSize = True
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(6, 98)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(44, 17)
		Me.Label12.TabIndex = 3
		Me.Label12.Text = "IEAC(4)"
		Me.Label12.UseCompatibleTextRendering = True
		Me.Frame37.Controls.Add(Me.chkCstPeIEAC6)
		Me.Frame37.Controls.Add(Me.chkCstPeIEAC3t)
		Me.Frame37.Controls.Add(Me.chkCstPeIEAC4)
		Me.Frame37.Controls.Add(Me.chkCstPeIEAC1)
		Me.Frame37.Controls.Add(Me.chkCstPeIEAC1t)
		Me.Frame37.Controls.Add(Me.chkCstPeIEAC4t)
		Me.Frame37.Controls.Add(Me.chkCstPeIEAC2)
		Me.Frame37.Controls.Add(Me.chkCstPeIEAC2t)
		Me.Frame37.Controls.Add(Me.chkCstPeIEAC5)
		Me.Frame37.Controls.Add(Me.chkCstPeIEAC3)
		Me.Frame37.Controls.Add(Me.chkCstPeMEAC)
		Me.Frame37.Controls.Add(Me.chkCstPeBAC)
		Me.Frame37.Controls.Add(Me.chkCstPeEAC)
		Me.Frame37.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame37.Location = New System.Drawing.Point(67, 19)
		Me.Frame37.Name = "Frame37"
		Me.Frame37.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame37.Size = New System.Drawing.Size(46, 292)
		Me.Frame37.TabIndex = 12
		Me.Frame37.TabStop = False
		Me.Frame37.Text = "Cost"
		Me.Frame37.UseCompatibleTextRendering = True
		Me.chkCstPeIEAC6.AutoSize = True
		Me.chkCstPeIEAC6.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCstPeIEAC6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCstPeIEAC6.Location = New System.Drawing.Point(15, 119)
		Me.chkCstPeIEAC6.Name = "chkCstPeIEAC6"
		Me.chkCstPeIEAC6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCstPeIEAC6.Size = New System.Drawing.Size(15, 14)
		Me.chkCstPeIEAC6.TabIndex = 5
		Me.chkCstPeIEAC6.UseCompatibleTextRendering = True
		Me.chkCstPeIEAC6.UseVisualStyleBackColor = True
		Me.chkCstPeIEAC3t.AutoSize = True
		Me.chkCstPeIEAC3t.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCstPeIEAC3t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCstPeIEAC3t.Location = New System.Drawing.Point(15, 179)
		Me.chkCstPeIEAC3t.Name = "chkCstPeIEAC3t"
		Me.chkCstPeIEAC3t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCstPeIEAC3t.Size = New System.Drawing.Size(15, 14)
		Me.chkCstPeIEAC3t.TabIndex = 8
		Me.chkCstPeIEAC3t.UseCompatibleTextRendering = True
		Me.chkCstPeIEAC3t.UseVisualStyleBackColor = True
		Me.chkCstPeIEAC4.AutoSize = True
		Me.chkCstPeIEAC4.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCstPeIEAC4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCstPeIEAC4.Location = New System.Drawing.Point(15, 79)
		Me.chkCstPeIEAC4.Name = "chkCstPeIEAC4"
		Me.chkCstPeIEAC4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCstPeIEAC4.Size = New System.Drawing.Size(15, 14)
		Me.chkCstPeIEAC4.TabIndex = 3
		Me.chkCstPeIEAC4.UseCompatibleTextRendering = True
		Me.chkCstPeIEAC4.UseVisualStyleBackColor = True
		Me.chkCstPeIEAC1.AutoSize = True
		Me.chkCstPeIEAC1.Checked = True
		Me.chkCstPeIEAC1.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkCstPeIEAC1.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCstPeIEAC1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCstPeIEAC1.Location = New System.Drawing.Point(15, 19)
		Me.chkCstPeIEAC1.Name = "chkCstPeIEAC1"
		Me.chkCstPeIEAC1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCstPeIEAC1.Size = New System.Drawing.Size(15, 14)
		Me.chkCstPeIEAC1.TabIndex = 0
		Me.chkCstPeIEAC1.UseCompatibleTextRendering = True
		Me.chkCstPeIEAC1.UseVisualStyleBackColor = True
		Me.chkCstPeIEAC1t.AutoSize = True
		Me.chkCstPeIEAC1t.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCstPeIEAC1t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCstPeIEAC1t.Location = New System.Drawing.Point(15, 139)
		Me.chkCstPeIEAC1t.Name = "chkCstPeIEAC1t"
		Me.chkCstPeIEAC1t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCstPeIEAC1t.Size = New System.Drawing.Size(15, 14)
		Me.chkCstPeIEAC1t.TabIndex = 6
		Me.chkCstPeIEAC1t.UseCompatibleTextRendering = True
		Me.chkCstPeIEAC1t.UseVisualStyleBackColor = True
		Me.chkCstPeIEAC4t.AutoSize = True
		Me.chkCstPeIEAC4t.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCstPeIEAC4t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCstPeIEAC4t.Location = New System.Drawing.Point(15, 199)
		Me.chkCstPeIEAC4t.Name = "chkCstPeIEAC4t"
		Me.chkCstPeIEAC4t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCstPeIEAC4t.Size = New System.Drawing.Size(15, 14)
		Me.chkCstPeIEAC4t.TabIndex = 9
		Me.chkCstPeIEAC4t.UseCompatibleTextRendering = True
		Me.chkCstPeIEAC4t.UseVisualStyleBackColor = True
		Me.chkCstPeIEAC2.AutoSize = True
		Me.chkCstPeIEAC2.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCstPeIEAC2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCstPeIEAC2.Location = New System.Drawing.Point(15, 39)
		Me.chkCstPeIEAC2.Name = "chkCstPeIEAC2"
		Me.chkCstPeIEAC2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCstPeIEAC2.Size = New System.Drawing.Size(15, 14)
		Me.chkCstPeIEAC2.TabIndex = 1
		Me.chkCstPeIEAC2.UseCompatibleTextRendering = True
		Me.chkCstPeIEAC2.UseVisualStyleBackColor = True
		Me.chkCstPeIEAC2t.AutoSize = True
		Me.chkCstPeIEAC2t.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCstPeIEAC2t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCstPeIEAC2t.Location = New System.Drawing.Point(15, 159)
		Me.chkCstPeIEAC2t.Name = "chkCstPeIEAC2t"
		Me.chkCstPeIEAC2t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCstPeIEAC2t.Size = New System.Drawing.Size(15, 14)
		Me.chkCstPeIEAC2t.TabIndex = 7
		Me.chkCstPeIEAC2t.UseCompatibleTextRendering = True
		Me.chkCstPeIEAC2t.UseVisualStyleBackColor = True
		Me.chkCstPeIEAC5.AutoSize = True
		Me.chkCstPeIEAC5.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCstPeIEAC5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCstPeIEAC5.Location = New System.Drawing.Point(15, 99)
		Me.chkCstPeIEAC5.Name = "chkCstPeIEAC5"
		Me.chkCstPeIEAC5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCstPeIEAC5.Size = New System.Drawing.Size(15, 14)
		Me.chkCstPeIEAC5.TabIndex = 4
		Me.chkCstPeIEAC5.UseCompatibleTextRendering = True
		Me.chkCstPeIEAC5.UseVisualStyleBackColor = True
		Me.chkCstPeIEAC3.AutoSize = True
		Me.chkCstPeIEAC3.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCstPeIEAC3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCstPeIEAC3.Location = New System.Drawing.Point(15, 59)
		Me.chkCstPeIEAC3.Name = "chkCstPeIEAC3"
		Me.chkCstPeIEAC3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCstPeIEAC3.Size = New System.Drawing.Size(15, 14)
		Me.chkCstPeIEAC3.TabIndex = 2
		Me.chkCstPeIEAC3.UseCompatibleTextRendering = True
		Me.chkCstPeIEAC3.UseVisualStyleBackColor = True
		Me.chkCstPeMEAC.AutoSize = True
		Me.chkCstPeMEAC.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCstPeMEAC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCstPeMEAC.Location = New System.Drawing.Point(15, 219)
		Me.chkCstPeMEAC.Name = "chkCstPeMEAC"
		Me.chkCstPeMEAC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCstPeMEAC.Size = New System.Drawing.Size(15, 14)
		Me.chkCstPeMEAC.TabIndex = 10
		Me.chkCstPeMEAC.UseCompatibleTextRendering = True
		Me.chkCstPeMEAC.UseVisualStyleBackColor = True
		Me.chkCstPeBAC.AutoSize = True
		Me.chkCstPeBAC.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCstPeBAC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCstPeBAC.Location = New System.Drawing.Point(15, 259)
		Me.chkCstPeBAC.Name = "chkCstPeBAC"
		Me.chkCstPeBAC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCstPeBAC.Size = New System.Drawing.Size(15, 14)
		Me.chkCstPeBAC.TabIndex = 11
		Me.chkCstPeBAC.UseCompatibleTextRendering = True
		Me.chkCstPeBAC.UseVisualStyleBackColor = True
		Me.chkCstPeEAC.AutoSize = True
		Me.chkCstPeEAC.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCstPeEAC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCstPeEAC.Location = New System.Drawing.Point(15, 239)
		Me.chkCstPeEAC.Name = "chkCstPeEAC"
		Me.chkCstPeEAC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCstPeEAC.Size = New System.Drawing.Size(15, 14)
		Me.chkCstPeEAC.TabIndex = 11
		Me.chkCstPeEAC.UseCompatibleTextRendering = True
		Me.chkCstPeEAC.UseVisualStyleBackColor = True
		Me.Frame38.Controls.Add(Me.chkWrkPeIEAC4t)
		Me.Frame38.Controls.Add(Me.chkWrkPeIEAC6)
		Me.Frame38.Controls.Add(Me.chkWrkPeIEAC2t)
		Me.Frame38.Controls.Add(Me.chkWrkPeIEAC4)
		Me.Frame38.Controls.Add(Me.chkWrkPeIEAC1)
		Me.Frame38.Controls.Add(Me.chkWrkPeIEAC2)
		Me.Frame38.Controls.Add(Me.chkWrkPeIEAC3t)
		Me.Frame38.Controls.Add(Me.chkWrkPeIEAC5)
		Me.Frame38.Controls.Add(Me.chkWrkPeIEAC1t)
		Me.Frame38.Controls.Add(Me.chkWrkPeIEAC3)
		Me.Frame38.Controls.Add(Me.chkWrkPeMEAC)
		Me.Frame38.Controls.Add(Me.chkWRKPeBAC)
		Me.Frame38.Controls.Add(Me.chkWrkPeEAC)
		Me.Frame38.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame38.Location = New System.Drawing.Point(119, 19)
		Me.Frame38.Name = "Frame38"
		Me.Frame38.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame38.Size = New System.Drawing.Size(51, 292)
		Me.Frame38.TabIndex = 13
		Me.Frame38.TabStop = False
		Me.Frame38.Text = "Work"
		Me.Frame38.UseCompatibleTextRendering = True
		Me.chkWrkPeIEAC4t.AutoSize = True
		Me.chkWrkPeIEAC4t.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWrkPeIEAC4t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWrkPeIEAC4t.Location = New System.Drawing.Point(21, 199)
		Me.chkWrkPeIEAC4t.Name = "chkWrkPeIEAC4t"
		Me.chkWrkPeIEAC4t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWrkPeIEAC4t.Size = New System.Drawing.Size(15, 14)
		Me.chkWrkPeIEAC4t.TabIndex = 9
		Me.chkWrkPeIEAC4t.UseCompatibleTextRendering = True
		Me.chkWrkPeIEAC4t.UseVisualStyleBackColor = True
		Me.chkWrkPeIEAC6.AutoSize = True
		Me.chkWrkPeIEAC6.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWrkPeIEAC6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWrkPeIEAC6.Location = New System.Drawing.Point(21, 119)
		Me.chkWrkPeIEAC6.Name = "chkWrkPeIEAC6"
		Me.chkWrkPeIEAC6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWrkPeIEAC6.Size = New System.Drawing.Size(15, 14)
		Me.chkWrkPeIEAC6.TabIndex = 5
		Me.chkWrkPeIEAC6.UseCompatibleTextRendering = True
		Me.chkWrkPeIEAC6.UseVisualStyleBackColor = True
		Me.chkWrkPeIEAC2t.AutoSize = True
		Me.chkWrkPeIEAC2t.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWrkPeIEAC2t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWrkPeIEAC2t.Location = New System.Drawing.Point(21, 159)
		Me.chkWrkPeIEAC2t.Name = "chkWrkPeIEAC2t"
		Me.chkWrkPeIEAC2t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWrkPeIEAC2t.Size = New System.Drawing.Size(15, 14)
		Me.chkWrkPeIEAC2t.TabIndex = 7
		Me.chkWrkPeIEAC2t.UseCompatibleTextRendering = True
		Me.chkWrkPeIEAC2t.UseVisualStyleBackColor = True
		Me.chkWrkPeIEAC4.AutoSize = True
		Me.chkWrkPeIEAC4.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWrkPeIEAC4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWrkPeIEAC4.Location = New System.Drawing.Point(21, 79)
		Me.chkWrkPeIEAC4.Name = "chkWrkPeIEAC4"
		Me.chkWrkPeIEAC4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWrkPeIEAC4.Size = New System.Drawing.Size(15, 14)
		Me.chkWrkPeIEAC4.TabIndex = 3
		Me.chkWrkPeIEAC4.UseCompatibleTextRendering = True
		Me.chkWrkPeIEAC4.UseVisualStyleBackColor = True
		Me.chkWrkPeIEAC1.AutoSize = True
		Me.chkWrkPeIEAC1.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWrkPeIEAC1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWrkPeIEAC1.Location = New System.Drawing.Point(21, 19)
		Me.chkWrkPeIEAC1.Name = "chkWrkPeIEAC1"
		Me.chkWrkPeIEAC1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWrkPeIEAC1.Size = New System.Drawing.Size(15, 14)
		Me.chkWrkPeIEAC1.TabIndex = 0
		Me.chkWrkPeIEAC1.UseCompatibleTextRendering = True
		Me.chkWrkPeIEAC1.UseVisualStyleBackColor = True
		Me.chkWrkPeIEAC2.AutoSize = True
		Me.chkWrkPeIEAC2.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWrkPeIEAC2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWrkPeIEAC2.Location = New System.Drawing.Point(21, 39)
		Me.chkWrkPeIEAC2.Name = "chkWrkPeIEAC2"
		Me.chkWrkPeIEAC2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWrkPeIEAC2.Size = New System.Drawing.Size(15, 14)
		Me.chkWrkPeIEAC2.TabIndex = 1
		Me.chkWrkPeIEAC2.UseCompatibleTextRendering = True
		Me.chkWrkPeIEAC2.UseVisualStyleBackColor = True
		Me.chkWrkPeIEAC3t.AutoSize = True
		Me.chkWrkPeIEAC3t.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWrkPeIEAC3t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWrkPeIEAC3t.Location = New System.Drawing.Point(21, 179)
		Me.chkWrkPeIEAC3t.Name = "chkWrkPeIEAC3t"
		Me.chkWrkPeIEAC3t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWrkPeIEAC3t.Size = New System.Drawing.Size(15, 14)
		Me.chkWrkPeIEAC3t.TabIndex = 8
		Me.chkWrkPeIEAC3t.UseCompatibleTextRendering = True
		Me.chkWrkPeIEAC3t.UseVisualStyleBackColor = True
		Me.chkWrkPeIEAC5.AutoSize = True
		Me.chkWrkPeIEAC5.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWrkPeIEAC5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWrkPeIEAC5.Location = New System.Drawing.Point(21, 99)
		Me.chkWrkPeIEAC5.Name = "chkWrkPeIEAC5"
		Me.chkWrkPeIEAC5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWrkPeIEAC5.Size = New System.Drawing.Size(15, 14)
		Me.chkWrkPeIEAC5.TabIndex = 4
		Me.chkWrkPeIEAC5.UseCompatibleTextRendering = True
		Me.chkWrkPeIEAC5.UseVisualStyleBackColor = True
		Me.chkWrkPeIEAC1t.AutoSize = True
		Me.chkWrkPeIEAC1t.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWrkPeIEAC1t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWrkPeIEAC1t.Location = New System.Drawing.Point(21, 139)
		Me.chkWrkPeIEAC1t.Name = "chkWrkPeIEAC1t"
		Me.chkWrkPeIEAC1t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWrkPeIEAC1t.Size = New System.Drawing.Size(15, 14)
		Me.chkWrkPeIEAC1t.TabIndex = 6
		Me.chkWrkPeIEAC1t.UseCompatibleTextRendering = True
		Me.chkWrkPeIEAC1t.UseVisualStyleBackColor = True
		Me.chkWrkPeIEAC3.AutoSize = True
		Me.chkWrkPeIEAC3.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWrkPeIEAC3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWrkPeIEAC3.Location = New System.Drawing.Point(21, 59)
		Me.chkWrkPeIEAC3.Name = "chkWrkPeIEAC3"
		Me.chkWrkPeIEAC3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWrkPeIEAC3.Size = New System.Drawing.Size(15, 14)
		Me.chkWrkPeIEAC3.TabIndex = 2
		Me.chkWrkPeIEAC3.UseCompatibleTextRendering = True
		Me.chkWrkPeIEAC3.UseVisualStyleBackColor = True
		Me.chkWrkPeMEAC.AutoSize = True
		Me.chkWrkPeMEAC.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWrkPeMEAC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWrkPeMEAC.Location = New System.Drawing.Point(21, 219)
		Me.chkWrkPeMEAC.Name = "chkWrkPeMEAC"
		Me.chkWrkPeMEAC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWrkPeMEAC.Size = New System.Drawing.Size(15, 14)
		Me.chkWrkPeMEAC.TabIndex = 10
		Me.chkWrkPeMEAC.UseCompatibleTextRendering = True
		Me.chkWrkPeMEAC.UseVisualStyleBackColor = True
		Me.chkWRKPeBAC.AutoSize = True
		Me.chkWRKPeBAC.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWRKPeBAC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWRKPeBAC.Location = New System.Drawing.Point(21, 259)
		Me.chkWRKPeBAC.Name = "chkWRKPeBAC"
		Me.chkWRKPeBAC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWRKPeBAC.Size = New System.Drawing.Size(15, 14)
		Me.chkWRKPeBAC.TabIndex = 11
		Me.chkWRKPeBAC.UseCompatibleTextRendering = True
		Me.chkWRKPeBAC.UseVisualStyleBackColor = True
		Me.chkWrkPeEAC.AutoSize = True
		Me.chkWrkPeEAC.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWrkPeEAC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWrkPeEAC.Location = New System.Drawing.Point(21, 239)
		Me.chkWrkPeEAC.Name = "chkWrkPeEAC"
		Me.chkWrkPeEAC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWrkPeEAC.Size = New System.Drawing.Size(15, 14)
		Me.chkWrkPeEAC.TabIndex = 11
		Me.chkWrkPeEAC.UseCompatibleTextRendering = True
		Me.chkWrkPeEAC.UseVisualStyleBackColor = True
		Me.Frame39.Controls.Add(Me.chkQtyPeIEAC4t)
		Me.Frame39.Controls.Add(Me.chkQtyPeIEAC6)
		Me.Frame39.Controls.Add(Me.chkQtyPeIEAC2t)
		Me.Frame39.Controls.Add(Me.chkQtyPeIEAC4)
		Me.Frame39.Controls.Add(Me.chkQtyPeIEAC1)
		Me.Frame39.Controls.Add(Me.chkQtyPeIEAC2)
		Me.Frame39.Controls.Add(Me.chkQtyPeIEAC3t)
		Me.Frame39.Controls.Add(Me.chkQtyPeIEAC5)
		Me.Frame39.Controls.Add(Me.chkQtyPeIEAC1t)
		Me.Frame39.Controls.Add(Me.chkQtyPeIEAC3)
		Me.Frame39.Controls.Add(Me.chkQtyPeMEAC)
		Me.Frame39.Controls.Add(Me.chkQtyPeBAC)
		Me.Frame39.Controls.Add(Me.chkQtyPeEAC)
		Me.Frame39.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame39.Location = New System.Drawing.Point(176, 19)
		Me.Frame39.Name = "Frame39"
		Me.Frame39.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame39.Size = New System.Drawing.Size(56, 292)
		Me.Frame39.TabIndex = 14
		Me.Frame39.TabStop = False
		Me.Frame39.Text = "Qty"
		Me.Frame39.UseCompatibleTextRendering = True
		Me.chkQtyPeIEAC4t.AutoSize = True
		Me.chkQtyPeIEAC4t.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQtyPeIEAC4t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQtyPeIEAC4t.Location = New System.Drawing.Point(21, 199)
		Me.chkQtyPeIEAC4t.Name = "chkQtyPeIEAC4t"
		Me.chkQtyPeIEAC4t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQtyPeIEAC4t.Size = New System.Drawing.Size(15, 14)
		Me.chkQtyPeIEAC4t.TabIndex = 9
		Me.chkQtyPeIEAC4t.UseCompatibleTextRendering = True
		Me.chkQtyPeIEAC4t.UseVisualStyleBackColor = True
		Me.chkQtyPeIEAC6.AutoSize = True
		Me.chkQtyPeIEAC6.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQtyPeIEAC6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQtyPeIEAC6.Location = New System.Drawing.Point(21, 119)
		Me.chkQtyPeIEAC6.Name = "chkQtyPeIEAC6"
		Me.chkQtyPeIEAC6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQtyPeIEAC6.Size = New System.Drawing.Size(15, 14)
		Me.chkQtyPeIEAC6.TabIndex = 5
		Me.chkQtyPeIEAC6.UseCompatibleTextRendering = True
		Me.chkQtyPeIEAC6.UseVisualStyleBackColor = True
		Me.chkQtyPeIEAC2t.AutoSize = True
		Me.chkQtyPeIEAC2t.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQtyPeIEAC2t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQtyPeIEAC2t.Location = New System.Drawing.Point(21, 159)
		Me.chkQtyPeIEAC2t.Name = "chkQtyPeIEAC2t"
		Me.chkQtyPeIEAC2t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQtyPeIEAC2t.Size = New System.Drawing.Size(15, 14)
		Me.chkQtyPeIEAC2t.TabIndex = 7
		Me.chkQtyPeIEAC2t.UseCompatibleTextRendering = True
		Me.chkQtyPeIEAC2t.UseVisualStyleBackColor = True
		Me.chkQtyPeIEAC4.AutoSize = True
		Me.chkQtyPeIEAC4.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQtyPeIEAC4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQtyPeIEAC4.Location = New System.Drawing.Point(21, 79)
		Me.chkQtyPeIEAC4.Name = "chkQtyPeIEAC4"
		Me.chkQtyPeIEAC4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQtyPeIEAC4.Size = New System.Drawing.Size(15, 14)
		Me.chkQtyPeIEAC4.TabIndex = 3
		Me.chkQtyPeIEAC4.UseCompatibleTextRendering = True
		Me.chkQtyPeIEAC4.UseVisualStyleBackColor = True
		Me.chkQtyPeIEAC1.AutoSize = True
		Me.chkQtyPeIEAC1.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQtyPeIEAC1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQtyPeIEAC1.Location = New System.Drawing.Point(21, 19)
		Me.chkQtyPeIEAC1.Name = "chkQtyPeIEAC1"
		Me.chkQtyPeIEAC1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQtyPeIEAC1.Size = New System.Drawing.Size(15, 14)
		Me.chkQtyPeIEAC1.TabIndex = 0
		Me.chkQtyPeIEAC1.UseCompatibleTextRendering = True
		Me.chkQtyPeIEAC1.UseVisualStyleBackColor = True
		Me.chkQtyPeIEAC2.AutoSize = True
		Me.chkQtyPeIEAC2.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQtyPeIEAC2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQtyPeIEAC2.Location = New System.Drawing.Point(21, 39)
		Me.chkQtyPeIEAC2.Name = "chkQtyPeIEAC2"
		Me.chkQtyPeIEAC2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQtyPeIEAC2.Size = New System.Drawing.Size(15, 14)
		Me.chkQtyPeIEAC2.TabIndex = 1
		Me.chkQtyPeIEAC2.UseCompatibleTextRendering = True
		Me.chkQtyPeIEAC2.UseVisualStyleBackColor = True
		Me.chkQtyPeIEAC3t.AutoSize = True
		Me.chkQtyPeIEAC3t.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQtyPeIEAC3t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQtyPeIEAC3t.Location = New System.Drawing.Point(21, 179)
		Me.chkQtyPeIEAC3t.Name = "chkQtyPeIEAC3t"
		Me.chkQtyPeIEAC3t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQtyPeIEAC3t.Size = New System.Drawing.Size(15, 14)
		Me.chkQtyPeIEAC3t.TabIndex = 8
		Me.chkQtyPeIEAC3t.UseCompatibleTextRendering = True
		Me.chkQtyPeIEAC3t.UseVisualStyleBackColor = True
		Me.chkQtyPeIEAC5.AutoSize = True
		Me.chkQtyPeIEAC5.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQtyPeIEAC5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQtyPeIEAC5.Location = New System.Drawing.Point(21, 99)
		Me.chkQtyPeIEAC5.Name = "chkQtyPeIEAC5"
		Me.chkQtyPeIEAC5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQtyPeIEAC5.Size = New System.Drawing.Size(15, 14)
		Me.chkQtyPeIEAC5.TabIndex = 4
		Me.chkQtyPeIEAC5.UseCompatibleTextRendering = True
		Me.chkQtyPeIEAC5.UseVisualStyleBackColor = True
		Me.chkQtyPeIEAC1t.AutoSize = True
		Me.chkQtyPeIEAC1t.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQtyPeIEAC1t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQtyPeIEAC1t.Location = New System.Drawing.Point(21, 139)
		Me.chkQtyPeIEAC1t.Name = "chkQtyPeIEAC1t"
		Me.chkQtyPeIEAC1t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQtyPeIEAC1t.Size = New System.Drawing.Size(15, 14)
		Me.chkQtyPeIEAC1t.TabIndex = 6
		Me.chkQtyPeIEAC1t.UseCompatibleTextRendering = True
		Me.chkQtyPeIEAC1t.UseVisualStyleBackColor = True
		Me.chkQtyPeIEAC3.AutoSize = True
		Me.chkQtyPeIEAC3.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQtyPeIEAC3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQtyPeIEAC3.Location = New System.Drawing.Point(21, 59)
		Me.chkQtyPeIEAC3.Name = "chkQtyPeIEAC3"
		Me.chkQtyPeIEAC3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQtyPeIEAC3.Size = New System.Drawing.Size(15, 14)
		Me.chkQtyPeIEAC3.TabIndex = 2
		Me.chkQtyPeIEAC3.UseCompatibleTextRendering = True
		Me.chkQtyPeIEAC3.UseVisualStyleBackColor = True
		Me.chkQtyPeMEAC.AutoSize = True
		Me.chkQtyPeMEAC.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQtyPeMEAC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQtyPeMEAC.Location = New System.Drawing.Point(21, 219)
		Me.chkQtyPeMEAC.Name = "chkQtyPeMEAC"
		Me.chkQtyPeMEAC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQtyPeMEAC.Size = New System.Drawing.Size(15, 14)
		Me.chkQtyPeMEAC.TabIndex = 10
		Me.chkQtyPeMEAC.UseCompatibleTextRendering = True
		Me.chkQtyPeMEAC.UseVisualStyleBackColor = True
		Me.chkQtyPeBAC.AutoSize = True
		Me.chkQtyPeBAC.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQtyPeBAC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQtyPeBAC.Location = New System.Drawing.Point(21, 259)
		Me.chkQtyPeBAC.Name = "chkQtyPeBAC"
		Me.chkQtyPeBAC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQtyPeBAC.Size = New System.Drawing.Size(15, 14)
		Me.chkQtyPeBAC.TabIndex = 11
		Me.chkQtyPeBAC.UseCompatibleTextRendering = True
		Me.chkQtyPeBAC.UseVisualStyleBackColor = True
		Me.chkQtyPeEAC.AutoSize = True
		Me.chkQtyPeEAC.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQtyPeEAC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQtyPeEAC.Location = New System.Drawing.Point(21, 239)
		Me.chkQtyPeEAC.Name = "chkQtyPeEAC"
		Me.chkQtyPeEAC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQtyPeEAC.Size = New System.Drawing.Size(15, 14)
		Me.chkQtyPeEAC.TabIndex = 11
		Me.chkQtyPeEAC.UseCompatibleTextRendering = True
		Me.chkQtyPeEAC.UseVisualStyleBackColor = True
		Me.Label319.AutoSize = True
		Me.Label319.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label319.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label319.Location = New System.Drawing.Point(6, 38)
		Me.Label319.Name = "Label319"
		Me.Label319.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label319.Size = New System.Drawing.Size(44, 17)
		Me.Label319.TabIndex = 0
		Me.Label319.Text = "IEAC(1)"
		Me.Label319.UseCompatibleTextRendering = True
		Me.Label320.AutoSize = True
		Me.Label320.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label320.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label320.Location = New System.Drawing.Point(6, 58)
		Me.Label320.Name = "Label320"
		Me.Label320.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label320.Size = New System.Drawing.Size(44, 17)
		Me.Label320.TabIndex = 1
		Me.Label320.Text = "IEAC(2)"
		Me.Label320.UseCompatibleTextRendering = True
		Me.Label18.AutoSize = True
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(6, 158)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(55, 17)
		Me.Label18.TabIndex = 6
		Me.Label18.Text = "IEAC(1)(t)"
		Me.Label18.UseCompatibleTextRendering = True
		Me.Label321.AutoSize = True
		Me.Label321.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label321.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label321.Location = New System.Drawing.Point(6, 78)
		Me.Label321.Name = "Label321"
		Me.Label321.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label321.Size = New System.Drawing.Size(44, 17)
		Me.Label321.TabIndex = 2
		Me.Label321.Text = "IEAC(3)"
		Me.Label321.UseCompatibleTextRendering = True
		Me.Label16.AutoSize = True
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(6, 198)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(55, 17)
		Me.Label16.TabIndex = 8
		Me.Label16.Text = "IEAC(3)(t)"
		Me.Label16.UseCompatibleTextRendering = True
		Me.Label13.AutoSize = True
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(6, 238)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(37, 17)
		Me.Label13.TabIndex = 10
		Me.Label13.Text = "MEAC"
		Me.Label13.UseCompatibleTextRendering = True
		Me.Label322.AutoSize = True
		Me.Label322.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label322.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label322.Location = New System.Drawing.Point(6, 118)
		Me.Label322.Name = "Label322"
		Me.Label322.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label322.Size = New System.Drawing.Size(44, 17)
		Me.Label322.TabIndex = 4
		Me.Label322.Text = "IEAC(5)"
		Me.Label322.UseCompatibleTextRendering = True
		Me.Label14.AutoSize = True
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(6, 218)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(55, 17)
		Me.Label14.TabIndex = 9
		Me.Label14.Text = "IEAC(4)(t)"
		Me.Label14.UseCompatibleTextRendering = True
		Me.Label78.AutoSize = True
		Me.Label78.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label78.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label78.Location = New System.Drawing.Point(6, 278)
		Me.Label78.Name = "Label78"
		Me.Label78.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label78.Size = New System.Drawing.Size(27, 17)
		Me.Label78.TabIndex = 11
		Me.Label78.Text = "BAC"
		Me.Label78.UseCompatibleTextRendering = True
		Me.Label2.AutoSize = True
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(6, 258)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(27, 17)
		Me.Label2.TabIndex = 11
		Me.Label2.Text = "EAC"
		Me.Label2.UseCompatibleTextRendering = True
		Me.Label323.AutoSize = True
		Me.Label323.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label323.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label323.Location = New System.Drawing.Point(6, 138)
		Me.Label323.Name = "Label323"
		Me.Label323.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label323.Size = New System.Drawing.Size(44, 17)
		Me.Label323.TabIndex = 5
		Me.Label323.Text = "IEAC(6)"
		Me.Label323.UseCompatibleTextRendering = True
		Me.Multipage1.Controls.Add(Me.PerformanceGraphs)
		Me.Multipage1.Controls.Add(Me.VarianceAndIndices)
		Me.Multipage1.Controls.Add(Me.PerformanceReportSummary)
		Me.Multipage1.Controls.Add(Me.PerformanceReportDetail)
		Me.Multipage1.Controls.Add(Me.CustomDataReport)
		Me.Multipage1.Controls.Add(Me.CombinedHistogram)
		Me.Multipage1.Controls.Add(Me.ProjectEstimates)
		Me.Multipage1.Controls.Add(Me.IntegratedReport)
		Me.Multipage1.Controls.Add(Me.IntegratedSV)
		Me.Multipage1.Controls.Add(Me.ScheduleVariance)
		Me.Multipage1.Controls.Add(Me.TimeDisplacementAnalyzer)
		Me.Multipage1.Controls.Add(Me.ProductivityReportsAndGraphs)
		Me.Multipage1.Controls.Add(Me.HistoricalData)
		Me.Multipage1.Controls.Add(Me.MiscellaneousReports)
		Me.Multipage1.Location = New System.Drawing.Point(12, 39)
		Me.Multipage1.Multiline = True
		Me.Multipage1.Name = "Multipage1"
		Me.Multipage1.SelectedIndex = 0
		Me.Multipage1.Size = New System.Drawing.Size(762, 565)
		Me.Multipage1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
		Me.Multipage1.TabIndex = 7
		Me.PerformanceGraphs.AutoScroll = True
		Me.PerformanceGraphs.Controls.Add(Me.GroupBox12)
		Me.PerformanceGraphs.Controls.Add(Me.chkEnablePerfGraphs)
		Me.PerformanceGraphs.Controls.Add(Me.Frame24)
		Me.PerformanceGraphs.Controls.Add(Me.Frame32)
		Me.PerformanceGraphs.Controls.Add(Me.Frame28)
		Me.PerformanceGraphs.Location = New System.Drawing.Point(4, 58)
		Me.PerformanceGraphs.Name = "PerformanceGraphs"
		Me.PerformanceGraphs.Size = New System.Drawing.Size(754, 503)
		Me.PerformanceGraphs.TabIndex = 0
		Me.PerformanceGraphs.Text = "Performance Graphs"
		Me.PerformanceGraphs.UseVisualStyleBackColor = True
		Me.GroupBox12.Controls.Add(Me.GroupBox25)
		Me.GroupBox12.Controls.Add(Me.GroupBox24)
		Me.GroupBox12.Controls.Add(Me.GroupBox17)
		Me.GroupBox12.Location = New System.Drawing.Point(335, 394)
		Me.GroupBox12.Name = "GroupBox12"
		Me.GroupBox12.Size = New System.Drawing.Size(346, 135)
		Me.GroupBox12.TabIndex = 4
		Me.GroupBox12.TabStop = False
		Me.GroupBox12.Text = "Combined Histogram/S-Curve"
		Me.GroupBox25.Controls.Add(Me.optQtyCombPct)
		Me.GroupBox25.Controls.Add(Me.optQtyCombCum)
		Me.GroupBox25.Controls.Add(Me.optQtyCombNone)
		Me.GroupBox25.Location = New System.Drawing.Point(233, 19)
		Me.GroupBox25.Name = "GroupBox25"
		Me.GroupBox25.Size = New System.Drawing.Size(104, 93)
		Me.GroupBox25.TabIndex = 2
		Me.GroupBox25.TabStop = False
	End Sub
End Class
