Partial Class frmCrossTab
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart10()
        'optWAQparCumulative
        '
        Me.optWAQparCumulative.UseCompatibleTextRendering = True
        Me.optWAQparCumulative.UseVisualStyleBackColor = True
        '
        'Frame58
        '
        Me.Frame58.Controls.Add(Me.chkQAWparEVQoverEVW)
        Me.Frame58.Controls.Add(Me.chkQAWparAQoverEVW)
        Me.Frame58.Controls.Add(Me.chkQAWparAQoverAW)
        Me.Frame58.Controls.Add(Me.chkQAWparPI)
        Me.Frame58.Controls.Add(Me.chkQAWparIA)
        Me.Frame58.Controls.Add(Me.optQAWparBoth)
        Me.Frame58.Controls.Add(Me.optQAWparPeriod)
        Me.Frame58.Controls.Add(Me.optQAWparCumulative)
        Me.Frame58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame58.Location = New System.Drawing.Point(280, 27)
        Me.Frame58.Name = "Frame58"
        Me.Frame58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame58.Size = New System.Drawing.Size(128, 277)
        Me.Frame58.TabIndex = 4
        Me.Frame58.TabStop = False
        Me.Frame58.Text = "Quantity Per Work"
        Me.Frame58.UseCompatibleTextRendering = True
        '
        'chkQAWparEVQoverEVW
        '
        Me.chkQAWparEVQoverEVW.AutoSize = True
        Me.chkQAWparEVQoverEVW.Checked = True
        Me.chkQAWparEVQoverEVW.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkQAWparEVQoverEVW.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQAWparEVQoverEVW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQAWparEVQoverEVW.Location = New System.Drawing.Point(6, 19)
        Me.chkQAWparEVQoverEVW.Name = "chkQAWparEVQoverEVW"
        Me.chkQAWparEVQoverEVW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQAWparEVQoverEVW.Size = New System.Drawing.Size(76, 18)
        Me.chkQAWparEVQoverEVW.TabIndex = 0
        Me.chkQAWparEVQoverEVW.Text = "EVQ/EVW"
        Me.chkQAWparEVQoverEVW.UseCompatibleTextRendering = True
        Me.chkQAWparEVQoverEVW.UseVisualStyleBackColor = True
        '
        'chkQAWparAQoverEVW
        '
        Me.chkQAWparAQoverEVW.AutoSize = True
        Me.chkQAWparAQoverEVW.Checked = True
        Me.chkQAWparAQoverEVW.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkQAWparAQoverEVW.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQAWparAQoverEVW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQAWparAQoverEVW.Location = New System.Drawing.Point(6, 67)
        Me.chkQAWparAQoverEVW.Name = "chkQAWparAQoverEVW"
        Me.chkQAWparAQoverEVW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQAWparAQoverEVW.Size = New System.Drawing.Size(68, 18)
        Me.chkQAWparAQoverEVW.TabIndex = 2
        Me.chkQAWparAQoverEVW.Text = "AQ/EVW"
        Me.chkQAWparAQoverEVW.UseCompatibleTextRendering = True
        Me.chkQAWparAQoverEVW.UseVisualStyleBackColor = True
        '
        'chkQAWparAQoverAW
        '
        Me.chkQAWparAQoverAW.AutoSize = True
        Me.chkQAWparAQoverAW.Checked = True
        Me.chkQAWparAQoverAW.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkQAWparAQoverAW.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQAWparAQoverAW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQAWparAQoverAW.Location = New System.Drawing.Point(6, 43)
        Me.chkQAWparAQoverAW.Name = "chkQAWparAQoverAW"
        Me.chkQAWparAQoverAW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQAWparAQoverAW.Size = New System.Drawing.Size(61, 18)
        Me.chkQAWparAQoverAW.TabIndex = 1
        Me.chkQAWparAQoverAW.Text = "AQ/AW"
        Me.chkQAWparAQoverAW.UseCompatibleTextRendering = True
        Me.chkQAWparAQoverAW.UseVisualStyleBackColor = True
        '
        'chkQAWparPI
        '
        Me.chkQAWparPI.AutoSize = True
        Me.chkQAWparPI.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQAWparPI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQAWparPI.Location = New System.Drawing.Point(6, 163)
        Me.chkQAWparPI.Name = "chkQAWparPI"
        Me.chkQAWparPI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQAWparPI.Size = New System.Drawing.Size(119, 18)
        Me.chkQAWparPI.TabIndex = 4
        Me.chkQAWparPI.Text = "Performance Index"
        Me.chkQAWparPI.UseCompatibleTextRendering = True
        Me.chkQAWparPI.UseVisualStyleBackColor = True
        '
        'chkQAWparIA
        '
        Me.chkQAWparIA.AutoSize = True
        Me.chkQAWparIA.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQAWparIA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQAWparIA.Location = New System.Drawing.Point(6, 139)
        Me.chkQAWparIA.Name = "chkQAWparIA"
        Me.chkQAWparIA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQAWparIA.Size = New System.Drawing.Size(109, 18)
        Me.chkQAWparIA.TabIndex = 3
        Me.chkQAWparIA.Text = "Industry Average"
        Me.chkQAWparIA.UseCompatibleTextRendering = True
        Me.chkQAWparIA.UseVisualStyleBackColor = True
        '
        'optQAWparBoth
        '
        Me.optQAWparBoth.AutoSize = True
        Me.optQAWparBoth.Cursor = System.Windows.Forms.Cursors.Default
        Me.optQAWparBoth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optQAWparBoth.Location = New System.Drawing.Point(6, 255)
        Me.optQAWparBoth.Name = "optQAWparBoth"
        Me.optQAWparBoth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optQAWparBoth.Size = New System.Drawing.Size(45, 18)
        Me.optQAWparBoth.TabIndex = 7
        Me.optQAWparBoth.TabStop = True
        Me.optQAWparBoth.Text = "Both"
        Me.optQAWparBoth.UseCompatibleTextRendering = True
        Me.optQAWparBoth.UseVisualStyleBackColor = True
        '
        'optQAWparPeriod
        '
        Me.optQAWparPeriod.AutoSize = True
        Me.optQAWparPeriod.Checked = True
        Me.optQAWparPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.optQAWparPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optQAWparPeriod.Location = New System.Drawing.Point(6, 207)
        Me.optQAWparPeriod.Name = "optQAWparPeriod"
        Me.optQAWparPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optQAWparPeriod.Size = New System.Drawing.Size(55, 18)
        Me.optQAWparPeriod.TabIndex = 5
        Me.optQAWparPeriod.TabStop = True
        Me.optQAWparPeriod.Text = "Period"
        Me.optQAWparPeriod.UseCompatibleTextRendering = True
        Me.optQAWparPeriod.UseVisualStyleBackColor = True
        '
        'optQAWparCumulative
        '
        Me.optQAWparCumulative.AutoSize = True
        Me.optQAWparCumulative.Cursor = System.Windows.Forms.Cursors.Default
        Me.optQAWparCumulative.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optQAWparCumulative.Location = New System.Drawing.Point(6, 231)
        Me.optQAWparCumulative.Name = "optQAWparCumulative"
        Me.optQAWparCumulative.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optQAWparCumulative.Size = New System.Drawing.Size(79, 18)
        Me.optQAWparCumulative.TabIndex = 6
        Me.optQAWparCumulative.TabStop = True
        Me.optQAWparCumulative.Text = "Cumulative"
        Me.optQAWparCumulative.UseCompatibleTextRendering = True
        Me.optQAWparCumulative.UseVisualStyleBackColor = True
        '
        'chkEnableProductivityReport
        '
        Me.chkEnableProductivityReport.AutoSize = True
        Me.chkEnableProductivityReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEnableProductivityReport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnableProductivityReport.Location = New System.Drawing.Point(3, 3)
        Me.chkEnableProductivityReport.Name = "chkEnableProductivityReport"
        Me.chkEnableProductivityReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEnableProductivityReport.Size = New System.Drawing.Size(163, 18)
        Me.chkEnableProductivityReport.TabIndex = 0
        Me.chkEnableProductivityReport.Text = "Enable Productivity Reports"
        Me.chkEnableProductivityReport.UseCompatibleTextRendering = True
        Me.chkEnableProductivityReport.UseVisualStyleBackColor = True
        '
        'chkEnableProductivityGraph
        '
        Me.chkEnableProductivityGraph.AutoSize = True
        Me.chkEnableProductivityGraph.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEnableProductivityGraph.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnableProductivityGraph.Location = New System.Drawing.Point(172, 3)
        Me.chkEnableProductivityGraph.Name = "chkEnableProductivityGraph"
        Me.chkEnableProductivityGraph.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEnableProductivityGraph.Size = New System.Drawing.Size(160, 18)
        Me.chkEnableProductivityGraph.TabIndex = 1
        Me.chkEnableProductivityGraph.Text = "Enable Productivity Graphs"
        Me.chkEnableProductivityGraph.UseCompatibleTextRendering = True
        Me.chkEnableProductivityGraph.UseVisualStyleBackColor = True
        '
        'CustomDataReport
        '
        Me.CustomDataReport.AutoScroll = True
        Me.CustomDataReport.Controls.Add(Me.GroupBox8)
        Me.CustomDataReport.Controls.Add(Me.chkCDRStatusPeriod)
        Me.CustomDataReport.Controls.Add(Me.chkCDRCumulative)
        Me.CustomDataReport.Controls.Add(Me.chkCDRPeriod)
        Me.CustomDataReport.Controls.Add(Me.Frame44)
        Me.CustomDataReport.Controls.Add(Me.Frame48)
        Me.CustomDataReport.Controls.Add(Me.chkEnableCDR)
        Me.CustomDataReport.Location = New System.Drawing.Point(4, 58)
        Me.CustomDataReport.Name = "CustomDataReport"
        Me.CustomDataReport.Size = New System.Drawing.Size(754, 503)
        Me.CustomDataReport.TabIndex = 10
        Me.CustomDataReport.Text = "Custom Data Report"
        Me.CustomDataReport.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.GroupBox30)
        Me.GroupBox8.Controls.Add(Me.GroupBox26)
        Me.GroupBox8.Location = New System.Drawing.Point(3, 628)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(720, 314)
        Me.GroupBox8.TabIndex = 5
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Earned Schedue"
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.GroupBox33)
        Me.GroupBox30.Controls.Add(Me.GroupBox32)
        Me.GroupBox30.Controls.Add(Me.GroupBox31)
        Me.GroupBox30.Controls.Add(Me.Label67)
        Me.GroupBox30.Controls.Add(Me.Label68)
        Me.GroupBox30.Controls.Add(Me.Label69)
        Me.GroupBox30.Controls.Add(Me.Label70)
        Me.GroupBox30.Controls.Add(Me.Label71)
        Me.GroupBox30.Controls.Add(Me.Label72)
        Me.GroupBox30.Controls.Add(Me.Label73)
        Me.GroupBox30.Controls.Add(Me.Label74)
        Me.GroupBox30.Controls.Add(Me.Label75)
        Me.GroupBox30.Controls.Add(Me.Label76)
        Me.GroupBox30.Location = New System.Drawing.Point(347, 19)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(361, 289)
        Me.GroupBox30.TabIndex = 1
        Me.GroupBox30.TabStop = False
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.Label90)
        Me.GroupBox33.Controls.Add(Me.Label91)
        Me.GroupBox33.Controls.Add(Me.chkQTYcdrSPItE)
        Me.GroupBox33.Controls.Add(Me.chkQTYcdrTSPIedE)
        Me.GroupBox33.Controls.Add(Me.chkQTYcdrSPItL)
        Me.GroupBox33.Controls.Add(Me.chkQTYcdrTSPIedL)
        Me.GroupBox33.Controls.Add(Me.chkQTYcdrIEACtE)
        Me.GroupBox33.Controls.Add(Me.chkQTYcdrIEACtL)
        Me.GroupBox33.Controls.Add(Me.chkQTYcdrTSPIpdE)
        Me.GroupBox33.Controls.Add(Me.chkQTYcdrTSPIpdL)
        Me.GroupBox33.Controls.Add(Me.chkQTYcdrVACtE)
        Me.GroupBox33.Controls.Add(Me.chkQTYcdrVACtL)
        Me.GroupBox33.Controls.Add(Me.chkQTYcdrIEACtDateE)
        Me.GroupBox33.Controls.Add(Me.chkQTYcdrIEAC2tL)
        Me.GroupBox33.Controls.Add(Me.chkQTYcdrIEAC2tE)
        Me.GroupBox33.Controls.Add(Me.chkQTYcdrIEACtDateL)
        Me.GroupBox33.Controls.Add(Me.chkQTYcdrIEAC4tE)
        Me.GroupBox33.Controls.Add(Me.chkQTYcdrIEAC4tL)
        Me.GroupBox33.Controls.Add(Me.chkQTYcdrIEAC3tE)
        Me.GroupBox33.Controls.Add(Me.chkQTYcdrIEAC3tL)
        Me.GroupBox33.Controls.Add(Me.chkQTYcdrIEAC1tE)
        Me.GroupBox33.Controls.Add(Me.chkQTYcdrIEAC1tL)
        Me.GroupBox33.Location = New System.Drawing.Point(275, 19)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(73, 264)
        Me.GroupBox33.TabIndex = 18
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "Quantity"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label90.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label90.Location = New System.Drawing.Point(6, 15)
        Me.Label90.Name = "Label90"
        Me.Label90.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label90.Size = New System.Drawing.Size(30, 17)
        Me.Label90.TabIndex = 2
        Me.Label90.Text = "Early"
        Me.Label90.UseCompatibleTextRendering = True
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label91.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label91.Location = New System.Drawing.Point(42, 15)
        Me.Label91.Name = "Label91"
        Me.Label91.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label91.Size = New System.Drawing.Size(26, 17)
        Me.Label91.TabIndex = 3
        Me.Label91.Text = "Late"
        Me.Label91.UseCompatibleTextRendering = True
        '
        'chkQTYcdrSPItE
        '
        Me.chkQTYcdrSPItE.AutoSize = True
        Me.chkQTYcdrSPItE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSPItE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSPItE.Location = New System.Drawing.Point(14, 36)
        Me.chkQTYcdrSPItE.Name = "chkQTYcdrSPItE"
        Me.chkQTYcdrSPItE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSPItE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSPItE.TabIndex = 35
        Me.chkQTYcdrSPItE.UseCompatibleTextRendering = True
        Me.chkQTYcdrSPItE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrTSPIedE
        '
        Me.chkQTYcdrTSPIedE.AutoSize = True
        Me.chkQTYcdrTSPIedE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrTSPIedE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrTSPIedE.Location = New System.Drawing.Point(14, 76)
        Me.chkQTYcdrTSPIedE.Name = "chkQTYcdrTSPIedE"
        Me.chkQTYcdrTSPIedE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrTSPIedE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrTSPIedE.TabIndex = 35
        Me.chkQTYcdrTSPIedE.UseCompatibleTextRendering = True
        Me.chkQTYcdrTSPIedE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrSPItL
        '
        Me.chkQTYcdrSPItL.AutoSize = True
        Me.chkQTYcdrSPItL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSPItL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSPItL.Location = New System.Drawing.Point(48, 35)
        Me.chkQTYcdrSPItL.Name = "chkQTYcdrSPItL"
        Me.chkQTYcdrSPItL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSPItL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSPItL.TabIndex = 35
        Me.chkQTYcdrSPItL.UseCompatibleTextRendering = True
        Me.chkQTYcdrSPItL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrTSPIedL
        '
        Me.chkQTYcdrTSPIedL.AutoSize = True
        Me.chkQTYcdrTSPIedL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrTSPIedL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrTSPIedL.Location = New System.Drawing.Point(48, 76)
        Me.chkQTYcdrTSPIedL.Name = "chkQTYcdrTSPIedL"
        Me.chkQTYcdrTSPIedL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrTSPIedL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrTSPIedL.TabIndex = 35
        Me.chkQTYcdrTSPIedL.UseCompatibleTextRendering = True
        Me.chkQTYcdrTSPIedL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrIEACtE
        '
        Me.chkQTYcdrIEACtE.AutoSize = True
        Me.chkQTYcdrIEACtE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrIEACtE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrIEACtE.Location = New System.Drawing.Point(14, 116)
        Me.chkQTYcdrIEACtE.Name = "chkQTYcdrIEACtE"
        Me.chkQTYcdrIEACtE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrIEACtE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrIEACtE.TabIndex = 35
        Me.chkQTYcdrIEACtE.UseCompatibleTextRendering = True
        Me.chkQTYcdrIEACtE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrIEACtL
        '
        Me.chkQTYcdrIEACtL.AutoSize = True
        Me.chkQTYcdrIEACtL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrIEACtL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrIEACtL.Location = New System.Drawing.Point(48, 116)
        Me.chkQTYcdrIEACtL.Name = "chkQTYcdrIEACtL"
        Me.chkQTYcdrIEACtL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrIEACtL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrIEACtL.TabIndex = 35
        Me.chkQTYcdrIEACtL.UseCompatibleTextRendering = True
        Me.chkQTYcdrIEACtL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrTSPIpdE
        '
        Me.chkQTYcdrTSPIpdE.AutoSize = True
        Me.chkQTYcdrTSPIpdE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrTSPIpdE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrTSPIpdE.Location = New System.Drawing.Point(14, 56)
        Me.chkQTYcdrTSPIpdE.Name = "chkQTYcdrTSPIpdE"
        Me.chkQTYcdrTSPIpdE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrTSPIpdE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrTSPIpdE.TabIndex = 35
        Me.chkQTYcdrTSPIpdE.UseCompatibleTextRendering = True
        Me.chkQTYcdrTSPIpdE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrTSPIpdL
        '
        Me.chkQTYcdrTSPIpdL.AutoSize = True
        Me.chkQTYcdrTSPIpdL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrTSPIpdL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrTSPIpdL.Location = New System.Drawing.Point(48, 56)
        Me.chkQTYcdrTSPIpdL.Name = "chkQTYcdrTSPIpdL"
        Me.chkQTYcdrTSPIpdL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrTSPIpdL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrTSPIpdL.TabIndex = 35
        Me.chkQTYcdrTSPIpdL.UseCompatibleTextRendering = True
        Me.chkQTYcdrTSPIpdL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrVACtE
        '
        Me.chkQTYcdrVACtE.AutoSize = True
        Me.chkQTYcdrVACtE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrVACtE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrVACtE.Location = New System.Drawing.Point(14, 96)
        Me.chkQTYcdrVACtE.Name = "chkQTYcdrVACtE"
        Me.chkQTYcdrVACtE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrVACtE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrVACtE.TabIndex = 35
        Me.chkQTYcdrVACtE.UseCompatibleTextRendering = True
        Me.chkQTYcdrVACtE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrVACtL
        '
        Me.chkQTYcdrVACtL.AutoSize = True
        Me.chkQTYcdrVACtL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrVACtL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrVACtL.Location = New System.Drawing.Point(48, 96)
        Me.chkQTYcdrVACtL.Name = "chkQTYcdrVACtL"
        Me.chkQTYcdrVACtL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrVACtL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrVACtL.TabIndex = 35
        Me.chkQTYcdrVACtL.UseCompatibleTextRendering = True
        Me.chkQTYcdrVACtL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrIEACtDateE
        '
        Me.chkQTYcdrIEACtDateE.AutoSize = True
        Me.chkQTYcdrIEACtDateE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrIEACtDateE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrIEACtDateE.Location = New System.Drawing.Point(14, 136)
        Me.chkQTYcdrIEACtDateE.Name = "chkQTYcdrIEACtDateE"
        Me.chkQTYcdrIEACtDateE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrIEACtDateE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrIEACtDateE.TabIndex = 35
        Me.chkQTYcdrIEACtDateE.UseCompatibleTextRendering = True
        Me.chkQTYcdrIEACtDateE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrIEAC2tL
        '
        Me.chkQTYcdrIEAC2tL.AutoSize = True
        Me.chkQTYcdrIEAC2tL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrIEAC2tL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrIEAC2tL.Location = New System.Drawing.Point(48, 176)
        Me.chkQTYcdrIEAC2tL.Name = "chkQTYcdrIEAC2tL"
        Me.chkQTYcdrIEAC2tL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrIEAC2tL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrIEAC2tL.TabIndex = 35
        Me.chkQTYcdrIEAC2tL.UseCompatibleTextRendering = True
        Me.chkQTYcdrIEAC2tL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrIEAC2tE
        '
        Me.chkQTYcdrIEAC2tE.AutoSize = True
        Me.chkQTYcdrIEAC2tE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrIEAC2tE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrIEAC2tE.Location = New System.Drawing.Point(14, 176)
        Me.chkQTYcdrIEAC2tE.Name = "chkQTYcdrIEAC2tE"
        Me.chkQTYcdrIEAC2tE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrIEAC2tE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrIEAC2tE.TabIndex = 35
        Me.chkQTYcdrIEAC2tE.UseCompatibleTextRendering = True
        Me.chkQTYcdrIEAC2tE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrIEACtDateL
        '
        Me.chkQTYcdrIEACtDateL.AutoSize = True
        Me.chkQTYcdrIEACtDateL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrIEACtDateL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrIEACtDateL.Location = New System.Drawing.Point(48, 136)
        Me.chkQTYcdrIEACtDateL.Name = "chkQTYcdrIEACtDateL"
        Me.chkQTYcdrIEACtDateL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrIEACtDateL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrIEACtDateL.TabIndex = 35
        Me.chkQTYcdrIEACtDateL.UseCompatibleTextRendering = True
        Me.chkQTYcdrIEACtDateL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrIEAC4tE
        '
        Me.chkQTYcdrIEAC4tE.AutoSize = True
        Me.chkQTYcdrIEAC4tE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrIEAC4tE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrIEAC4tE.Location = New System.Drawing.Point(14, 216)
        Me.chkQTYcdrIEAC4tE.Name = "chkQTYcdrIEAC4tE"
        Me.chkQTYcdrIEAC4tE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrIEAC4tE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrIEAC4tE.TabIndex = 35
        Me.chkQTYcdrIEAC4tE.UseCompatibleTextRendering = True
        Me.chkQTYcdrIEAC4tE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrIEAC4tL
        '
        Me.chkQTYcdrIEAC4tL.AutoSize = True
        Me.chkQTYcdrIEAC4tL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrIEAC4tL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrIEAC4tL.Location = New System.Drawing.Point(48, 216)
        Me.chkQTYcdrIEAC4tL.Name = "chkQTYcdrIEAC4tL"
        Me.chkQTYcdrIEAC4tL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrIEAC4tL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrIEAC4tL.TabIndex = 35
        Me.chkQTYcdrIEAC4tL.UseCompatibleTextRendering = True
        Me.chkQTYcdrIEAC4tL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrIEAC3tE
        '
        Me.chkQTYcdrIEAC3tE.AutoSize = True
        Me.chkQTYcdrIEAC3tE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrIEAC3tE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrIEAC3tE.Location = New System.Drawing.Point(14, 196)
        Me.chkQTYcdrIEAC3tE.Name = "chkQTYcdrIEAC3tE"
        Me.chkQTYcdrIEAC3tE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrIEAC3tE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrIEAC3tE.TabIndex = 35
        Me.chkQTYcdrIEAC3tE.UseCompatibleTextRendering = True
        Me.chkQTYcdrIEAC3tE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrIEAC3tL
        '
        Me.chkQTYcdrIEAC3tL.AutoSize = True
        Me.chkQTYcdrIEAC3tL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrIEAC3tL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrIEAC3tL.Location = New System.Drawing.Point(48, 196)
        Me.chkQTYcdrIEAC3tL.Name = "chkQTYcdrIEAC3tL"
        Me.chkQTYcdrIEAC3tL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrIEAC3tL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrIEAC3tL.TabIndex = 35
        Me.chkQTYcdrIEAC3tL.UseCompatibleTextRendering = True
        Me.chkQTYcdrIEAC3tL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrIEAC1tE
        '
        Me.chkQTYcdrIEAC1tE.AutoSize = True
        Me.chkQTYcdrIEAC1tE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrIEAC1tE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrIEAC1tE.Location = New System.Drawing.Point(14, 156)
        Me.chkQTYcdrIEAC1tE.Name = "chkQTYcdrIEAC1tE"
        Me.chkQTYcdrIEAC1tE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrIEAC1tE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrIEAC1tE.TabIndex = 35
        Me.chkQTYcdrIEAC1tE.UseCompatibleTextRendering = True
        Me.chkQTYcdrIEAC1tE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrIEAC1tL
        '
        Me.chkQTYcdrIEAC1tL.AutoSize = True
        Me.chkQTYcdrIEAC1tL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrIEAC1tL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrIEAC1tL.Location = New System.Drawing.Point(48, 156)
        Me.chkQTYcdrIEAC1tL.Name = "chkQTYcdrIEAC1tL"
        Me.chkQTYcdrIEAC1tL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrIEAC1tL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrIEAC1tL.TabIndex = 35
        Me.chkQTYcdrIEAC1tL.UseCompatibleTextRendering = True
        Me.chkQTYcdrIEAC1tL.UseVisualStyleBackColor = True
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.Label88)
        Me.GroupBox32.Controls.Add(Me.Label89)
        Me.GroupBox32.Controls.Add(Me.chkWRKcdrSPItL)
        Me.GroupBox32.Controls.Add(Me.chkWRKcdrVACtE)
        Me.GroupBox32.Controls.Add(Me.chkWRKcdrTSPIpdE)
        Me.GroupBox32.Controls.Add(Me.chkWRKcdrIEACtE)
        Me.GroupBox32.Controls.Add(Me.chkWRKcdrTSPIedE)
        Me.GroupBox32.Controls.Add(Me.chkWRKcdrTSPIedL)
        Me.GroupBox32.Controls.Add(Me.chkWRKcdrSPItE)
        Me.GroupBox32.Controls.Add(Me.chkWRKcdrIEACtL)
        Me.GroupBox32.Controls.Add(Me.chkWRKcdrTSPIpdL)
        Me.GroupBox32.Controls.Add(Me.chkWRKcdrVACtL)
        Me.GroupBox32.Controls.Add(Me.chkWRKcdrIEACtDateE)
        Me.GroupBox32.Controls.Add(Me.chkWRKcdrIEAC1tE)
        Me.GroupBox32.Controls.Add(Me.chkWRKcdrIEAC3tE)
        Me.GroupBox32.Controls.Add(Me.chkWRKcdrIEAC4tE)
        Me.GroupBox32.Controls.Add(Me.chkWRKcdrIEAC2tL)
        Me.GroupBox32.Controls.Add(Me.chkWRKcdrIEAC2tE)
        Me.GroupBox32.Controls.Add(Me.chkWRKcdrIEACtDateL)
        Me.GroupBox32.Controls.Add(Me.chkWRKcdrIEAC4tL)
        Me.GroupBox32.Controls.Add(Me.chkWRKcdrIEAC3tL)
        Me.GroupBox32.Controls.Add(Me.chkWRKcdrIEAC1tL)
        Me.GroupBox32.Location = New System.Drawing.Point(189, 19)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(79, 264)
        Me.GroupBox32.TabIndex = 17
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "Work"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label88.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label88.Location = New System.Drawing.Point(6, 16)
        Me.Label88.Name = "Label88"
        Me.Label88.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label88.Size = New System.Drawing.Size(30, 17)
        Me.Label88.TabIndex = 36
        Me.Label88.Text = "Early"
        Me.Label88.UseCompatibleTextRendering = True
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label89.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label89.Location = New System.Drawing.Point(42, 16)
        Me.Label89.Name = "Label89"
        Me.Label89.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label89.Size = New System.Drawing.Size(26, 17)
        Me.Label89.TabIndex = 37
        Me.Label89.Text = "Late"
        Me.Label89.UseCompatibleTextRendering = True
        '
        'chkWRKcdrSPItL
        '
        Me.chkWRKcdrSPItL.AutoSize = True
        Me.chkWRKcdrSPItL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSPItL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSPItL.Location = New System.Drawing.Point(48, 36)
        Me.chkWRKcdrSPItL.Name = "chkWRKcdrSPItL"
        Me.chkWRKcdrSPItL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSPItL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSPItL.TabIndex = 35
        Me.chkWRKcdrSPItL.UseCompatibleTextRendering = True
        Me.chkWRKcdrSPItL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrVACtE
        '
        Me.chkWRKcdrVACtE.AutoSize = True
        Me.chkWRKcdrVACtE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrVACtE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrVACtE.Location = New System.Drawing.Point(14, 96)
        Me.chkWRKcdrVACtE.Name = "chkWRKcdrVACtE"
        Me.chkWRKcdrVACtE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrVACtE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrVACtE.TabIndex = 35
        Me.chkWRKcdrVACtE.UseCompatibleTextRendering = True
        Me.chkWRKcdrVACtE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrTSPIpdE
        '
        Me.chkWRKcdrTSPIpdE.AutoSize = True
        Me.chkWRKcdrTSPIpdE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrTSPIpdE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrTSPIpdE.Location = New System.Drawing.Point(14, 56)
        Me.chkWRKcdrTSPIpdE.Name = "chkWRKcdrTSPIpdE"
        Me.chkWRKcdrTSPIpdE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrTSPIpdE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrTSPIpdE.TabIndex = 35
        Me.chkWRKcdrTSPIpdE.UseCompatibleTextRendering = True
        Me.chkWRKcdrTSPIpdE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrIEACtE
        '
        Me.chkWRKcdrIEACtE.AutoSize = True
        Me.chkWRKcdrIEACtE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrIEACtE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrIEACtE.Location = New System.Drawing.Point(14, 116)
        Me.chkWRKcdrIEACtE.Name = "chkWRKcdrIEACtE"
        Me.chkWRKcdrIEACtE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrIEACtE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrIEACtE.TabIndex = 35
        Me.chkWRKcdrIEACtE.UseCompatibleTextRendering = True
        Me.chkWRKcdrIEACtE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrTSPIedE
        '
        Me.chkWRKcdrTSPIedE.AutoSize = True
        Me.chkWRKcdrTSPIedE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrTSPIedE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrTSPIedE.Location = New System.Drawing.Point(14, 76)
        Me.chkWRKcdrTSPIedE.Name = "chkWRKcdrTSPIedE"
        Me.chkWRKcdrTSPIedE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrTSPIedE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrTSPIedE.TabIndex = 35
        Me.chkWRKcdrTSPIedE.UseCompatibleTextRendering = True
        Me.chkWRKcdrTSPIedE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrTSPIedL
        '
        Me.chkWRKcdrTSPIedL.AutoSize = True
        Me.chkWRKcdrTSPIedL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrTSPIedL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrTSPIedL.Location = New System.Drawing.Point(48, 76)
        Me.chkWRKcdrTSPIedL.Name = "chkWRKcdrTSPIedL"
        Me.chkWRKcdrTSPIedL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrTSPIedL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrTSPIedL.TabIndex = 35
        Me.chkWRKcdrTSPIedL.UseCompatibleTextRendering = True
        Me.chkWRKcdrTSPIedL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSPItE
        '
        Me.chkWRKcdrSPItE.AutoSize = True
        Me.chkWRKcdrSPItE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSPItE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSPItE.Location = New System.Drawing.Point(14, 36)
        Me.chkWRKcdrSPItE.Name = "chkWRKcdrSPItE"
        Me.chkWRKcdrSPItE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSPItE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSPItE.TabIndex = 35
        Me.chkWRKcdrSPItE.UseCompatibleTextRendering = True
        Me.chkWRKcdrSPItE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrIEACtL
        '
        Me.chkWRKcdrIEACtL.AutoSize = True
        Me.chkWRKcdrIEACtL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrIEACtL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrIEACtL.Location = New System.Drawing.Point(48, 116)
        Me.chkWRKcdrIEACtL.Name = "chkWRKcdrIEACtL"
        Me.chkWRKcdrIEACtL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrIEACtL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrIEACtL.TabIndex = 35
        Me.chkWRKcdrIEACtL.UseCompatibleTextRendering = True
        Me.chkWRKcdrIEACtL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrTSPIpdL
        '
        Me.chkWRKcdrTSPIpdL.AutoSize = True
        Me.chkWRKcdrTSPIpdL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrTSPIpdL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrTSPIpdL.Location = New System.Drawing.Point(48, 56)
        Me.chkWRKcdrTSPIpdL.Name = "chkWRKcdrTSPIpdL"
        Me.chkWRKcdrTSPIpdL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrTSPIpdL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrTSPIpdL.TabIndex = 35
        Me.chkWRKcdrTSPIpdL.UseCompatibleTextRendering = True
        Me.chkWRKcdrTSPIpdL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrVACtL
        '
        Me.chkWRKcdrVACtL.AutoSize = True
        Me.chkWRKcdrVACtL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrVACtL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrVACtL.Location = New System.Drawing.Point(48, 96)
        Me.chkWRKcdrVACtL.Name = "chkWRKcdrVACtL"
        Me.chkWRKcdrVACtL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrVACtL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrVACtL.TabIndex = 35
        Me.chkWRKcdrVACtL.UseCompatibleTextRendering = True
        Me.chkWRKcdrVACtL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrIEACtDateE
        '
        Me.chkWRKcdrIEACtDateE.AutoSize = True
        Me.chkWRKcdrIEACtDateE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrIEACtDateE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrIEACtDateE.Location = New System.Drawing.Point(14, 136)
        Me.chkWRKcdrIEACtDateE.Name = "chkWRKcdrIEACtDateE"
        Me.chkWRKcdrIEACtDateE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrIEACtDateE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrIEACtDateE.TabIndex = 35
        Me.chkWRKcdrIEACtDateE.UseCompatibleTextRendering = True
        Me.chkWRKcdrIEACtDateE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrIEAC1tE
        '
        Me.chkWRKcdrIEAC1tE.AutoSize = True
        Me.chkWRKcdrIEAC1tE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrIEAC1tE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrIEAC1tE.Location = New System.Drawing.Point(14, 156)
        Me.chkWRKcdrIEAC1tE.Name = "chkWRKcdrIEAC1tE"
        Me.chkWRKcdrIEAC1tE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrIEAC1tE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrIEAC1tE.TabIndex = 35
        Me.chkWRKcdrIEAC1tE.UseCompatibleTextRendering = True
        Me.chkWRKcdrIEAC1tE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrIEAC3tE
        '
        Me.chkWRKcdrIEAC3tE.AutoSize = True
        Me.chkWRKcdrIEAC3tE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrIEAC3tE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrIEAC3tE.Location = New System.Drawing.Point(14, 196)
        Me.chkWRKcdrIEAC3tE.Name = "chkWRKcdrIEAC3tE"
        Me.chkWRKcdrIEAC3tE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrIEAC3tE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrIEAC3tE.TabIndex = 35
        Me.chkWRKcdrIEAC3tE.UseCompatibleTextRendering = True
        Me.chkWRKcdrIEAC3tE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrIEAC4tE
        '
        Me.chkWRKcdrIEAC4tE.AutoSize = True
        Me.chkWRKcdrIEAC4tE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrIEAC4tE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrIEAC4tE.Location = New System.Drawing.Point(14, 216)
        Me.chkWRKcdrIEAC4tE.Name = "chkWRKcdrIEAC4tE"
        Me.chkWRKcdrIEAC4tE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrIEAC4tE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrIEAC4tE.TabIndex = 35
        Me.chkWRKcdrIEAC4tE.UseCompatibleTextRendering = True
        Me.chkWRKcdrIEAC4tE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrIEAC2tL
        '
        Me.chkWRKcdrIEAC2tL.AutoSize = True
        Me.chkWRKcdrIEAC2tL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrIEAC2tL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrIEAC2tL.Location = New System.Drawing.Point(48, 176)
        Me.chkWRKcdrIEAC2tL.Name = "chkWRKcdrIEAC2tL"
        Me.chkWRKcdrIEAC2tL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrIEAC2tL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrIEAC2tL.TabIndex = 35
        Me.chkWRKcdrIEAC2tL.UseCompatibleTextRendering = True
        Me.chkWRKcdrIEAC2tL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrIEAC2tE
        '
        Me.chkWRKcdrIEAC2tE.AutoSize = True
        Me.chkWRKcdrIEAC2tE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrIEAC2tE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrIEAC2tE.Location = New System.Drawing.Point(14, 176)
        Me.chkWRKcdrIEAC2tE.Name = "chkWRKcdrIEAC2tE"
        Me.chkWRKcdrIEAC2tE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrIEAC2tE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrIEAC2tE.TabIndex = 35
        Me.chkWRKcdrIEAC2tE.UseCompatibleTextRendering = True
        Me.chkWRKcdrIEAC2tE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrIEACtDateL
        '
        Me.chkWRKcdrIEACtDateL.AutoSize = True
        Me.chkWRKcdrIEACtDateL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrIEACtDateL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrIEACtDateL.Location = New System.Drawing.Point(48, 136)
        Me.chkWRKcdrIEACtDateL.Name = "chkWRKcdrIEACtDateL"
        Me.chkWRKcdrIEACtDateL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrIEACtDateL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrIEACtDateL.TabIndex = 35
        Me.chkWRKcdrIEACtDateL.UseCompatibleTextRendering = True
        Me.chkWRKcdrIEACtDateL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrIEAC4tL
        '
        Me.chkWRKcdrIEAC4tL.AutoSize = True
        Me.chkWRKcdrIEAC4tL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrIEAC4tL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrIEAC4tL.Location = New System.Drawing.Point(48, 216)
        Me.chkWRKcdrIEAC4tL.Name = "chkWRKcdrIEAC4tL"
        Me.chkWRKcdrIEAC4tL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrIEAC4tL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrIEAC4tL.TabIndex = 35
        Me.chkWRKcdrIEAC4tL.UseCompatibleTextRendering = True
        Me.chkWRKcdrIEAC4tL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrIEAC3tL
        '
        Me.chkWRKcdrIEAC3tL.AutoSize = True
        Me.chkWRKcdrIEAC3tL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrIEAC3tL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrIEAC3tL.Location = New System.Drawing.Point(48, 196)
        Me.chkWRKcdrIEAC3tL.Name = "chkWRKcdrIEAC3tL"
        Me.chkWRKcdrIEAC3tL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrIEAC3tL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrIEAC3tL.TabIndex = 35
        Me.chkWRKcdrIEAC3tL.UseCompatibleTextRendering = True
        Me.chkWRKcdrIEAC3tL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrIEAC1tL
        '
        Me.chkWRKcdrIEAC1tL.AutoSize = True
        Me.chkWRKcdrIEAC1tL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrIEAC1tL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrIEAC1tL.Location = New System.Drawing.Point(48, 156)
        Me.chkWRKcdrIEAC1tL.Name = "chkWRKcdrIEAC1tL"
        Me.chkWRKcdrIEAC1tL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrIEAC1tL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrIEAC1tL.TabIndex = 35
        Me.chkWRKcdrIEAC1tL.UseCompatibleTextRendering = True
        Me.chkWRKcdrIEAC1tL.UseVisualStyleBackColor = True
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.Label86)
        Me.GroupBox31.Controls.Add(Me.Label87)
        Me.GroupBox31.Controls.Add(Me.chkCSTcdrSPItE)
        Me.GroupBox31.Controls.Add(Me.chkCSTcdrTSPIedE)
        Me.GroupBox31.Controls.Add(Me.chkCSTcdrIEACtE)
        Me.GroupBox31.Controls.Add(Me.chkCSTcdrTSPIpdE)
        Me.GroupBox31.Controls.Add(Me.chkCSTcdrVACtE)
        Me.GroupBox31.Controls.Add(Me.chkCSTcdrSPItL)
        Me.GroupBox31.Controls.Add(Me.chkCSTcdrTSPIedL)
        Me.GroupBox31.Controls.Add(Me.chkCSTcdrIEACtL)
        Me.GroupBox31.Controls.Add(Me.chkCSTcdrTSPIpdL)
        Me.GroupBox31.Controls.Add(Me.chkCSTcdrVACtL)
        Me.GroupBox31.Controls.Add(Me.chkCSTcdrIEACtDateL)
        Me.GroupBox31.Controls.Add(Me.chkCSTcdrIEAC2tE)
        Me.GroupBox31.Controls.Add(Me.chkCSTcdrIEACtDateE)
        Me.GroupBox31.Controls.Add(Me.chkCSTcdrIEAC4tE)
        Me.GroupBox31.Controls.Add(Me.chkCSTcdrIEAC3tE)
        Me.GroupBox31.Controls.Add(Me.chkCSTcdrIEAC1tE)
        Me.GroupBox31.Controls.Add(Me.chkCSTcdrIEAC2tL)
        Me.GroupBox31.Controls.Add(Me.chkCSTcdrIEAC4tL)
        Me.GroupBox31.Controls.Add(Me.chkCSTcdrIEAC3tL)
        Me.GroupBox31.Controls.Add(Me.chkCSTcdrIEAC1tL)
        Me.GroupBox31.Location = New System.Drawing.Point(105, 19)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(78, 264)
        Me.GroupBox31.TabIndex = 0
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "Cost"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label86.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label86.Location = New System.Drawing.Point(6, 16)
        Me.Label86.Name = "Label86"
        Me.Label86.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label86.Size = New System.Drawing.Size(30, 17)
        Me.Label86.TabIndex = 2
        Me.Label86.Text = "Early"
        Me.Label86.UseCompatibleTextRendering = True
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label87.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label87.Location = New System.Drawing.Point(42, 16)
        Me.Label87.Name = "Label87"
        Me.Label87.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label87.Size = New System.Drawing.Size(26, 17)
        Me.Label87.TabIndex = 3
        Me.Label87.Text = "Late"
        Me.Label87.UseCompatibleTextRendering = True
        '
        'chkCSTcdrSPItE
        '
        Me.chkCSTcdrSPItE.AutoSize = True
        Me.chkCSTcdrSPItE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSPItE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSPItE.Location = New System.Drawing.Point(14, 36)
        Me.chkCSTcdrSPItE.Name = "chkCSTcdrSPItE"
        Me.chkCSTcdrSPItE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSPItE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSPItE.TabIndex = 35
        Me.chkCSTcdrSPItE.UseCompatibleTextRendering = True
        Me.chkCSTcdrSPItE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrTSPIedE
        '
        Me.chkCSTcdrTSPIedE.AutoSize = True
        Me.chkCSTcdrTSPIedE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrTSPIedE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrTSPIedE.Location = New System.Drawing.Point(14, 76)
        Me.chkCSTcdrTSPIedE.Name = "chkCSTcdrTSPIedE"
        Me.chkCSTcdrTSPIedE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrTSPIedE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrTSPIedE.TabIndex = 35
        Me.chkCSTcdrTSPIedE.UseCompatibleTextRendering = True
        Me.chkCSTcdrTSPIedE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrIEACtE
        '
        Me.chkCSTcdrIEACtE.AutoSize = True
        Me.chkCSTcdrIEACtE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrIEACtE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrIEACtE.Location = New System.Drawing.Point(14, 116)
        Me.chkCSTcdrIEACtE.Name = "chkCSTcdrIEACtE"
        Me.chkCSTcdrIEACtE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrIEACtE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrIEACtE.TabIndex = 35
        Me.chkCSTcdrIEACtE.UseCompatibleTextRendering = True
        Me.chkCSTcdrIEACtE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrTSPIpdE
        '
        Me.chkCSTcdrTSPIpdE.AutoSize = True
        Me.chkCSTcdrTSPIpdE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrTSPIpdE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrTSPIpdE.Location = New System.Drawing.Point(14, 56)
        Me.chkCSTcdrTSPIpdE.Name = "chkCSTcdrTSPIpdE"
        Me.chkCSTcdrTSPIpdE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrTSPIpdE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrTSPIpdE.TabIndex = 35
        Me.chkCSTcdrTSPIpdE.UseCompatibleTextRendering = True
        Me.chkCSTcdrTSPIpdE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrVACtE
        '
        Me.chkCSTcdrVACtE.AutoSize = True
        Me.chkCSTcdrVACtE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrVACtE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrVACtE.Location = New System.Drawing.Point(14, 96)
        Me.chkCSTcdrVACtE.Name = "chkCSTcdrVACtE"
        Me.chkCSTcdrVACtE.RightToLeft = System.Windows.Forms.RightToLeft.No
    End Sub

End Class
