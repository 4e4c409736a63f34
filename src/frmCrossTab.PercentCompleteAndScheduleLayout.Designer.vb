Partial Class frmCrossTab
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart19()

        'Label289
        '
        Me.Label289.AutoSize = True
        Me.Label289.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label289.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label289.Location = New System.Drawing.Point(42, 15)
        Me.Label289.Name = "Label289"
        Me.Label289.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label289.Size = New System.Drawing.Size(26, 17)
        Me.Label289.TabIndex = 1
        Me.Label289.Text = "Late"
        Me.Label289.UseCompatibleTextRendering = True
        '
        'chkWrkPgCpEV2E
        '
        Me.chkWrkPgCpEV2E.AutoSize = True
        Me.chkWrkPgCpEV2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkPgCpEV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgCpEV2E.Location = New System.Drawing.Point(15, 56)
        Me.chkWrkPgCpEV2E.Name = "chkWrkPgCpEV2E"
        Me.chkWrkPgCpEV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgCpEV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgCpEV2E.TabIndex = 2
        Me.chkWrkPgCpEV2E.UseCompatibleTextRendering = True
        Me.chkWrkPgCpEV2E.UseVisualStyleBackColor = True
        '
        'chkWrkPgCpEVE
        '
        Me.chkWrkPgCpEVE.AutoSize = True
        Me.chkWrkPgCpEVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkPgCpEVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgCpEVE.Location = New System.Drawing.Point(15, 36)
        Me.chkWrkPgCpEVE.Name = "chkWrkPgCpEVE"
        Me.chkWrkPgCpEVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgCpEVE.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgCpEVE.TabIndex = 2
        Me.chkWrkPgCpEVE.UseCompatibleTextRendering = True
        Me.chkWrkPgCpEVE.UseVisualStyleBackColor = True
        '
        'chkWrkPgCpEV2L
        '
        Me.chkWrkPgCpEV2L.AutoSize = True
        Me.chkWrkPgCpEV2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkPgCpEV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgCpEV2L.Location = New System.Drawing.Point(48, 56)
        Me.chkWrkPgCpEV2L.Name = "chkWrkPgCpEV2L"
        Me.chkWrkPgCpEV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgCpEV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgCpEV2L.TabIndex = 3
        Me.chkWrkPgCpEV2L.UseCompatibleTextRendering = True
        Me.chkWrkPgCpEV2L.UseVisualStyleBackColor = True
        '
        'chkWrkPgCpEVL
        '
        Me.chkWrkPgCpEVL.AutoSize = True
        Me.chkWrkPgCpEVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkPgCpEVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgCpEVL.Location = New System.Drawing.Point(48, 36)
        Me.chkWrkPgCpEVL.Name = "chkWrkPgCpEVL"
        Me.chkWrkPgCpEVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgCpEVL.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgCpEVL.TabIndex = 3
        Me.chkWrkPgCpEVL.UseCompatibleTextRendering = True
        Me.chkWrkPgCpEVL.UseVisualStyleBackColor = True
        '
        'chkWrkPgCpPV2
        '
        Me.chkWrkPgCpPV2.AutoSize = True
        Me.chkWrkPgCpPV2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkPgCpPV2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgCpPV2.Location = New System.Drawing.Point(32, 96)
        Me.chkWrkPgCpPV2.Name = "chkWrkPgCpPV2"
        Me.chkWrkPgCpPV2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgCpPV2.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgCpPV2.TabIndex = 4
        Me.chkWrkPgCpPV2.UseCompatibleTextRendering = True
        Me.chkWrkPgCpPV2.UseVisualStyleBackColor = True
        '
        'chkWrkPgCpPV
        '
        Me.chkWrkPgCpPV.AutoSize = True
        Me.chkWrkPgCpPV.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkPgCpPV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgCpPV.Location = New System.Drawing.Point(32, 75)
        Me.chkWrkPgCpPV.Name = "chkWrkPgCpPV"
        Me.chkWrkPgCpPV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgCpPV.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgCpPV.TabIndex = 4
        Me.chkWrkPgCpPV.UseCompatibleTextRendering = True
        Me.chkWrkPgCpPV.UseVisualStyleBackColor = True
        '
        'chkWrkPgCpACbacE
        '
        Me.chkWrkPgCpACbacE.AutoSize = True
        Me.chkWrkPgCpACbacE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkPgCpACbacE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgCpACbacE.Location = New System.Drawing.Point(16, 116)
        Me.chkWrkPgCpACbacE.Name = "chkWrkPgCpACbacE"
        Me.chkWrkPgCpACbacE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgCpACbacE.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgCpACbacE.TabIndex = 5
        Me.chkWrkPgCpACbacE.UseCompatibleTextRendering = True
        Me.chkWrkPgCpACbacE.UseVisualStyleBackColor = True
        '
        'chkWrkPgCpACbacL
        '
        Me.chkWrkPgCpACbacL.AutoSize = True
        Me.chkWrkPgCpACbacL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkPgCpACbacL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgCpACbacL.Location = New System.Drawing.Point(49, 116)
        Me.chkWrkPgCpACbacL.Name = "chkWrkPgCpACbacL"
        Me.chkWrkPgCpACbacL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgCpACbacL.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgCpACbacL.TabIndex = 6
        Me.chkWrkPgCpACbacL.UseCompatibleTextRendering = True
        Me.chkWrkPgCpACbacL.UseVisualStyleBackColor = True
        '
        'Frame31
        '
        Me.Frame31.Controls.Add(Me.chkQtyPgCpACeacE)
        Me.Frame31.Controls.Add(Me.chkQtyPgCpACeacL)
        Me.Frame31.Controls.Add(Me.Label290)
        Me.Frame31.Controls.Add(Me.Label291)
        Me.Frame31.Controls.Add(Me.chkQtyPgCpEV2E)
        Me.Frame31.Controls.Add(Me.chkQtyPgCpEVE)
        Me.Frame31.Controls.Add(Me.chkQtyPgCpEV2L)
        Me.Frame31.Controls.Add(Me.chkQtyPgCpEVL)
        Me.Frame31.Controls.Add(Me.chkQtyPgCpPV2)
        Me.Frame31.Controls.Add(Me.chkQtyPgCpPV)
        Me.Frame31.Controls.Add(Me.chkQtyPgCpACbacE)
        Me.Frame31.Controls.Add(Me.chkQtyPgCpACbacL)
        Me.Frame31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame31.Location = New System.Drawing.Point(240, 19)
        Me.Frame31.Name = "Frame31"
        Me.Frame31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame31.Size = New System.Drawing.Size(76, 199)
        Me.Frame31.TabIndex = 8
        Me.Frame31.TabStop = False
        Me.Frame31.Text = "Quantity"
        Me.Frame31.UseCompatibleTextRendering = True
        '
        'chkQtyPgCpACeacE
        '
        Me.chkQtyPgCpACeacE.AutoSize = True
        Me.chkQtyPgCpACeacE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyPgCpACeacE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgCpACeacE.Location = New System.Drawing.Point(16, 136)
        Me.chkQtyPgCpACeacE.Name = "chkQtyPgCpACeacE"
        Me.chkQtyPgCpACeacE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgCpACeacE.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgCpACeacE.TabIndex = 7
        Me.chkQtyPgCpACeacE.UseCompatibleTextRendering = True
        Me.chkQtyPgCpACeacE.UseVisualStyleBackColor = True
        '
        'chkQtyPgCpACeacL
        '
        Me.chkQtyPgCpACeacL.AutoSize = True
        Me.chkQtyPgCpACeacL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyPgCpACeacL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgCpACeacL.Location = New System.Drawing.Point(48, 136)
        Me.chkQtyPgCpACeacL.Name = "chkQtyPgCpACeacL"
        Me.chkQtyPgCpACeacL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgCpACeacL.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgCpACeacL.TabIndex = 8
        Me.chkQtyPgCpACeacL.UseCompatibleTextRendering = True
        Me.chkQtyPgCpACeacL.UseVisualStyleBackColor = True
        '
        'Label290
        '
        Me.Label290.AutoSize = True
        Me.Label290.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label290.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label290.Location = New System.Drawing.Point(10, 15)
        Me.Label290.Name = "Label290"
        Me.Label290.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label290.Size = New System.Drawing.Size(30, 17)
        Me.Label290.TabIndex = 0
        Me.Label290.Text = "Early"
        Me.Label290.UseCompatibleTextRendering = True
        '
        'Label291
        '
        Me.Label291.AutoSize = True
        Me.Label291.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label291.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label291.Location = New System.Drawing.Point(42, 15)
        Me.Label291.Name = "Label291"
        Me.Label291.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label291.Size = New System.Drawing.Size(26, 17)
        Me.Label291.TabIndex = 1
        Me.Label291.Text = "Late"
        Me.Label291.UseCompatibleTextRendering = True
        '
        'chkQtyPgCpEV2E
        '
        Me.chkQtyPgCpEV2E.AutoSize = True
        Me.chkQtyPgCpEV2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyPgCpEV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgCpEV2E.Location = New System.Drawing.Point(16, 56)
        Me.chkQtyPgCpEV2E.Name = "chkQtyPgCpEV2E"
        Me.chkQtyPgCpEV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgCpEV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgCpEV2E.TabIndex = 2
        Me.chkQtyPgCpEV2E.UseCompatibleTextRendering = True
        Me.chkQtyPgCpEV2E.UseVisualStyleBackColor = True
        '
        'chkQtyPgCpEVE
        '
        Me.chkQtyPgCpEVE.AutoSize = True
        Me.chkQtyPgCpEVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyPgCpEVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgCpEVE.Location = New System.Drawing.Point(16, 37)
        Me.chkQtyPgCpEVE.Name = "chkQtyPgCpEVE"
        Me.chkQtyPgCpEVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgCpEVE.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgCpEVE.TabIndex = 2
        Me.chkQtyPgCpEVE.UseCompatibleTextRendering = True
        Me.chkQtyPgCpEVE.UseVisualStyleBackColor = True
        '
        'chkQtyPgCpEV2L
        '
        Me.chkQtyPgCpEV2L.AutoSize = True
        Me.chkQtyPgCpEV2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyPgCpEV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgCpEV2L.Location = New System.Drawing.Point(48, 56)
        Me.chkQtyPgCpEV2L.Name = "chkQtyPgCpEV2L"
        Me.chkQtyPgCpEV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgCpEV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgCpEV2L.TabIndex = 3
        Me.chkQtyPgCpEV2L.UseCompatibleTextRendering = True
        Me.chkQtyPgCpEV2L.UseVisualStyleBackColor = True
        '
        'chkQtyPgCpEVL
        '
        Me.chkQtyPgCpEVL.AutoSize = True
        Me.chkQtyPgCpEVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyPgCpEVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgCpEVL.Location = New System.Drawing.Point(48, 37)
        Me.chkQtyPgCpEVL.Name = "chkQtyPgCpEVL"
        Me.chkQtyPgCpEVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgCpEVL.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgCpEVL.TabIndex = 3
        Me.chkQtyPgCpEVL.UseCompatibleTextRendering = True
        Me.chkQtyPgCpEVL.UseVisualStyleBackColor = True
        '
        'chkQtyPgCpPV2
        '
        Me.chkQtyPgCpPV2.AutoSize = True
        Me.chkQtyPgCpPV2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyPgCpPV2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgCpPV2.Location = New System.Drawing.Point(32, 96)
        Me.chkQtyPgCpPV2.Name = "chkQtyPgCpPV2"
        Me.chkQtyPgCpPV2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgCpPV2.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgCpPV2.TabIndex = 4
        Me.chkQtyPgCpPV2.UseCompatibleTextRendering = True
        Me.chkQtyPgCpPV2.UseVisualStyleBackColor = True
        '
        'chkQtyPgCpPV
        '
        Me.chkQtyPgCpPV.AutoSize = True
        Me.chkQtyPgCpPV.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyPgCpPV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgCpPV.Location = New System.Drawing.Point(32, 76)
        Me.chkQtyPgCpPV.Name = "chkQtyPgCpPV"
        Me.chkQtyPgCpPV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgCpPV.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgCpPV.TabIndex = 4
        Me.chkQtyPgCpPV.UseCompatibleTextRendering = True
        Me.chkQtyPgCpPV.UseVisualStyleBackColor = True
        '
        'chkQtyPgCpACbacE
        '
        Me.chkQtyPgCpACbacE.AutoSize = True
        Me.chkQtyPgCpACbacE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyPgCpACbacE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgCpACbacE.Location = New System.Drawing.Point(16, 116)
        Me.chkQtyPgCpACbacE.Name = "chkQtyPgCpACbacE"
        Me.chkQtyPgCpACbacE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgCpACbacE.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgCpACbacE.TabIndex = 5
        Me.chkQtyPgCpACbacE.UseCompatibleTextRendering = True
        Me.chkQtyPgCpACbacE.UseVisualStyleBackColor = True
        '
        'chkQtyPgCpACbacL
        '
        Me.chkQtyPgCpACbacL.AutoSize = True
        Me.chkQtyPgCpACbacL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyPgCpACbacL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgCpACbacL.Location = New System.Drawing.Point(48, 116)
        Me.chkQtyPgCpACbacL.Name = "chkQtyPgCpACbacL"
        Me.chkQtyPgCpACbacL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgCpACbacL.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgCpACbacL.TabIndex = 6
        Me.chkQtyPgCpACbacL.UseCompatibleTextRendering = True
        Me.chkQtyPgCpACbacL.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(6, 75)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(70, 17)
        Me.Label44.TabIndex = 0
        Me.Label44.Text = "EV2% (BAC)"
        Me.Label44.UseCompatibleTextRendering = True
        '
        'Label292
        '
        Me.Label292.AutoSize = True
        Me.Label292.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label292.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label292.Location = New System.Drawing.Point(6, 55)
        Me.Label292.Name = "Label292"
        Me.Label292.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label292.Size = New System.Drawing.Size(63, 17)
        Me.Label292.TabIndex = 0
        Me.Label292.Text = "EV% (BAC)"
        Me.Label292.UseCompatibleTextRendering = True
        '
        'Label293
        '
        Me.Label293.AutoSize = True
        Me.Label293.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label293.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label293.Location = New System.Drawing.Point(6, 135)
        Me.Label293.Name = "Label293"
        Me.Label293.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label293.Size = New System.Drawing.Size(64, 17)
        Me.Label293.TabIndex = 2
        Me.Label293.Text = "AC% (BAC)"
        Me.Label293.UseCompatibleTextRendering = True
        '
        'Label294
        '
        Me.Label294.AutoSize = True
        Me.Label294.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label294.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label294.Location = New System.Drawing.Point(6, 155)
        Me.Label294.Name = "Label294"
        Me.Label294.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label294.Size = New System.Drawing.Size(64, 17)
        Me.Label294.TabIndex = 3
        Me.Label294.Text = "AC% (EAC)"
        Me.Label294.UseCompatibleTextRendering = True
        '
        'Label295
        '
        Me.Label295.AutoSize = True
        Me.Label295.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label295.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label295.Location = New System.Drawing.Point(6, 175)
        Me.Label295.Name = "Label295"
        Me.Label295.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label295.Size = New System.Drawing.Size(37, 17)
        Me.Label295.TabIndex = 4
        Me.Label295.Text = "ESP%"
        Me.Label295.UseCompatibleTextRendering = True
        '
        'Label296
        '
        Me.Label296.AutoSize = True
        Me.Label296.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label296.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label296.Location = New System.Drawing.Point(6, 195)
        Me.Label296.Name = "Label296"
        Me.Label296.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label296.Size = New System.Drawing.Size(37, 17)
        Me.Label296.TabIndex = 5
        Me.Label296.Text = "PSP%"
        Me.Label296.UseCompatibleTextRendering = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(6, 115)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(36, 17)
        Me.Label45.TabIndex = 1
        Me.Label45.Text = "PV2%"
        Me.Label45.UseCompatibleTextRendering = True
        '
        'Label297
        '
        Me.Label297.AutoSize = True
        Me.Label297.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label297.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label297.Location = New System.Drawing.Point(6, 95)
        Me.Label297.Name = "Label297"
        Me.Label297.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label297.Size = New System.Drawing.Size(29, 17)
        Me.Label297.TabIndex = 1
        Me.Label297.Text = "PV%"
        Me.Label297.UseCompatibleTextRendering = True
        '
        'ScheduleVariance
        '
        Me.ScheduleVariance.AutoScroll = True
        Me.ScheduleVariance.Controls.Add(Me.GroupBox4)
        Me.ScheduleVariance.Controls.Add(Me.GroupBox3)
        Me.ScheduleVariance.Controls.Add(Me.GroupBox2)
        Me.ScheduleVariance.Controls.Add(Me.GroupBox1)
        Me.ScheduleVariance.Location = New System.Drawing.Point(4, 58)
        Me.ScheduleVariance.Name = "ScheduleVariance"
        Me.ScheduleVariance.Size = New System.Drawing.Size(754, 503)
        Me.ScheduleVariance.TabIndex = 14
        Me.ScheduleVariance.Text = "Schedule Analysis"
        Me.ScheduleVariance.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.FinishDateDeselectAll)
        Me.GroupBox4.Controls.Add(Me.FinishDateSelectAll)
        Me.GroupBox4.Controls.Add(Me.FinishDateSort)
        Me.GroupBox4.Controls.Add(Me.ChkEnableFinishDateAnalysis)
        Me.GroupBox4.Controls.Add(Me.chkFinishIEACtDate)
        Me.GroupBox4.Controls.Add(Me.chkFinishIEACdate)
        Me.GroupBox4.Controls.Add(Me.chkFinishHistorical)
        Me.GroupBox4.Controls.Add(Me.FinishDateBox)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 283)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(433, 245)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Finish Date Analysis"
        Me.GroupBox4.UseCompatibleTextRendering = True
        '
        'FinishDateDeselectAll
        '
        Me.FinishDateDeselectAll.Location = New System.Drawing.Point(87, 216)
        Me.FinishDateDeselectAll.Name = "FinishDateDeselectAll"
        Me.FinishDateDeselectAll.Size = New System.Drawing.Size(75, 23)
        Me.FinishDateDeselectAll.TabIndex = 3
        Me.FinishDateDeselectAll.Text = "Deselect All"
        Me.FinishDateDeselectAll.UseCompatibleTextRendering = True
        Me.FinishDateDeselectAll.UseVisualStyleBackColor = True
        '
        'FinishDateSelectAll
        '
        Me.FinishDateSelectAll.Location = New System.Drawing.Point(6, 216)
        Me.FinishDateSelectAll.Name = "FinishDateSelectAll"
        Me.FinishDateSelectAll.Size = New System.Drawing.Size(75, 23)
        Me.FinishDateSelectAll.TabIndex = 2
        Me.FinishDateSelectAll.Text = "Select All"
        Me.FinishDateSelectAll.UseCompatibleTextRendering = True
        '
        'FinishDateSort
        '
        Me.FinishDateSort.Location = New System.Drawing.Point(168, 216)
        Me.FinishDateSort.Name = "FinishDateSort"
        Me.FinishDateSort.Size = New System.Drawing.Size(75, 23)
        Me.FinishDateSort.TabIndex = 4
        Me.FinishDateSort.Text = "Sort"
        Me.FinishDateSort.UseCompatibleTextRendering = True
        '
        'ChkEnableFinishDateAnalysis
        '
        Me.ChkEnableFinishDateAnalysis.AutoSize = True
        Me.ChkEnableFinishDateAnalysis.Location = New System.Drawing.Point(6, 19)
        Me.ChkEnableFinishDateAnalysis.Name = "ChkEnableFinishDateAnalysis"
        Me.ChkEnableFinishDateAnalysis.Size = New System.Drawing.Size(164, 18)
        Me.ChkEnableFinishDateAnalysis.TabIndex = 0
        Me.ChkEnableFinishDateAnalysis.Text = "Enable Finish Date Analysis"
        Me.ChkEnableFinishDateAnalysis.UseCompatibleTextRendering = True
        Me.ChkEnableFinishDateAnalysis.UseVisualStyleBackColor = True
        '
        'chkFinishIEACtDate
        '
        Me.chkFinishIEACtDate.AutoSize = True
        Me.chkFinishIEACtDate.Location = New System.Drawing.Point(249, 89)
        Me.chkFinishIEACtDate.Name = "chkFinishIEACtDate"
        Me.chkFinishIEACtDate.Size = New System.Drawing.Size(95, 18)
        Me.chkFinishIEACtDate.TabIndex = 8
        Me.chkFinishIEACtDate.Text = "IEAC(t) (Date)"
        Me.chkFinishIEACtDate.UseCompatibleTextRendering = True
        Me.chkFinishIEACtDate.UseVisualStyleBackColor = True
        '
        'chkFinishIEACdate
        '
        Me.chkFinishIEACdate.AutoSize = True
        Me.chkFinishIEACdate.Location = New System.Drawing.Point(249, 65)
        Me.chkFinishIEACdate.Name = "chkFinishIEACdate"
        Me.chkFinishIEACdate.Size = New System.Drawing.Size(84, 18)
        Me.chkFinishIEACdate.TabIndex = 8
        Me.chkFinishIEACdate.Text = "IEAC (Date)"
        Me.chkFinishIEACdate.UseCompatibleTextRendering = True
        Me.chkFinishIEACdate.UseVisualStyleBackColor = True
        '
        'chkFinishHistorical
        '
        Me.chkFinishHistorical.AutoSize = True
        Me.chkFinishHistorical.Location = New System.Drawing.Point(249, 41)
        Me.chkFinishHistorical.Name = "chkFinishHistorical"
        Me.chkFinishHistorical.Size = New System.Drawing.Size(136, 18)
        Me.chkFinishHistorical.TabIndex = 8
        Me.chkFinishHistorical.Text = "Historical Finish Dates"
        Me.chkFinishHistorical.UseCompatibleTextRendering = True
        Me.chkFinishHistorical.UseVisualStyleBackColor = True
        '
        'FinishDateBox
        '
        Me.FinishDateBox.CheckOnClick = True
        Me.FinishDateBox.FormattingEnabled = True
        Me.FinishDateBox.Location = New System.Drawing.Point(7, 41)
        Me.FinishDateBox.Name = "FinishDateBox"
        Me.FinishDateBox.Size = New System.Drawing.Size(236, 154)
        Me.FinishDateBox.TabIndex = 1
        Me.FinishDateBox.UseCompatibleTextRendering = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.FloatProjectTotals)
        Me.GroupBox3.Controls.Add(Me.FloatAnalysisNonCritical)
        Me.GroupBox3.Controls.Add(Me.FloatAnalysisTotal)
        Me.GroupBox3.Controls.Add(Me.FloatAnalysisNonNearCritical)
        Me.GroupBox3.Controls.Add(Me.FloatAnalysisNearCritical)
        Me.GroupBox3.Controls.Add(Me.FloatAnalysisCritical)
        Me.GroupBox3.Controls.Add(Me.FloatDeSelectAll)
        Me.GroupBox3.Controls.Add(Me.FloatSelectAll)
        Me.GroupBox3.Controls.Add(Me.FloatSort)
        Me.GroupBox3.Controls.Add(Me.ChkEnableTaskDensity)
        Me.GroupBox3.Controls.Add(Me.ChkEnableFloatAnalysis)
        Me.GroupBox3.Controls.Add(Me.FloatAnalysisBox)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(433, 274)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Float Analysis"
        Me.GroupBox3.UseCompatibleTextRendering = True
        '
        'FloatProjectTotals
        '
        Me.FloatProjectTotals.AutoSize = True
        Me.FloatProjectTotals.Location = New System.Drawing.Point(7, 246)
        Me.FloatProjectTotals.Name = "FloatProjectTotals"
        Me.FloatProjectTotals.Size = New System.Drawing.Size(150, 17)
        Me.FloatProjectTotals.TabIndex = 10
        Me.FloatProjectTotals.Text = "Include Project-wide totals"
        Me.FloatProjectTotals.UseVisualStyleBackColor = True
        '
        'FloatAnalysisNonCritical
        '
        Me.FloatAnalysisNonCritical.AutoSize = True
        Me.FloatAnalysisNonCritical.Location = New System.Drawing.Point(249, 64)
        Me.FloatAnalysisNonCritical.Name = "FloatAnalysisNonCritical"
        Me.FloatAnalysisNonCritical.Size = New System.Drawing.Size(116, 18)
        Me.FloatAnalysisNonCritical.TabIndex = 9
        Me.FloatAnalysisNonCritical.Text = "Non-Critical Tasks"
        Me.FloatAnalysisNonCritical.UseCompatibleTextRendering = True
        Me.FloatAnalysisNonCritical.UseVisualStyleBackColor = True
        '
        'FloatAnalysisTotal
        '
        Me.FloatAnalysisTotal.AutoSize = True
        Me.FloatAnalysisTotal.Location = New System.Drawing.Point(249, 136)
        Me.FloatAnalysisTotal.Name = "FloatAnalysisTotal"
        Me.FloatAnalysisTotal.Size = New System.Drawing.Size(163, 18)
        Me.FloatAnalysisTotal.TabIndex = 8
        Me.FloatAnalysisTotal.Text = "Critical + Non-Critical Tasks"
        Me.FloatAnalysisTotal.UseCompatibleTextRendering = True
        Me.FloatAnalysisTotal.UseVisualStyleBackColor = True
        '
        'FloatAnalysisNonNearCritical
        '
        Me.FloatAnalysisNonNearCritical.AutoSize = True
        Me.FloatAnalysisNonNearCritical.Location = New System.Drawing.Point(249, 112)
        Me.FloatAnalysisNonNearCritical.Name = "FloatAnalysisNonNearCritical"
        Me.FloatAnalysisNonNearCritical.Size = New System.Drawing.Size(143, 18)
        Me.FloatAnalysisNonNearCritical.TabIndex = 8
        Me.FloatAnalysisNonNearCritical.Text = "Non-Near Critical Tasks"
        Me.FloatAnalysisNonNearCritical.UseCompatibleTextRendering = True
        Me.FloatAnalysisNonNearCritical.UseVisualStyleBackColor = True
        '
        'FloatAnalysisNearCritical
        '
        Me.FloatAnalysisNearCritical.AutoSize = True
        Me.FloatAnalysisNearCritical.Location = New System.Drawing.Point(249, 88)
        Me.FloatAnalysisNearCritical.Name = "FloatAnalysisNearCritical"
        Me.FloatAnalysisNearCritical.Size = New System.Drawing.Size(119, 18)
        Me.FloatAnalysisNearCritical.TabIndex = 8
        Me.FloatAnalysisNearCritical.Text = "Near Critical Tasks"
        Me.FloatAnalysisNearCritical.UseCompatibleTextRendering = True
        Me.FloatAnalysisNearCritical.UseVisualStyleBackColor = True
        '
        'FloatAnalysisCritical
        '
        Me.FloatAnalysisCritical.AutoSize = True
        Me.FloatAnalysisCritical.Location = New System.Drawing.Point(249, 41)
        Me.FloatAnalysisCritical.Name = "FloatAnalysisCritical"
        Me.FloatAnalysisCritical.Size = New System.Drawing.Size(91, 18)
        Me.FloatAnalysisCritical.TabIndex = 8
        Me.FloatAnalysisCritical.Text = "Critical Tasks"
        Me.FloatAnalysisCritical.UseCompatibleTextRendering = True
        Me.FloatAnalysisCritical.UseVisualStyleBackColor = True
        '
        'FloatDeSelectAll
        '
        Me.FloatDeSelectAll.Location = New System.Drawing.Point(87, 217)
        Me.FloatDeSelectAll.Name = "FloatDeSelectAll"
        Me.FloatDeSelectAll.Size = New System.Drawing.Size(75, 23)
        Me.FloatDeSelectAll.TabIndex = 3
        Me.FloatDeSelectAll.Text = "Deselect All"
        Me.FloatDeSelectAll.UseCompatibleTextRendering = True
        Me.FloatDeSelectAll.UseVisualStyleBackColor = True
        '
        'FloatSelectAll
        '
        Me.FloatSelectAll.Location = New System.Drawing.Point(6, 217)
        Me.FloatSelectAll.Name = "FloatSelectAll"
        Me.FloatSelectAll.Size = New System.Drawing.Size(75, 23)
        Me.FloatSelectAll.TabIndex = 2
        Me.FloatSelectAll.Text = "Select All"
        '
        'FloatSort
        '
        Me.FloatSort.Location = New System.Drawing.Point(168, 217)
        Me.FloatSort.Name = "FloatSort"
        Me.FloatSort.Size = New System.Drawing.Size(75, 23)
        Me.FloatSort.TabIndex = 4
        Me.FloatSort.Text = "Sort"
        '
        'ChkEnableTaskDensity
        '
        Me.ChkEnableTaskDensity.AutoSize = True
        Me.ChkEnableTaskDensity.Location = New System.Drawing.Point(139, 19)
        Me.ChkEnableTaskDensity.Name = "ChkEnableTaskDensity"
        Me.ChkEnableTaskDensity.Size = New System.Drawing.Size(124, 17)
        Me.ChkEnableTaskDensity.TabIndex = 0
        Me.ChkEnableTaskDensity.Text = "Enable Task Desnity"
        Me.ChkEnableTaskDensity.UseVisualStyleBackColor = True
        '
        'ChkEnableFloatAnalysis
        '
        Me.ChkEnableFloatAnalysis.AutoSize = True
        Me.ChkEnableFloatAnalysis.Location = New System.Drawing.Point(7, 19)
        Me.ChkEnableFloatAnalysis.Name = "ChkEnableFloatAnalysis"
        Me.ChkEnableFloatAnalysis.Size = New System.Drawing.Size(126, 17)
        Me.ChkEnableFloatAnalysis.TabIndex = 0
        Me.ChkEnableFloatAnalysis.Text = "Enable Float Analysis"
        Me.ChkEnableFloatAnalysis.UseVisualStyleBackColor = True
        '
        'FloatAnalysisBox
        '
        Me.FloatAnalysisBox.CheckOnClick = True
        Me.FloatAnalysisBox.FormattingEnabled = True
        Me.FloatAnalysisBox.Location = New System.Drawing.Point(6, 42)
        Me.FloatAnalysisBox.Name = "FloatAnalysisBox"
        Me.FloatAnalysisBox.Size = New System.Drawing.Size(237, 154)
        Me.FloatAnalysisBox.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkCstSVR)
        Me.GroupBox2.Controls.Add(Me.chkQtySVR)
        Me.GroupBox2.Controls.Add(Me.chkWrkSVR)
        Me.GroupBox2.Controls.Add(Me.optSVRep2ByProject)
        Me.GroupBox2.Controls.Add(Me.optSVRep2ByCA)
        Me.GroupBox2.Controls.Add(Me.optSVRep2ByTask)
        Me.GroupBox2.Controls.Add(Me.chkEnableScheduleVarianceRep2)
        Me.GroupBox2.Location = New System.Drawing.Point(442, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(251, 123)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Schedule EAC Report"
        Me.GroupBox2.UseCompatibleTextRendering = True
        '
        'chkCstSVR
        '
        Me.chkCstSVR.AutoSize = True
        Me.chkCstSVR.Location = New System.Drawing.Point(6, 50)
        Me.chkCstSVR.Name = "chkCstSVR"
        Me.chkCstSVR.Size = New System.Drawing.Size(46, 18)
        Me.chkCstSVR.TabIndex = 1
        Me.chkCstSVR.Text = "Cost"
        Me.chkCstSVR.UseCompatibleTextRendering = True
        Me.chkCstSVR.UseVisualStyleBackColor = True
        '
        'chkQtySVR
        '
        Me.chkQtySVR.AutoSize = True
        Me.chkQtySVR.Location = New System.Drawing.Point(6, 93)
        Me.chkQtySVR.Name = "chkQtySVR"
        Me.chkQtySVR.Size = New System.Drawing.Size(65, 18)
        Me.chkQtySVR.TabIndex = 3
        Me.chkQtySVR.Text = "Quantity"
        Me.chkQtySVR.UseCompatibleTextRendering = True
        Me.chkQtySVR.UseVisualStyleBackColor = True
        '
        'chkWrkSVR
        '
        Me.chkWrkSVR.AutoSize = True
        Me.chkWrkSVR.Location = New System.Drawing.Point(6, 71)
        Me.chkWrkSVR.Name = "chkWrkSVR"
        Me.chkWrkSVR.Size = New System.Drawing.Size(50, 18)
        Me.chkWrkSVR.TabIndex = 2
        Me.chkWrkSVR.Text = "Work"
        Me.chkWrkSVR.UseCompatibleTextRendering = True
        Me.chkWrkSVR.UseVisualStyleBackColor = True
        '
        'optSVRep2ByProject
        '
        Me.optSVRep2ByProject.AutoSize = True
        Me.optSVRep2ByProject.Location = New System.Drawing.Point(147, 93)
        Me.optSVRep2ByProject.Name = "optSVRep2ByProject"
        Me.optSVRep2ByProject.Size = New System.Drawing.Size(75, 18)
        Me.optSVRep2ByProject.TabIndex = 6
        Me.optSVRep2ByProject.Text = "By Project"
        Me.optSVRep2ByProject.UseCompatibleTextRendering = True
        Me.optSVRep2ByProject.UseVisualStyleBackColor = True
        '
        'optSVRep2ByCA
        '
        Me.optSVRep2ByCA.AutoSize = True
        Me.optSVRep2ByCA.Location = New System.Drawing.Point(147, 71)
        Me.optSVRep2ByCA.Name = "optSVRep2ByCA"
        Me.optSVRep2ByCA.Size = New System.Drawing.Size(55, 18)
        Me.optSVRep2ByCA.TabIndex = 5
        Me.optSVRep2ByCA.Text = "By CA"
        Me.optSVRep2ByCA.UseCompatibleTextRendering = True
        Me.optSVRep2ByCA.UseVisualStyleBackColor = True
        '
        'optSVRep2ByTask
        '
        Me.optSVRep2ByTask.AutoSize = True
        Me.optSVRep2ByTask.Checked = True
        Me.optSVRep2ByTask.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optSVRep2ByTask.Location = New System.Drawing.Point(147, 50)
        Me.optSVRep2ByTask.Name = "optSVRep2ByTask"
        Me.optSVRep2ByTask.Size = New System.Drawing.Size(64, 18)
        Me.optSVRep2ByTask.TabIndex = 4
        Me.optSVRep2ByTask.Text = "By Task"
        Me.optSVRep2ByTask.UseCompatibleTextRendering = True
        Me.optSVRep2ByTask.UseVisualStyleBackColor = True
        '
        'chkEnableScheduleVarianceRep2
        '
        Me.chkEnableScheduleVarianceRep2.AutoSize = True
        Me.chkEnableScheduleVarianceRep2.Location = New System.Drawing.Point(6, 17)
        Me.chkEnableScheduleVarianceRep2.Name = "chkEnableScheduleVarianceRep2"
        Me.chkEnableScheduleVarianceRep2.Size = New System.Drawing.Size(175, 18)
        Me.chkEnableScheduleVarianceRep2.TabIndex = 0
        Me.chkEnableScheduleVarianceRep2.Text = "Enable Schedule IEAC Report"
        Me.chkEnableScheduleVarianceRep2.UseCompatibleTextRendering = True
        Me.chkEnableScheduleVarianceRep2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optSVRep1BothDates)
        Me.GroupBox1.Controls.Add(Me.optSVRep1Late)
        Me.GroupBox1.Controls.Add(Me.optSVRep1Early)
        Me.GroupBox1.Controls.Add(Me.optSVRep1ByProject)
        Me.GroupBox1.Controls.Add(Me.optSVRep1ByCA)
        Me.GroupBox1.Controls.Add(Me.optSVRep1ByTask)
        Me.GroupBox1.Controls.Add(Me.chkEnableScheduleVarianceRep1)
        Me.GroupBox1.Location = New System.Drawing.Point(442, 132)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(251, 117)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Schedule Variance Report"
        Me.GroupBox1.UseCompatibleTextRendering = True
        '
        'optSVRep1BothDates
        '
        Me.optSVRep1BothDates.AutoSize = True
        Me.optSVRep1BothDates.Location = New System.Drawing.Point(6, 83)
        Me.optSVRep1BothDates.Name = "optSVRep1BothDates"
        Me.optSVRep1BothDates.Size = New System.Drawing.Size(128, 18)
        Me.optSVRep1BothDates.TabIndex = 3
        Me.optSVRep1BothDates.Text = "Early and Late Dates"
        Me.optSVRep1BothDates.UseCompatibleTextRendering = True
        Me.optSVRep1BothDates.UseVisualStyleBackColor = True
    End Sub

End Class
