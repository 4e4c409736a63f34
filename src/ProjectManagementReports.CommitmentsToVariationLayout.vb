Partial Class ProjectManagementReports
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        '
        'GroupBox1
        '
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(136, 129)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Report Grouping"
        Me.GroupBox1.UseCompatibleTextRendering = True
        '
        'Grouping4
        '
        Me.Grouping4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Grouping4.FormattingEnabled = True
        Me.Grouping4.Items.AddRange(New Object() {"None", "Task", "CA", "OBS", "Resource", "Stage/Phase", "Area/Facility", "User Defiend 1", "User Defined 2", "Project", "Comitted/Uncommited", "Awarded/Not Awarded", "Purchase Order/Contract", "Variation Type"})
        Me.Grouping4.Location = New System.Drawing.Point(6, 99)
        Me.Grouping4.Name = "Grouping4"
        Me.Grouping4.Size = New System.Drawing.Size(121, 21)
        Me.Grouping4.TabIndex = 3
        '
        'Grouping3
        '
        Me.Grouping3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Grouping3.FormattingEnabled = True
        Me.Grouping3.Items.AddRange(New Object() {"None", "Task", "CA", "OBS", "Resource", "Stage/Phase", "Area/Facility", "User Defiend 1", "User Defined 2", "Project", "Comitted/Uncommited", "Awarded/Not Awarded", "Purchase Order/Contract", "Variation Type"})
        Me.Grouping3.Location = New System.Drawing.Point(6, 72)
        Me.Grouping3.Name = "Grouping3"
        Me.Grouping3.Size = New System.Drawing.Size(121, 21)
        Me.Grouping3.TabIndex = 2
        '
        'Grouping2
        '
        Me.Grouping2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Grouping2.FormattingEnabled = True
        Me.Grouping2.Items.AddRange(New Object() {"None", "Task", "CA", "OBS", "Resource", "Stage/Phase", "Area/Facility", "User Defiend 1", "User Defined 2", "Project", "Comitted/Uncommited", "Awarded/Not Awarded", "Purchase Order/Contract", "Variation Type"})
        Me.Grouping2.Location = New System.Drawing.Point(6, 45)
        Me.Grouping2.Name = "Grouping2"
        Me.Grouping2.Size = New System.Drawing.Size(121, 21)
        Me.Grouping2.TabIndex = 1
        '
        'Grouping1
        '
        Me.Grouping1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Grouping1.FormattingEnabled = True
        Me.Grouping1.Items.AddRange(New Object() {"None", "Task", "CA", "OBS", "Resource", "Stage/Phase", "Area/Facility", "User Defiend 1", "User Defined 2", "Project", "Comitted/Uncommited", "Awarded/Not Awarded", "Purchase Order/Contract", "Variation Type"})
        Me.Grouping1.Location = New System.Drawing.Point(6, 18)
        Me.Grouping1.Name = "Grouping1"
        Me.Grouping1.Size = New System.Drawing.Size(121, 21)
        Me.Grouping1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkRemaining)
        Me.GroupBox2.Controls.Add(Me.chkPreviousPeriod)
        Me.GroupBox2.Controls.Add(Me.chkAtCompletion)
        Me.GroupBox2.Controls.Add(Me.chkAtStatus)
        Me.GroupBox2.Controls.Add(Me.chkToStatus)
        Me.GroupBox2.Location = New System.Drawing.Point(742, 164)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(136, 137)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Data Date Range"
        Me.GroupBox2.UseCompatibleTextRendering = True
        '
        'chkRemaining
        '
        Me.chkRemaining.AutoSize = True
        Me.chkRemaining.Location = New System.Drawing.Point(6, 115)
        Me.chkRemaining.Name = "chkRemaining"
        Me.chkRemaining.Size = New System.Drawing.Size(77, 18)
        Me.chkRemaining.TabIndex = 4
        Me.chkRemaining.Text = "Remaining"
        Me.chkRemaining.UseCompatibleTextRendering = True
        Me.chkRemaining.UseVisualStyleBackColor = True
        '
        'chkPreviousPeriod
        '
        Me.chkPreviousPeriod.AutoSize = True
        Me.chkPreviousPeriod.Location = New System.Drawing.Point(6, 91)
        Me.chkPreviousPeriod.Name = "chkPreviousPeriod"
        Me.chkPreviousPeriod.Size = New System.Drawing.Size(103, 18)
        Me.chkPreviousPeriod.TabIndex = 3
        Me.chkPreviousPeriod.Text = "Previous Period"
        Me.chkPreviousPeriod.UseCompatibleTextRendering = True
        Me.chkPreviousPeriod.UseVisualStyleBackColor = True
        '
        'chkAtCompletion
        '
        Me.chkAtCompletion.AutoSize = True
        Me.chkAtCompletion.Checked = True
        Me.chkAtCompletion.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAtCompletion.Location = New System.Drawing.Point(6, 67)
        Me.chkAtCompletion.Name = "chkAtCompletion"
        Me.chkAtCompletion.Size = New System.Drawing.Size(94, 18)
        Me.chkAtCompletion.TabIndex = 2
        Me.chkAtCompletion.Text = "At Completion"
        Me.chkAtCompletion.UseCompatibleTextRendering = True
        Me.chkAtCompletion.UseVisualStyleBackColor = True
        '
        'chkAtStatus
        '
        Me.chkAtStatus.AutoSize = True
        Me.chkAtStatus.Checked = True
        Me.chkAtStatus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAtStatus.Location = New System.Drawing.Point(6, 43)
        Me.chkAtStatus.Name = "chkAtStatus"
        Me.chkAtStatus.Size = New System.Drawing.Size(105, 18)
        Me.chkAtStatus.TabIndex = 1
        Me.chkAtStatus.Text = "At Status Period"
        Me.chkAtStatus.UseCompatibleTextRendering = True
        Me.chkAtStatus.UseVisualStyleBackColor = True
        '
        'chkToStatus
        '
        Me.chkToStatus.AutoSize = True
        Me.chkToStatus.Checked = True
        Me.chkToStatus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkToStatus.Location = New System.Drawing.Point(6, 19)
        Me.chkToStatus.Name = "chkToStatus"
        Me.chkToStatus.Size = New System.Drawing.Size(107, 18)
        Me.chkToStatus.TabIndex = 0
        Me.chkToStatus.Text = "To Status Period"
        Me.chkToStatus.UseCompatibleTextRendering = True
        Me.chkToStatus.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.EnableCommitmentsReport)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(904, 498)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Commitments Report and Graph"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'EnableCommitmentsReport
        '
        Me.EnableCommitmentsReport.AutoSize = True
        Me.EnableCommitmentsReport.Location = New System.Drawing.Point(192, 6)
        Me.EnableCommitmentsReport.Name = "EnableCommitmentsReport"
        Me.EnableCommitmentsReport.Size = New System.Drawing.Size(163, 18)
        Me.EnableCommitmentsReport.TabIndex = 1
        Me.EnableCommitmentsReport.Text = "Enable Commitment Report"
        Me.EnableCommitmentsReport.UseCompatibleTextRendering = True
        Me.EnableCommitmentsReport.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.EnableCommitmentsGraph)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.chkCSTcomGrACOM)
        Me.GroupBox5.Controls.Add(Me.chkCSTcomGrPCOM)
        Me.GroupBox5.Controls.Add(Me.chkCSTcomGrSCOM_L)
        Me.GroupBox5.Controls.Add(Me.chkCSTcomGrSCOM_E)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(180, 137)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Commitment Graph"
        Me.GroupBox5.UseCompatibleTextRendering = True
        '
        'EnableCommitmentsGraph
        '
        Me.EnableCommitmentsGraph.AutoSize = True
        Me.EnableCommitmentsGraph.Location = New System.Drawing.Point(6, 19)
        Me.EnableCommitmentsGraph.Name = "EnableCommitmentsGraph"
        Me.EnableCommitmentsGraph.Size = New System.Drawing.Size(166, 18)
        Me.EnableCommitmentsGraph.TabIndex = 0
        Me.EnableCommitmentsGraph.Text = "Enable Commitments Graph"
        Me.EnableCommitmentsGraph.UseCompatibleTextRendering = True
        Me.EnableCommitmentsGraph.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 100)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 17)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "SCOM"
        Me.Label18.UseCompatibleTextRendering = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 80)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(38, 17)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "PCOM"
        Me.Label19.UseCompatibleTextRendering = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 60)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(38, 17)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "ACOM"
        Me.Label21.UseCompatibleTextRendering = True
        '
        'chkCSTcomGrACOM
        '
        Me.chkCSTcomGrACOM.AutoSize = True
        Me.chkCSTcomGrACOM.Location = New System.Drawing.Point(92, 60)
        Me.chkCSTcomGrACOM.Name = "chkCSTcomGrACOM"
        Me.chkCSTcomGrACOM.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcomGrACOM.TabIndex = 4
        Me.chkCSTcomGrACOM.UseCompatibleTextRendering = True
        Me.chkCSTcomGrACOM.UseVisualStyleBackColor = True
        '
        'chkCSTcomGrPCOM
        '
        Me.chkCSTcomGrPCOM.AutoSize = True
        Me.chkCSTcomGrPCOM.Location = New System.Drawing.Point(92, 80)
        Me.chkCSTcomGrPCOM.Name = "chkCSTcomGrPCOM"
        Me.chkCSTcomGrPCOM.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcomGrPCOM.TabIndex = 6
        Me.chkCSTcomGrPCOM.UseCompatibleTextRendering = True
        Me.chkCSTcomGrPCOM.UseVisualStyleBackColor = True
        '
        'chkCSTcomGrSCOM_L
        '
        Me.chkCSTcomGrSCOM_L.AutoSize = True
        Me.chkCSTcomGrSCOM_L.Location = New System.Drawing.Point(110, 100)
        Me.chkCSTcomGrSCOM_L.Name = "chkCSTcomGrSCOM_L"
        Me.chkCSTcomGrSCOM_L.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcomGrSCOM_L.TabIndex = 9
        Me.chkCSTcomGrSCOM_L.UseCompatibleTextRendering = True
        Me.chkCSTcomGrSCOM_L.UseVisualStyleBackColor = True
        '
        'chkCSTcomGrSCOM_E
        '
        Me.chkCSTcomGrSCOM_E.AutoSize = True
        Me.chkCSTcomGrSCOM_E.Location = New System.Drawing.Point(74, 100)
        Me.chkCSTcomGrSCOM_E.Name = "chkCSTcomGrSCOM_E"
        Me.chkCSTcomGrSCOM_E.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcomGrSCOM_E.TabIndex = 8
        Me.chkCSTcomGrSCOM_E.UseCompatibleTextRendering = True
        Me.chkCSTcomGrSCOM_E.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(103, 40)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(26, 17)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "Late"
        Me.Label22.UseCompatibleTextRendering = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(67, 40)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(30, 17)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "Early"
        Me.Label23.UseCompatibleTextRendering = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(904, 498)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Metrics Report"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.MetricsTotals)
        Me.GroupBox4.Controls.Add(Me.MetricsPercent)
        Me.GroupBox4.Controls.Add(Me.EnableMetricsReport)
        Me.GroupBox4.Controls.Add(Me.MetricQty)
        Me.GroupBox4.Controls.Add(Me.MetricType)
        Me.GroupBox4.Controls.Add(Me.MetricWork)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.MetricCost)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.MetricColField)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.MetricRowField)
        Me.GroupBox4.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(409, 141)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Metrics Report"
        '
        'MetricsTotals
        '
        Me.MetricsTotals.AutoSize = True
        Me.MetricsTotals.Checked = True
        Me.MetricsTotals.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MetricsTotals.Location = New System.Drawing.Point(285, 44)
        Me.MetricsTotals.Name = "MetricsTotals"
        Me.MetricsTotals.Size = New System.Drawing.Size(94, 18)
        Me.MetricsTotals.TabIndex = 10
        Me.MetricsTotals.Text = "Include Totals"
        Me.MetricsTotals.UseCompatibleTextRendering = True
        Me.MetricsTotals.UseVisualStyleBackColor = True
        '
        'MetricsPercent
        '
        Me.MetricsPercent.AutoSize = True
        Me.MetricsPercent.Checked = True
        Me.MetricsPercent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MetricsPercent.Location = New System.Drawing.Point(285, 68)
        Me.MetricsPercent.Name = "MetricsPercent"
        Me.MetricsPercent.Size = New System.Drawing.Size(107, 18)
        Me.MetricsPercent.TabIndex = 11
        Me.MetricsPercent.Text = "Include Percents"
        Me.MetricsPercent.UseCompatibleTextRendering = True
        Me.MetricsPercent.UseVisualStyleBackColor = True
        '
        'EnableMetricsReport
        '
        Me.EnableMetricsReport.AutoSize = True
        Me.EnableMetricsReport.Location = New System.Drawing.Point(6, 19)
        Me.EnableMetricsReport.Name = "EnableMetricsReport"
        Me.EnableMetricsReport.Size = New System.Drawing.Size(135, 18)
        Me.EnableMetricsReport.TabIndex = 0
        Me.EnableMetricsReport.Text = "Enable Metrics Report"
        Me.EnableMetricsReport.UseCompatibleTextRendering = True
        Me.EnableMetricsReport.UseVisualStyleBackColor = True
        '
        'MetricQty
        '
        Me.MetricQty.AutoSize = True
        Me.MetricQty.Location = New System.Drawing.Point(213, 91)
        Me.MetricQty.Name = "MetricQty"
        Me.MetricQty.Size = New System.Drawing.Size(65, 18)
        Me.MetricQty.TabIndex = 9
        Me.MetricQty.Text = "Quantity"
        Me.MetricQty.UseCompatibleTextRendering = True
        Me.MetricQty.UseVisualStyleBackColor = True
        '
        'MetricType
        '
        Me.MetricType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MetricType.FormattingEnabled = True
        Me.MetricType.Items.AddRange(New Object() {"BAC", "EAC", "SP", "PV", "EV", "EV(L)", "AC/AW/AQ", "AC/AW/AQ(L)", "ETC", "ETC(L)", "PSP", "ESP", "ESP(L)", "SV", "SV(L)", "CV/WV/QV", "CV/WV/QV(L)", "SPV", "SPV(L)", "VAC", "P", "P(L)", "PP", "PP(L)", "SPSV", "SPSV(L)", "SPSPI", "SPSPI(L)", "PAC", "PPAC", "PVAC", "Pvar", "Pvar(L)"})
        Me.MetricType.Location = New System.Drawing.Point(55, 43)
        Me.MetricType.Name = "MetricType"
        Me.MetricType.Size = New System.Drawing.Size(121, 21)
        Me.MetricType.TabIndex = 2
        '
        'MetricWork
        '
        Me.MetricWork.AutoSize = True
        Me.MetricWork.Location = New System.Drawing.Point(213, 67)
        Me.MetricWork.Name = "MetricWork"
        Me.MetricWork.Size = New System.Drawing.Size(50, 18)
        Me.MetricWork.TabIndex = 8
        Me.MetricWork.Text = "Work"
        Me.MetricWork.UseCompatibleTextRendering = True
        Me.MetricWork.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 46)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 17)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Metric"
        Me.Label13.UseCompatibleTextRendering = True
        '
        'MetricCost
        '
        Me.MetricCost.AutoSize = True
        Me.MetricCost.Location = New System.Drawing.Point(213, 43)
        Me.MetricCost.Name = "MetricCost"
        Me.MetricCost.Size = New System.Drawing.Size(46, 18)
        Me.MetricCost.TabIndex = 7
        Me.MetricCost.Text = "Cost"
        Me.MetricCost.UseCompatibleTextRendering = True
        Me.MetricCost.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 73)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(27, 17)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Row"
        Me.Label14.UseCompatibleTextRendering = True
        '
        'MetricColField
        '
        Me.MetricColField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MetricColField.FormattingEnabled = True
        Me.MetricColField.Items.AddRange(New Object() {"CA", "OBS", "Resource", "CA Resource", "Stage/Phase", "Area/Facility", "User Defined 1", "User Defined 2", "Project"})
        Me.MetricColField.Location = New System.Drawing.Point(55, 97)
        Me.MetricColField.Name = "MetricColField"
        Me.MetricColField.Size = New System.Drawing.Size(121, 21)
        Me.MetricColField.TabIndex = 6
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 100)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(43, 17)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Column"
        Me.Label15.UseCompatibleTextRendering = True
        '
        'MetricRowField
        '
        Me.MetricRowField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MetricRowField.FormattingEnabled = True
        Me.MetricRowField.Items.AddRange(New Object() {"CA", "OBS", "Resource", "CA Resource", "Stage/Phase", "Area/Facility", "User Defined 1", "User Defined 2", "Project"})
        Me.MetricRowField.Location = New System.Drawing.Point(55, 70)
        Me.MetricRowField.Name = "MetricRowField"
        Me.MetricRowField.Size = New System.Drawing.Size(121, 21)
        Me.MetricRowField.TabIndex = 4
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label40)
        Me.TabPage4.Controls.Add(Me.Label38)
        Me.TabPage4.Controls.Add(Me.Label41)
        Me.TabPage4.Controls.Add(Me.Label37)
        Me.TabPage4.Controls.Add(Me.Label42)
        Me.TabPage4.Controls.Add(Me.Label39)
        Me.TabPage4.Controls.Add(Me.Label29)
        Me.TabPage4.Controls.Add(Me.Label32)
        Me.TabPage4.Controls.Add(Me.EnableManagementReserveGraph)
        Me.TabPage4.Controls.Add(Me.Label35)
        Me.TabPage4.Controls.Add(Me.Label28)
        Me.TabPage4.Controls.Add(Me.Label24)
        Me.TabPage4.Controls.Add(Me.Label27)
        Me.TabPage4.Controls.Add(Me.Label25)
        Me.TabPage4.Controls.Add(Me.Label30)
        Me.TabPage4.Controls.Add(Me.cstmrEV_E)
        Me.TabPage4.Controls.Add(Me.Label34)
        Me.TabPage4.Controls.Add(Me.cstmrPV)
        Me.TabPage4.Controls.Add(Me.Label33)
        Me.TabPage4.Controls.Add(Me.cstmrAC_E)
        Me.TabPage4.Controls.Add(Me.Label31)
        Me.TabPage4.Controls.Add(Me.cstmrBACRMR3_E)
        Me.TabPage4.Controls.Add(Me.Label26)
        Me.TabPage4.Controls.Add(Me.cstmrCV_E)
        Me.TabPage4.Controls.Add(Me.cstmrRMR3_L)
        Me.TabPage4.Controls.Add(Me.cstmrVR)
        Me.TabPage4.Controls.Add(Me.cstmrEAC)
        Me.TabPage4.Controls.Add(Me.cstmrNV)
        Me.TabPage4.Controls.Add(Me.cstmrBAC)
        Me.TabPage4.Controls.Add(Me.cstmrCV_L)
        Me.TabPage4.Controls.Add(Me.cstmrRMR3_E)
        Me.TabPage4.Controls.Add(Me.cstmrAC_L)
        Me.TabPage4.Controls.Add(Me.cstmrAV)
        Me.TabPage4.Controls.Add(Me.cstmrMGR)
        Me.TabPage4.Controls.Add(Me.cstmrBACRMR1)
        Me.TabPage4.Controls.Add(Me.cstmrRMR2)
        Me.TabPage4.Controls.Add(Me.cstmrBACRMR2)
        Me.TabPage4.Controls.Add(Me.cstmrRMR1)
        Me.TabPage4.Controls.Add(Me.cstmrBACRMR3_L)
        Me.TabPage4.Controls.Add(Me.cstmrEV_L)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(904, 498)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Management Reserve"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(3, 306)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(83, 17)
        Me.Label40.TabIndex = 3
        Me.Label40.Text = "BAC + MR - AV"
        Me.Label40.UseCompatibleTextRendering = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(3, 266)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(177, 17)
        Me.Label38.TabIndex = 3
        Me.Label38.Text = "Remaining MR after VR (MR - VR)"
        Me.Label38.UseCompatibleTextRendering = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(3, 326)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(83, 17)
        Me.Label41.TabIndex = 3
        Me.Label41.Text = "BAC + MR - VR"
        Me.Label41.UseCompatibleTextRendering = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(3, 246)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(176, 17)
        Me.Label37.TabIndex = 3
        Me.Label37.Text = "Remaining MR after AV (MR - AV)"
        Me.Label37.UseCompatibleTextRendering = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(3, 165)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(97, 17)
        Me.Label42.TabIndex = 3
        Me.Label42.Text = "All Variations (VR)"
        Me.Label42.UseCompatibleTextRendering = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(3, 145)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(153, 17)
        Me.Label39.TabIndex = 3
        Me.Label39.Text = "Not Approved Variations (NV)"
        Me.Label39.UseCompatibleTextRendering = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(3, 125)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(132, 17)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "Approved Variations (AV)"
        Me.Label29.UseCompatibleTextRendering = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(3, 186)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(144, 17)
        Me.Label32.TabIndex = 3
        Me.Label32.Text = "Management Reserve (MR)"
        Me.Label32.UseCompatibleTextRendering = True
        '
        'EnableManagementReserveGraph
        '
        Me.EnableManagementReserveGraph.AutoSize = True
        Me.EnableManagementReserveGraph.Location = New System.Drawing.Point(3, 3)
        Me.EnableManagementReserveGraph.Name = "EnableManagementReserveGraph"
        Me.EnableManagementReserveGraph.Size = New System.Drawing.Size(207, 18)
        Me.EnableManagementReserveGraph.TabIndex = 0
        Me.EnableManagementReserveGraph.Text = "Enable Management Reserve Graph"
        Me.EnableManagementReserveGraph.UseCompatibleTextRendering = True
        Me.EnableManagementReserveGraph.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(3, 226)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(152, 17)
        Me.Label35.TabIndex = 3
        Me.Label35.Text = "Estimate at Completion(EAC)"
        Me.Label35.UseCompatibleTextRendering = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(3, 206)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(148, 17)
        Me.Label28.TabIndex = 3
        Me.Label28.Text = "Budget At Completion (BAC)"
        Me.Label28.UseCompatibleTextRendering = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(204, 26)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(30, 17)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "Early"
        Me.Label24.UseCompatibleTextRendering = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(3, 66)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(104, 17)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "Planned Value (PV)"
        Me.Label27.UseCompatibleTextRendering = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(240, 26)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(26, 17)
        Me.Label25.TabIndex = 1
        Me.Label25.Text = "Late"
        Me.Label25.UseCompatibleTextRendering = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(3, 346)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(111, 17)
        Me.Label30.TabIndex = 3
        Me.Label30.Text = "BAC + MR - AV + CV"
        Me.Label30.UseCompatibleTextRendering = True
        '
        'cstmrEV_E
        '
        Me.cstmrEV_E.AutoSize = True
        Me.cstmrEV_E.Location = New System.Drawing.Point(211, 46)
        Me.cstmrEV_E.Name = "cstmrEV_E"
        Me.cstmrEV_E.Size = New System.Drawing.Size(15, 14)
        Me.cstmrEV_E.TabIndex = 2
        Me.cstmrEV_E.UseCompatibleTextRendering = True
        Me.cstmrEV_E.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(3, 287)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(205, 17)
        Me.Label34.TabIndex = 3
        Me.Label34.Text = "Remaining MR after CV (MR - AV + CV)"
        Me.Label34.UseCompatibleTextRendering = True
        '
        'cstmrPV
        '
        Me.cstmrPV.AutoSize = True
        Me.cstmrPV.Location = New System.Drawing.Point(227, 66)
        Me.cstmrPV.Name = "cstmrPV"
        Me.cstmrPV.Size = New System.Drawing.Size(15, 14)
        Me.cstmrPV.TabIndex = 2
        Me.cstmrPV.UseCompatibleTextRendering = True
        Me.cstmrPV.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(3, 105)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(102, 17)
        Me.Label33.TabIndex = 3
        Me.Label33.Text = "Cost Variance (CV)"
        Me.Label33.UseCompatibleTextRendering = True
        '
        'cstmrAC_E
        '
        Me.cstmrAC_E.AutoSize = True
        Me.cstmrAC_E.Location = New System.Drawing.Point(211, 86)
        Me.cstmrAC_E.Name = "cstmrAC_E"
        Me.cstmrAC_E.Size = New System.Drawing.Size(15, 14)
        Me.cstmrAC_E.TabIndex = 2
        Me.cstmrAC_E.UseCompatibleTextRendering = True
        Me.cstmrAC_E.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(3, 85)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(88, 17)
        Me.Label31.TabIndex = 3
        Me.Label31.Text = "Actual Cost (AC)"
        Me.Label31.UseCompatibleTextRendering = True
        '
        'cstmrBACRMR3_E
        '
        Me.cstmrBACRMR3_E.AutoSize = True
        Me.cstmrBACRMR3_E.Location = New System.Drawing.Point(211, 346)
        Me.cstmrBACRMR3_E.Name = "cstmrBACRMR3_E"
        Me.cstmrBACRMR3_E.Size = New System.Drawing.Size(15, 14)
        Me.cstmrBACRMR3_E.TabIndex = 2
        Me.cstmrBACRMR3_E.UseCompatibleTextRendering = True
        Me.cstmrBACRMR3_E.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 45)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(98, 17)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "Earned Value (EV)"
        Me.Label26.UseCompatibleTextRendering = True
        '
        'cstmrCV_E
        '
        Me.cstmrCV_E.AutoSize = True
        Me.cstmrCV_E.Location = New System.Drawing.Point(211, 106)
        Me.cstmrCV_E.Name = "cstmrCV_E"
        Me.cstmrCV_E.Size = New System.Drawing.Size(15, 14)
        Me.cstmrCV_E.TabIndex = 2
        Me.cstmrCV_E.UseCompatibleTextRendering = True
        Me.cstmrCV_E.UseVisualStyleBackColor = True
        '
        'cstmrRMR3_L
        '
        Me.cstmrRMR3_L.AutoSize = True
        Me.cstmrRMR3_L.Location = New System.Drawing.Point(244, 287)
        Me.cstmrRMR3_L.Name = "cstmrRMR3_L"
        Me.cstmrRMR3_L.Size = New System.Drawing.Size(15, 14)
        Me.cstmrRMR3_L.TabIndex = 2
        Me.cstmrRMR3_L.UseCompatibleTextRendering = True
        Me.cstmrRMR3_L.UseVisualStyleBackColor = True
        '
        'cstmrVR
        '
        Me.cstmrVR.AutoSize = True
        Me.cstmrVR.Location = New System.Drawing.Point(227, 166)
        Me.cstmrVR.Name = "cstmrVR"
        Me.cstmrVR.Size = New System.Drawing.Size(15, 14)
        Me.cstmrVR.TabIndex = 2
        Me.cstmrVR.UseCompatibleTextRendering = True
        Me.cstmrVR.UseVisualStyleBackColor = True
        '
        'cstmrEAC
        '
        Me.cstmrEAC.AutoSize = True
        Me.cstmrEAC.Location = New System.Drawing.Point(227, 226)
        Me.cstmrEAC.Name = "cstmrEAC"
        Me.cstmrEAC.Size = New System.Drawing.Size(15, 14)
        Me.cstmrEAC.TabIndex = 2
        Me.cstmrEAC.UseCompatibleTextRendering = True
        Me.cstmrEAC.UseVisualStyleBackColor = True
        '
        'cstmrNV
        '
        Me.cstmrNV.AutoSize = True
        Me.cstmrNV.Location = New System.Drawing.Point(227, 146)
        Me.cstmrNV.Name = "cstmrNV"
        Me.cstmrNV.Size = New System.Drawing.Size(15, 14)
        Me.cstmrNV.TabIndex = 2
        Me.cstmrNV.UseCompatibleTextRendering = True
        Me.cstmrNV.UseVisualStyleBackColor = True
        '
        'cstmrBAC
        '
        Me.cstmrBAC.AutoSize = True
        Me.cstmrBAC.Location = New System.Drawing.Point(227, 206)
        Me.cstmrBAC.Name = "cstmrBAC"
        Me.cstmrBAC.Size = New System.Drawing.Size(15, 14)
        Me.cstmrBAC.TabIndex = 2
        Me.cstmrBAC.UseCompatibleTextRendering = True
        Me.cstmrBAC.UseVisualStyleBackColor = True
        '
        'cstmrCV_L
        '
        Me.cstmrCV_L.AutoSize = True
        Me.cstmrCV_L.Location = New System.Drawing.Point(244, 106)
        Me.cstmrCV_L.Name = "cstmrCV_L"
        Me.cstmrCV_L.Size = New System.Drawing.Size(15, 14)
        Me.cstmrCV_L.TabIndex = 2
        Me.cstmrCV_L.UseCompatibleTextRendering = True
        Me.cstmrCV_L.UseVisualStyleBackColor = True
        '
        'cstmrRMR3_E
        '
        Me.cstmrRMR3_E.AutoSize = True
        Me.cstmrRMR3_E.Location = New System.Drawing.Point(211, 287)
        Me.cstmrRMR3_E.Name = "cstmrRMR3_E"
        Me.cstmrRMR3_E.Size = New System.Drawing.Size(15, 14)
        Me.cstmrRMR3_E.TabIndex = 2
        Me.cstmrRMR3_E.UseCompatibleTextRendering = True
        Me.cstmrRMR3_E.UseVisualStyleBackColor = True
        '
        'cstmrAC_L
        '
        Me.cstmrAC_L.AutoSize = True
        Me.cstmrAC_L.Location = New System.Drawing.Point(244, 86)
        Me.cstmrAC_L.Name = "cstmrAC_L"
        Me.cstmrAC_L.Size = New System.Drawing.Size(15, 14)
        Me.cstmrAC_L.TabIndex = 2
        Me.cstmrAC_L.UseCompatibleTextRendering = True
        Me.cstmrAC_L.UseVisualStyleBackColor = True
        '
        'cstmrAV
        '
        Me.cstmrAV.AutoSize = True
        Me.cstmrAV.Location = New System.Drawing.Point(227, 126)
        Me.cstmrAV.Name = "cstmrAV"
        Me.cstmrAV.Size = New System.Drawing.Size(15, 14)
        Me.cstmrAV.TabIndex = 2
        Me.cstmrAV.UseCompatibleTextRendering = True
        Me.cstmrAV.UseVisualStyleBackColor = True
        '
        'cstmrMGR
        '
        Me.cstmrMGR.AutoSize = True
        Me.cstmrMGR.Location = New System.Drawing.Point(227, 186)
        Me.cstmrMGR.Name = "cstmrMGR"
        Me.cstmrMGR.Size = New System.Drawing.Size(15, 14)
        Me.cstmrMGR.TabIndex = 2
        Me.cstmrMGR.UseCompatibleTextRendering = True
        Me.cstmrMGR.UseVisualStyleBackColor = True
        '
        'cstmrBACRMR1
        '
        Me.cstmrBACRMR1.AutoSize = True
        Me.cstmrBACRMR1.Location = New System.Drawing.Point(227, 306)
        Me.cstmrBACRMR1.Name = "cstmrBACRMR1"
        Me.cstmrBACRMR1.Size = New System.Drawing.Size(15, 14)
        Me.cstmrBACRMR1.TabIndex = 2
        Me.cstmrBACRMR1.UseCompatibleTextRendering = True
        Me.cstmrBACRMR1.UseVisualStyleBackColor = True
        '
        'cstmrRMR2
        '
        Me.cstmrRMR2.AutoSize = True
        Me.cstmrRMR2.Location = New System.Drawing.Point(227, 266)
        Me.cstmrRMR2.Name = "cstmrRMR2"
        Me.cstmrRMR2.Size = New System.Drawing.Size(15, 14)
        Me.cstmrRMR2.TabIndex = 2
        Me.cstmrRMR2.UseCompatibleTextRendering = True
        Me.cstmrRMR2.UseVisualStyleBackColor = True
        '
        'cstmrBACRMR2
        '
        Me.cstmrBACRMR2.AutoSize = True
        Me.cstmrBACRMR2.Location = New System.Drawing.Point(227, 326)
        Me.cstmrBACRMR2.Name = "cstmrBACRMR2"
        Me.cstmrBACRMR2.Size = New System.Drawing.Size(15, 14)
        Me.cstmrBACRMR2.TabIndex = 2
        Me.cstmrBACRMR2.UseCompatibleTextRendering = True
        Me.cstmrBACRMR2.UseVisualStyleBackColor = True
        '
        'cstmrRMR1
        '
        Me.cstmrRMR1.AutoSize = True
        Me.cstmrRMR1.Location = New System.Drawing.Point(227, 246)
        Me.cstmrRMR1.Name = "cstmrRMR1"
        Me.cstmrRMR1.Size = New System.Drawing.Size(15, 14)
        Me.cstmrRMR1.TabIndex = 2
        Me.cstmrRMR1.UseCompatibleTextRendering = True
        Me.cstmrRMR1.UseVisualStyleBackColor = True
        '
        'cstmrBACRMR3_L
        '
        Me.cstmrBACRMR3_L.AutoSize = True
        Me.cstmrBACRMR3_L.Location = New System.Drawing.Point(244, 346)
        Me.cstmrBACRMR3_L.Name = "cstmrBACRMR3_L"
        Me.cstmrBACRMR3_L.Size = New System.Drawing.Size(15, 14)
        Me.cstmrBACRMR3_L.TabIndex = 2
        Me.cstmrBACRMR3_L.UseCompatibleTextRendering = True
        Me.cstmrBACRMR3_L.UseVisualStyleBackColor = True
        '
        'cstmrEV_L
        '
        Me.cstmrEV_L.AutoSize = True
        Me.cstmrEV_L.Location = New System.Drawing.Point(244, 46)
        Me.cstmrEV_L.Name = "cstmrEV_L"
        Me.cstmrEV_L.Size = New System.Drawing.Size(15, 14)
        Me.cstmrEV_L.TabIndex = 2
        Me.cstmrEV_L.UseCompatibleTextRendering = True
        Me.cstmrEV_L.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox6)
        Me.TabPage5.Controls.Add(Me.EnableVariationReport)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(904, 498)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Variation Report"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label48)
        Me.GroupBox6.Controls.Add(Me.VarGrouping1)
        Me.GroupBox6.Controls.Add(Me.VarIncludeProject)
        Me.GroupBox6.Controls.Add(Me.VarIncludeDates)
        Me.GroupBox6.Controls.Add(Me.VarIncludeUnits)
        Me.GroupBox6.Controls.Add(Me.VarIncludeArea)
        Me.GroupBox6.Controls.Add(Me.VarIncludeUser1)
        Me.GroupBox6.Controls.Add(Me.VarIncludeWBS)
        Me.GroupBox6.Controls.Add(Me.VarIncludeCA)
        Me.GroupBox6.Controls.Add(Me.VarIncldueResources)
        Me.GroupBox6.Controls.Add(Me.VarIncludeStage)
        Me.GroupBox6.Controls.Add(Me.VarIncludeOBS)
        Me.GroupBox6.Controls.Add(Me.VarIncludeUser2)
        Me.GroupBox6.Location = New System.Drawing.Point(4, 27)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(306, 340)
        Me.GroupBox6.TabIndex = 23
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Variation Report Options"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(6, 22)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(86, 13)
        Me.Label48.TabIndex = 23
        Me.Label48.Text = "Group Report By"
        '
        'VarGrouping1
        '
        Me.VarGrouping1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VarGrouping1.FormattingEnabled = True
        Me.VarGrouping1.Items.AddRange(New Object() {"None", "Task", "CA", "OBS", "Resource", "Stage/Phase", "Area/Facility", "User Defiend 1", "User Defined 2", "Project", "Comitted/Uncommited", "Awarded/Not Awarded", "Purchase Order/Contract"})
        Me.VarGrouping1.Location = New System.Drawing.Point(98, 19)
        Me.VarGrouping1.Name = "VarGrouping1"
        Me.VarGrouping1.Size = New System.Drawing.Size(121, 21)
        Me.VarGrouping1.TabIndex = 22
        '
        'VarIncludeProject
        '
        Me.VarIncludeProject.AutoSize = True
        Me.VarIncludeProject.Location = New System.Drawing.Point(6, 46)
        Me.VarIncludeProject.Name = "VarIncludeProject"
        Me.VarIncludeProject.Size = New System.Drawing.Size(98, 18)
        Me.VarIncludeProject.TabIndex = 11
        Me.VarIncludeProject.Text = "Include Project"
        Me.VarIncludeProject.UseCompatibleTextRendering = True
        Me.VarIncludeProject.UseVisualStyleBackColor = True
        '
        'VarIncludeDates
        '
        Me.VarIncludeDates.AutoSize = True
        Me.VarIncludeDates.Location = New System.Drawing.Point(6, 94)
        Me.VarIncludeDates.Name = "VarIncludeDates"
        Me.VarIncludeDates.Size = New System.Drawing.Size(92, 18)
        Me.VarIncludeDates.TabIndex = 13
        Me.VarIncludeDates.Text = "Include Dates"
        Me.VarIncludeDates.UseCompatibleTextRendering = True
        Me.VarIncludeDates.UseVisualStyleBackColor = True
        '
        'VarIncludeUnits
        '
        Me.VarIncludeUnits.AutoSize = True
        Me.VarIncludeUnits.Location = New System.Drawing.Point(6, 286)
        Me.VarIncludeUnits.Name = "VarIncludeUnits"
        Me.VarIncludeUnits.Size = New System.Drawing.Size(89, 18)
        Me.VarIncludeUnits.TabIndex = 21
        Me.VarIncludeUnits.Text = "Include Units"
        Me.VarIncludeUnits.UseCompatibleTextRendering = True
        Me.VarIncludeUnits.UseVisualStyleBackColor = True
        '
        'VarIncludeArea
        '
        Me.VarIncludeArea.AutoSize = True
        Me.VarIncludeArea.Location = New System.Drawing.Point(6, 214)
        Me.VarIncludeArea.Name = "VarIncludeArea"
        Me.VarIncludeArea.Size = New System.Drawing.Size(87, 18)
        Me.VarIncludeArea.TabIndex = 18
        Me.VarIncludeArea.Text = "Include Area"
        Me.VarIncludeArea.UseCompatibleTextRendering = True
        Me.VarIncludeArea.UseVisualStyleBackColor = True
        '
        'VarIncludeUser1
        '
        Me.VarIncludeUser1.AutoSize = True
        Me.VarIncludeUser1.Location = New System.Drawing.Point(6, 238)
        Me.VarIncludeUser1.Name = "VarIncludeUser1"
        Me.VarIncludeUser1.Size = New System.Drawing.Size(93, 18)
        Me.VarIncludeUser1.TabIndex = 19
        Me.VarIncludeUser1.Text = "Include User1"
        Me.VarIncludeUser1.UseCompatibleTextRendering = True
        Me.VarIncludeUser1.UseVisualStyleBackColor = True
        '
        'VarIncludeWBS
        '
        Me.VarIncludeWBS.AutoSize = True
        Me.VarIncludeWBS.Checked = True
        Me.VarIncludeWBS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.VarIncludeWBS.Location = New System.Drawing.Point(6, 70)
        Me.VarIncludeWBS.Name = "VarIncludeWBS"
        Me.VarIncludeWBS.Size = New System.Drawing.Size(89, 18)
        Me.VarIncludeWBS.TabIndex = 12
        Me.VarIncludeWBS.Text = "Include WBS"
        Me.VarIncludeWBS.UseCompatibleTextRendering = True
        Me.VarIncludeWBS.UseVisualStyleBackColor = True
        '
        'VarIncludeCA
        '
        Me.VarIncludeCA.AutoSize = True
        Me.VarIncludeCA.Checked = True
        Me.VarIncludeCA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.VarIncludeCA.Location = New System.Drawing.Point(6, 118)
        Me.VarIncludeCA.Name = "VarIncludeCA"
        Me.VarIncludeCA.Size = New System.Drawing.Size(79, 18)
        Me.VarIncludeCA.TabIndex = 14
        Me.VarIncludeCA.Text = "Include CA"
        Me.VarIncludeCA.UseCompatibleTextRendering = True
        Me.VarIncludeCA.UseVisualStyleBackColor = True
        '
        'VarIncldueResources
        '
        Me.VarIncldueResources.AutoSize = True
        Me.VarIncldueResources.Checked = True
        Me.VarIncldueResources.CheckState = System.Windows.Forms.CheckState.Checked
        Me.VarIncldueResources.Location = New System.Drawing.Point(6, 166)
        Me.VarIncldueResources.Name = "VarIncldueResources"
        Me.VarIncldueResources.Size = New System.Drawing.Size(117, 18)
        Me.VarIncldueResources.TabIndex = 16
        Me.VarIncldueResources.Text = "Include Resources"
        Me.VarIncldueResources.UseCompatibleTextRendering = True
        Me.VarIncldueResources.UseVisualStyleBackColor = True
        '
        'VarIncludeStage
        '
        Me.VarIncludeStage.AutoSize = True
        Me.VarIncludeStage.Location = New System.Drawing.Point(6, 190)
        Me.VarIncludeStage.Name = "VarIncludeStage"
        Me.VarIncludeStage.Size = New System.Drawing.Size(92, 18)
        Me.VarIncludeStage.TabIndex = 17
        Me.VarIncludeStage.Text = "Include Stage"
        Me.VarIncludeStage.UseCompatibleTextRendering = True
        Me.VarIncludeStage.UseVisualStyleBackColor = True
        '
        'VarIncludeOBS
        '
        Me.VarIncludeOBS.AutoSize = True
        Me.VarIncludeOBS.Checked = True
        Me.VarIncludeOBS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.VarIncludeOBS.Location = New System.Drawing.Point(6, 142)
    End Sub

End Class
