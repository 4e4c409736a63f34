Partial Class ProjectManagementReports
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProjectManagementReports))
        '
        'VarIncludeOBS
        '
        Me.VarIncludeOBS.Name = "VarIncludeOBS"
        Me.VarIncludeOBS.Size = New System.Drawing.Size(87, 18)
        Me.VarIncludeOBS.TabIndex = 15
        Me.VarIncludeOBS.Text = "Include OBS"
        Me.VarIncludeOBS.UseCompatibleTextRendering = True
        Me.VarIncludeOBS.UseVisualStyleBackColor = True
        '
        'VarIncludeUser2
        '
        Me.VarIncludeUser2.AutoSize = True
        Me.VarIncludeUser2.Location = New System.Drawing.Point(6, 262)
        Me.VarIncludeUser2.Name = "VarIncludeUser2"
        Me.VarIncludeUser2.Size = New System.Drawing.Size(93, 18)
        Me.VarIncludeUser2.TabIndex = 20
        Me.VarIncludeUser2.Text = "Include User2"
        Me.VarIncludeUser2.UseCompatibleTextRendering = True
        Me.VarIncludeUser2.UseVisualStyleBackColor = True
        '
        'EnableVariationReport
        '
        Me.EnableVariationReport.AutoSize = True
        Me.EnableVariationReport.Location = New System.Drawing.Point(4, 4)
        Me.EnableVariationReport.Name = "EnableVariationReport"
        Me.EnableVariationReport.Size = New System.Drawing.Size(138, 17)
        Me.EnableVariationReport.TabIndex = 22
        Me.EnableVariationReport.Text = "Enable Variation Report"
        Me.EnableVariationReport.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Group15)
        Me.TabPage6.Controls.Add(Me.EnableProjectVariation)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(904, 498)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Project Control Historical Report"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Group15
        '
        Me.Group15.Controls.Add(Me.GroupBox10)
        Me.Group15.Controls.Add(Me.GroupBox9)
        Me.Group15.Controls.Add(Me.GroupBox8)
        Me.Group15.Controls.Add(Me.GroupBox7)
        Me.Group15.Location = New System.Drawing.Point(7, 28)
        Me.Group15.Name = "Group15"
        Me.Group15.Size = New System.Drawing.Size(535, 235)
        Me.Group15.TabIndex = 2
        Me.Group15.TabStop = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.chkXXXpvrOBS)
        Me.GroupBox10.Controls.Add(Me.chkXXXpvrCA)
        Me.GroupBox10.Controls.Add(Me.chkXXXpvrWBS)
        Me.GroupBox10.Controls.Add(Me.chkXXXpvrResource)
        Me.GroupBox10.Controls.Add(Me.chkXXXpvrStage)
        Me.GroupBox10.Controls.Add(Me.chkXXXpvrArea)
        Me.GroupBox10.Controls.Add(Me.chkXXXpvrUser2)
        Me.GroupBox10.Controls.Add(Me.chkXXXpvrUser1)
        Me.GroupBox10.Controls.Add(Me.chkXXXpvrSumary)
        Me.GroupBox10.Controls.Add(Me.chkXXXpvrLevel)
        Me.GroupBox10.Controls.Add(Me.chkXXXpvrUID)
        Me.GroupBox10.Controls.Add(Me.chkXXXpvrProject)
        Me.GroupBox10.Location = New System.Drawing.Point(252, 20)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(268, 199)
        Me.GroupBox10.TabIndex = 5
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Fields to Include in Report"
        '
        'chkXXXpvrOBS
        '
        Me.chkXXXpvrOBS.AutoSize = True
        Me.chkXXXpvrOBS.Location = New System.Drawing.Point(6, 157)
        Me.chkXXXpvrOBS.Name = "chkXXXpvrOBS"
        Me.chkXXXpvrOBS.Size = New System.Drawing.Size(48, 17)
        Me.chkXXXpvrOBS.TabIndex = 0
        Me.chkXXXpvrOBS.Text = "OBS"
        Me.chkXXXpvrOBS.UseVisualStyleBackColor = True
        '
        'chkXXXpvrCA
        '
        Me.chkXXXpvrCA.AutoSize = True
        Me.chkXXXpvrCA.Location = New System.Drawing.Point(6, 134)
        Me.chkXXXpvrCA.Name = "chkXXXpvrCA"
        Me.chkXXXpvrCA.Size = New System.Drawing.Size(40, 17)
        Me.chkXXXpvrCA.TabIndex = 0
        Me.chkXXXpvrCA.Text = "CA"
        Me.chkXXXpvrCA.UseVisualStyleBackColor = True
        '
        'chkXXXpvrWBS
        '
        Me.chkXXXpvrWBS.AutoSize = True
        Me.chkXXXpvrWBS.Location = New System.Drawing.Point(6, 111)
        Me.chkXXXpvrWBS.Name = "chkXXXpvrWBS"
        Me.chkXXXpvrWBS.Size = New System.Drawing.Size(51, 17)
        Me.chkXXXpvrWBS.TabIndex = 0
        Me.chkXXXpvrWBS.Text = "WBS"
        Me.chkXXXpvrWBS.UseVisualStyleBackColor = True
        '
        'chkXXXpvrResource
        '
        Me.chkXXXpvrResource.AutoSize = True
        Me.chkXXXpvrResource.Location = New System.Drawing.Point(81, 19)
        Me.chkXXXpvrResource.Name = "chkXXXpvrResource"
        Me.chkXXXpvrResource.Size = New System.Drawing.Size(72, 17)
        Me.chkXXXpvrResource.TabIndex = 0
        Me.chkXXXpvrResource.Text = "Resource"
        Me.chkXXXpvrResource.UseVisualStyleBackColor = True
        '
        'chkXXXpvrStage
        '
        Me.chkXXXpvrStage.AutoSize = True
        Me.chkXXXpvrStage.Location = New System.Drawing.Point(81, 42)
        Me.chkXXXpvrStage.Name = "chkXXXpvrStage"
        Me.chkXXXpvrStage.Size = New System.Drawing.Size(89, 17)
        Me.chkXXXpvrStage.TabIndex = 0
        Me.chkXXXpvrStage.Text = "Stage/Phase"
        Me.chkXXXpvrStage.UseVisualStyleBackColor = True
        '
        'chkXXXpvrArea
        '
        Me.chkXXXpvrArea.AutoSize = True
        Me.chkXXXpvrArea.Location = New System.Drawing.Point(81, 65)
        Me.chkXXXpvrArea.Name = "chkXXXpvrArea"
        Me.chkXXXpvrArea.Size = New System.Drawing.Size(85, 17)
        Me.chkXXXpvrArea.TabIndex = 0
        Me.chkXXXpvrArea.Text = "Area/Facility"
        Me.chkXXXpvrArea.UseVisualStyleBackColor = True
        '
        'chkXXXpvrUser2
        '
        Me.chkXXXpvrUser2.AutoSize = True
        Me.chkXXXpvrUser2.Location = New System.Drawing.Point(81, 111)
        Me.chkXXXpvrUser2.Name = "chkXXXpvrUser2"
        Me.chkXXXpvrUser2.Size = New System.Drawing.Size(97, 17)
        Me.chkXXXpvrUser2.TabIndex = 0
        Me.chkXXXpvrUser2.Text = "User Defined 2"
        Me.chkXXXpvrUser2.UseVisualStyleBackColor = True
        '
        'chkXXXpvrUser1
        '
        Me.chkXXXpvrUser1.AutoSize = True
        Me.chkXXXpvrUser1.Location = New System.Drawing.Point(81, 88)
        Me.chkXXXpvrUser1.Name = "chkXXXpvrUser1"
        Me.chkXXXpvrUser1.Size = New System.Drawing.Size(97, 17)
        Me.chkXXXpvrUser1.TabIndex = 0
        Me.chkXXXpvrUser1.Text = "User Defined 1"
        Me.chkXXXpvrUser1.UseVisualStyleBackColor = True
        '
        'chkXXXpvrSumary
        '
        Me.chkXXXpvrSumary.AutoSize = True
        Me.chkXXXpvrSumary.Location = New System.Drawing.Point(6, 88)
        Me.chkXXXpvrSumary.Name = "chkXXXpvrSumary"
        Me.chkXXXpvrSumary.Size = New System.Drawing.Size(69, 17)
        Me.chkXXXpvrSumary.TabIndex = 0
        Me.chkXXXpvrSumary.Text = "Summary"
        Me.chkXXXpvrSumary.UseVisualStyleBackColor = True
        '
        'chkXXXpvrLevel
        '
        Me.chkXXXpvrLevel.AutoSize = True
        Me.chkXXXpvrLevel.Location = New System.Drawing.Point(6, 65)
        Me.chkXXXpvrLevel.Name = "chkXXXpvrLevel"
        Me.chkXXXpvrLevel.Size = New System.Drawing.Size(52, 17)
        Me.chkXXXpvrLevel.TabIndex = 0
        Me.chkXXXpvrLevel.Text = "Level"
        Me.chkXXXpvrLevel.UseVisualStyleBackColor = True
        '
        'chkXXXpvrUID
        '
        Me.chkXXXpvrUID.AutoSize = True
        Me.chkXXXpvrUID.Location = New System.Drawing.Point(6, 42)
        Me.chkXXXpvrUID.Name = "chkXXXpvrUID"
        Me.chkXXXpvrUID.Size = New System.Drawing.Size(45, 17)
        Me.chkXXXpvrUID.TabIndex = 0
        Me.chkXXXpvrUID.Text = "UID"
        Me.chkXXXpvrUID.UseVisualStyleBackColor = True
        '
        'chkXXXpvrProject
        '
        Me.chkXXXpvrProject.AutoSize = True
        Me.chkXXXpvrProject.Location = New System.Drawing.Point(6, 19)
        Me.chkXXXpvrProject.Name = "chkXXXpvrProject"
        Me.chkXXXpvrProject.Size = New System.Drawing.Size(59, 17)
        Me.chkXXXpvrProject.TabIndex = 0
        Me.chkXXXpvrProject.Text = "Project"
        Me.chkXXXpvrProject.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.PCHgrouping4)
        Me.GroupBox9.Controls.Add(Me.PCHgrouping1)
        Me.GroupBox9.Controls.Add(Me.PCHgrouping2)
        Me.GroupBox9.Controls.Add(Me.PCHgrouping3)
        Me.GroupBox9.Location = New System.Drawing.Point(109, 84)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(136, 135)
        Me.GroupBox9.TabIndex = 4
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Group Report By"
        '
        'PCHgrouping4
        '
        Me.PCHgrouping4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PCHgrouping4.FormattingEnabled = True
        Me.PCHgrouping4.Items.AddRange(New Object() {"None", "Task", "CA", "OBS", "Resource", "Stage/Phase", "Area/Facility", "User Defiend 1", "User Defined 2", "Project", "Comitted/Uncommited", "Awarded/Not Awarded", "Purchase Order/Contract", "Variation Type"})
        Me.PCHgrouping4.Location = New System.Drawing.Point(6, 100)
        Me.PCHgrouping4.Name = "PCHgrouping4"
        Me.PCHgrouping4.Size = New System.Drawing.Size(121, 21)
        Me.PCHgrouping4.TabIndex = 7
        '
        'PCHgrouping1
        '
        Me.PCHgrouping1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PCHgrouping1.FormattingEnabled = True
        Me.PCHgrouping1.Items.AddRange(New Object() {"None", "Task", "CA", "OBS", "Resource", "Stage/Phase", "Area/Facility", "User Defiend 1", "User Defined 2", "Project", "Comitted/Uncommited", "Awarded/Not Awarded", "Purchase Order/Contract", "Variation Type"})
        Me.PCHgrouping1.Location = New System.Drawing.Point(6, 19)
        Me.PCHgrouping1.Name = "PCHgrouping1"
        Me.PCHgrouping1.Size = New System.Drawing.Size(121, 21)
        Me.PCHgrouping1.TabIndex = 4
        '
        'PCHgrouping2
        '
        Me.PCHgrouping2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PCHgrouping2.FormattingEnabled = True
        Me.PCHgrouping2.Items.AddRange(New Object() {"None", "Task", "CA", "OBS", "Resource", "Stage/Phase", "Area/Facility", "User Defiend 1", "User Defined 2", "Project", "Comitted/Uncommited", "Awarded/Not Awarded", "Purchase Order/Contract", "Variation Type"})
        Me.PCHgrouping2.Location = New System.Drawing.Point(6, 46)
        Me.PCHgrouping2.Name = "PCHgrouping2"
        Me.PCHgrouping2.Size = New System.Drawing.Size(121, 21)
        Me.PCHgrouping2.TabIndex = 5
        '
        'PCHgrouping3
        '
        Me.PCHgrouping3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PCHgrouping3.FormattingEnabled = True
        Me.PCHgrouping3.Items.AddRange(New Object() {"None", "Task", "CA", "OBS", "Resource", "Stage/Phase", "Area/Facility", "User Defiend 1", "User Defined 2", "Project", "Comitted/Uncommited", "Awarded/Not Awarded", "Purchase Order/Contract", "Variation Type"})
        Me.PCHgrouping3.Location = New System.Drawing.Point(6, 73)
        Me.PCHgrouping3.Name = "PCHgrouping3"
        Me.PCHgrouping3.Size = New System.Drawing.Size(121, 21)
        Me.PCHgrouping3.TabIndex = 6
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.PVRlastSheet)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(239, 58)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Archived Project Control sheet"
        '
        'PVRlastSheet
        '
        Me.PVRlastSheet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PVRlastSheet.FormattingEnabled = True
        Me.PVRlastSheet.Location = New System.Drawing.Point(6, 19)
        Me.PVRlastSheet.Name = "PVRlastSheet"
        Me.PVRlastSheet.Size = New System.Drawing.Size(226, 21)
        Me.PVRlastSheet.TabIndex = 2
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkCSTpvrSP)
        Me.GroupBox7.Controls.Add(Me.chkCSTpvrEnabled)
        Me.GroupBox7.Controls.Add(Me.chkWRKpvrEnabled)
        Me.GroupBox7.Controls.Add(Me.chkQTYpvrEnabled)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 83)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(96, 136)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Data Field"
        '
        'chkCSTpvrSP
        '
        Me.chkCSTpvrSP.AutoSize = True
        Me.chkCSTpvrSP.Location = New System.Drawing.Point(22, 42)
        Me.chkCSTpvrSP.Name = "chkCSTpvrSP"
        Me.chkCSTpvrSP.Size = New System.Drawing.Size(40, 17)
        Me.chkCSTpvrSP.TabIndex = 2
        Me.chkCSTpvrSP.Text = "SP"
        Me.chkCSTpvrSP.UseVisualStyleBackColor = True
        '
        'chkCSTpvrEnabled
        '
        Me.chkCSTpvrEnabled.AutoSize = True
        Me.chkCSTpvrEnabled.Checked = True
        Me.chkCSTpvrEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTpvrEnabled.Location = New System.Drawing.Point(6, 19)
        Me.chkCSTpvrEnabled.Name = "chkCSTpvrEnabled"
        Me.chkCSTpvrEnabled.Size = New System.Drawing.Size(47, 17)
        Me.chkCSTpvrEnabled.TabIndex = 1
        Me.chkCSTpvrEnabled.Text = "Cost"
        Me.chkCSTpvrEnabled.UseVisualStyleBackColor = True
        '
        'chkWRKpvrEnabled
        '
        Me.chkWRKpvrEnabled.AutoSize = True
        Me.chkWRKpvrEnabled.Location = New System.Drawing.Point(6, 65)
        Me.chkWRKpvrEnabled.Name = "chkWRKpvrEnabled"
        Me.chkWRKpvrEnabled.Size = New System.Drawing.Size(52, 17)
        Me.chkWRKpvrEnabled.TabIndex = 1
        Me.chkWRKpvrEnabled.Text = "Work"
        Me.chkWRKpvrEnabled.UseVisualStyleBackColor = True
        '
        'chkQTYpvrEnabled
        '
        Me.chkQTYpvrEnabled.AutoSize = True
        Me.chkQTYpvrEnabled.Location = New System.Drawing.Point(6, 88)
        Me.chkQTYpvrEnabled.Name = "chkQTYpvrEnabled"
        Me.chkQTYpvrEnabled.Size = New System.Drawing.Size(65, 17)
        Me.chkQTYpvrEnabled.TabIndex = 1
        Me.chkQTYpvrEnabled.Text = "Quantity"
        Me.chkQTYpvrEnabled.UseVisualStyleBackColor = True
        '
        'EnableProjectVariation
        '
        Me.EnableProjectVariation.AutoSize = True
        Me.EnableProjectVariation.Location = New System.Drawing.Point(7, 4)
        Me.EnableProjectVariation.Name = "EnableProjectVariation"
        Me.EnableProjectVariation.Size = New System.Drawing.Size(212, 17)
        Me.EnableProjectVariation.TabIndex = 0
        Me.EnableProjectVariation.Text = "Enable Project Control Historical Report"
        Me.EnableProjectVariation.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.EscalationHistBox)
        Me.TabPage7.Controls.Add(Me.EscalationSCurveBox)
        Me.TabPage7.Controls.Add(Me.EscalationReportBox)
        Me.TabPage7.Controls.Add(Me.CreateEscalation)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(904, 498)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Escalation"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'EscalationHistBox
        '
        Me.EscalationHistBox.Controls.Add(Me.EnableEscalationHist)
        Me.EscalationHistBox.Location = New System.Drawing.Point(7, 134)
        Me.EscalationHistBox.Name = "EscalationHistBox"
        Me.EscalationHistBox.Size = New System.Drawing.Size(200, 45)
        Me.EscalationHistBox.TabIndex = 2
        Me.EscalationHistBox.TabStop = False
        Me.EscalationHistBox.Text = "Escalation Histogram"
        '
        'EnableEscalationHist
        '
        Me.EnableEscalationHist.AutoSize = True
        Me.EnableEscalationHist.Location = New System.Drawing.Point(7, 20)
        Me.EnableEscalationHist.Name = "EnableEscalationHist"
        Me.EnableEscalationHist.Size = New System.Drawing.Size(161, 17)
        Me.EnableEscalationHist.TabIndex = 0
        Me.EnableEscalationHist.Text = "Enable Escalation Histogram"
        Me.EnableEscalationHist.UseVisualStyleBackColor = True
        '
        'EscalationSCurveBox
        '
        Me.EscalationSCurveBox.Controls.Add(Me.EnableEscalationSCurve)
        Me.EscalationSCurveBox.Location = New System.Drawing.Point(7, 83)
        Me.EscalationSCurveBox.Name = "EscalationSCurveBox"
        Me.EscalationSCurveBox.Size = New System.Drawing.Size(200, 45)
        Me.EscalationSCurveBox.TabIndex = 2
        Me.EscalationSCurveBox.TabStop = False
        Me.EscalationSCurveBox.Text = "Escalation S-Curve"
        '
        'EnableEscalationSCurve
        '
        Me.EnableEscalationSCurve.AutoSize = True
        Me.EnableEscalationSCurve.Location = New System.Drawing.Point(7, 20)
        Me.EnableEscalationSCurve.Name = "EnableEscalationSCurve"
        Me.EnableEscalationSCurve.Size = New System.Drawing.Size(152, 17)
        Me.EnableEscalationSCurve.TabIndex = 0
        Me.EnableEscalationSCurve.Text = "Enable Escalation S-Curve"
        Me.EnableEscalationSCurve.UseVisualStyleBackColor = True
        '
        'EscalationReportBox
        '
        Me.EscalationReportBox.Controls.Add(Me.EscalationSummary)
        Me.EscalationReportBox.Controls.Add(Me.EnableEscalation)
        Me.EscalationReportBox.Location = New System.Drawing.Point(7, 7)
        Me.EscalationReportBox.Name = "EscalationReportBox"
        Me.EscalationReportBox.Size = New System.Drawing.Size(200, 69)
        Me.EscalationReportBox.TabIndex = 1
        Me.EscalationReportBox.TabStop = False
        Me.EscalationReportBox.Text = "Escalation Report"
        '
        'EscalationSummary
        '
        Me.EscalationSummary.AutoSize = True
        Me.EscalationSummary.Location = New System.Drawing.Point(7, 44)
        Me.EscalationSummary.Name = "EscalationSummary"
        Me.EscalationSummary.Size = New System.Drawing.Size(151, 17)
        Me.EscalationSummary.TabIndex = 1
        Me.EscalationSummary.Text = "Escalation Summaries only"
        Me.EscalationSummary.UseVisualStyleBackColor = True
        '
        'EnableEscalation
        '
        Me.EnableEscalation.AutoSize = True
        Me.EnableEscalation.Location = New System.Drawing.Point(7, 20)
        Me.EnableEscalation.Name = "EnableEscalation"
        Me.EnableEscalation.Size = New System.Drawing.Size(146, 17)
        Me.EnableEscalation.TabIndex = 0
        Me.EnableEscalation.Text = "Enable Escalation Report"
        Me.EnableEscalation.UseVisualStyleBackColor = True
        '
        'CreateEscalation
        '
        Me.CreateEscalation.Location = New System.Drawing.Point(7, 7)
        Me.CreateEscalation.Name = "CreateEscalation"
        Me.CreateEscalation.Size = New System.Drawing.Size(169, 23)
        Me.CreateEscalation.TabIndex = 0
        Me.CreateEscalation.Text = "Create Escalation Sheet"
        Me.CreateEscalation.UseVisualStyleBackColor = True
        Me.CreateEscalation.Visible = False
        '
        'CmdPeriod
        '
        Me.CmdPeriod.Location = New System.Drawing.Point(725, 10)
        Me.CmdPeriod.Name = "CmdPeriod"
        Me.CmdPeriod.Size = New System.Drawing.Size(101, 23)
        Me.CmdPeriod.TabIndex = 12
        Me.CmdPeriod.Text = "Report Period"
        Me.CmdPeriod.UseVisualStyleBackColor = True
        '
        'ProjectManagementReports
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(932, 632)
        Me.Controls.Add(Me.CmdPeriod)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cboDestFile)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.CmdReportOptions)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.CboFiles)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ProjectManagementReports"
        Me.Text = "Cost Management Reports"
        Me.Frame44.ResumeLayout(False)
        Me.Frame44.PerformLayout()
        Me.Frame49.ResumeLayout(False)
        Me.Frame49.PerformLayout()
        Me.Frame50.ResumeLayout(False)
        Me.Frame50.PerformLayout()
        Me.Frame51.ResumeLayout(False)
        Me.Frame51.PerformLayout()
        Me.Frame45.ResumeLayout(False)
        Me.Frame45.PerformLayout()
        Me.Frame46.ResumeLayout(False)
        Me.Frame46.PerformLayout()
        Me.Frame47.ResumeLayout(False)
        Me.Frame47.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.Group15.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.EscalationHistBox.ResumeLayout(False)
        Me.EscalationHistBox.PerformLayout()
        Me.EscalationSCurveBox.ResumeLayout(False)
        Me.EscalationSCurveBox.PerformLayout()
        Me.EscalationReportBox.ResumeLayout(False)
        Me.EscalationReportBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
