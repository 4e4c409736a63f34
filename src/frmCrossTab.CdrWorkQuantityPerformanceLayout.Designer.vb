Partial Class frmCrossTab
	Inherits System.Windows.Forms.Form

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart13()
        Me.chkCSTcdrSRIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSRIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSRIE.Location = New System.Drawing.Point(14, 436)
        Me.chkCSTcdrSRIE.Name = "chkCSTcdrSRIE"
        Me.chkCSTcdrSRIE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSRIE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSRIE.TabIndex = 28
        Me.chkCSTcdrSRIE.UseCompatibleTextRendering = True
        Me.chkCSTcdrSRIE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSRIL
        '
        Me.chkCSTcdrSRIL.AutoSize = True
        Me.chkCSTcdrSRIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSRIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSRIL.Location = New System.Drawing.Point(48, 436)
        Me.chkCSTcdrSRIL.Name = "chkCSTcdrSRIL"
        Me.chkCSTcdrSRIL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSRIL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSRIL.TabIndex = 29
        Me.chkCSTcdrSRIL.UseCompatibleTextRendering = True
        Me.chkCSTcdrSRIL.UseVisualStyleBackColor = True
        '
        'chkSPcdrSPSPIE
        '
        Me.chkSPcdrSPSPIE.AutoSize = True
        Me.chkSPcdrSPSPIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrSPSPIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrSPSPIE.Location = New System.Drawing.Point(14, 456)
        Me.chkSPcdrSPSPIE.Name = "chkSPcdrSPSPIE"
        Me.chkSPcdrSPSPIE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPcdrSPSPIE.Size = New System.Drawing.Size(15, 14)
        Me.chkSPcdrSPSPIE.TabIndex = 30
        Me.chkSPcdrSPSPIE.UseCompatibleTextRendering = True
        Me.chkSPcdrSPSPIE.UseVisualStyleBackColor = True
        '
        'chkSPcdrSPSPIL
        '
        Me.chkSPcdrSPSPIL.AutoSize = True
        Me.chkSPcdrSPSPIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrSPSPIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrSPSPIL.Location = New System.Drawing.Point(48, 456)
        Me.chkSPcdrSPSPIL.Name = "chkSPcdrSPSPIL"
        Me.chkSPcdrSPSPIL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPcdrSPSPIL.Size = New System.Drawing.Size(15, 14)
        Me.chkSPcdrSPSPIL.TabIndex = 31
        Me.chkSPcdrSPSPIL.UseCompatibleTextRendering = True
        Me.chkSPcdrSPSPIL.UseVisualStyleBackColor = True
        '
        'chkSPcdrPPIE
        '
        Me.chkSPcdrPPIE.AutoSize = True
        Me.chkSPcdrPPIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrPPIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrPPIE.Location = New System.Drawing.Point(14, 476)
        Me.chkSPcdrPPIE.Name = "chkSPcdrPPIE"
        Me.chkSPcdrPPIE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPcdrPPIE.Size = New System.Drawing.Size(15, 14)
        Me.chkSPcdrPPIE.TabIndex = 32
        Me.chkSPcdrPPIE.UseCompatibleTextRendering = True
        Me.chkSPcdrPPIE.UseVisualStyleBackColor = True
        '
        'chkSPcdrPPIL
        '
        Me.chkSPcdrPPIL.AutoSize = True
        Me.chkSPcdrPPIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrPPIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrPPIL.Location = New System.Drawing.Point(48, 476)
        Me.chkSPcdrPPIL.Name = "chkSPcdrPPIL"
        Me.chkSPcdrPPIL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPcdrPPIL.Size = New System.Drawing.Size(15, 14)
        Me.chkSPcdrPPIL.TabIndex = 33
        Me.chkSPcdrPPIL.UseCompatibleTextRendering = True
        Me.chkSPcdrPPIL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrTCPIBACE
        '
        Me.chkCSTcdrTCPIBACE.AutoSize = True
        Me.chkCSTcdrTCPIBACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrTCPIBACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrTCPIBACE.Location = New System.Drawing.Point(14, 496)
        Me.chkCSTcdrTCPIBACE.Name = "chkCSTcdrTCPIBACE"
        Me.chkCSTcdrTCPIBACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrTCPIBACE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrTCPIBACE.TabIndex = 34
        Me.chkCSTcdrTCPIBACE.UseCompatibleTextRendering = True
        Me.chkCSTcdrTCPIBACE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrTCPIEACE
        '
        Me.chkCSTcdrTCPIEACE.AutoSize = True
        Me.chkCSTcdrTCPIEACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrTCPIEACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrTCPIEACE.Location = New System.Drawing.Point(14, 516)
        Me.chkCSTcdrTCPIEACE.Name = "chkCSTcdrTCPIEACE"
        Me.chkCSTcdrTCPIEACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrTCPIEACE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrTCPIEACE.TabIndex = 36
        Me.chkCSTcdrTCPIEACE.UseCompatibleTextRendering = True
        Me.chkCSTcdrTCPIEACE.UseVisualStyleBackColor = True
        '
        'chkspcdrPPL
        '
        Me.chkspcdrPPL.AutoSize = True
        Me.chkspcdrPPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkspcdrPPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkspcdrPPL.Location = New System.Drawing.Point(48, 336)
        Me.chkspcdrPPL.Name = "chkspcdrPPL"
        Me.chkspcdrPPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkspcdrPPL.Size = New System.Drawing.Size(15, 14)
        Me.chkspcdrPPL.TabIndex = 19
        Me.chkspcdrPPL.UseCompatibleTextRendering = True
        Me.chkspcdrPPL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrTCPIBACL
        '
        Me.chkCSTcdrTCPIBACL.AutoSize = True
        Me.chkCSTcdrTCPIBACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrTCPIBACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrTCPIBACL.Location = New System.Drawing.Point(48, 496)
        Me.chkCSTcdrTCPIBACL.Name = "chkCSTcdrTCPIBACL"
        Me.chkCSTcdrTCPIBACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrTCPIBACL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrTCPIBACL.TabIndex = 35
        Me.chkCSTcdrTCPIBACL.UseCompatibleTextRendering = True
        Me.chkCSTcdrTCPIBACL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrTCPIEACL
        '
        Me.chkCSTcdrTCPIEACL.AutoSize = True
        Me.chkCSTcdrTCPIEACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrTCPIEACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrTCPIEACL.Location = New System.Drawing.Point(48, 516)
        Me.chkCSTcdrTCPIEACL.Name = "chkCSTcdrTCPIEACL"
        Me.chkCSTcdrTCPIEACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrTCPIEACL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrTCPIEACL.TabIndex = 37
        Me.chkCSTcdrTCPIEACL.UseCompatibleTextRendering = True
        Me.chkCSTcdrTCPIEACL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSPV2E
        '
        Me.chkCSTcdrSPV2E.AutoSize = True
        Me.chkCSTcdrSPV2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSPV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSPV2E.Location = New System.Drawing.Point(14, 296)
        Me.chkCSTcdrSPV2E.Name = "chkCSTcdrSPV2E"
        Me.chkCSTcdrSPV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSPV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSPV2E.TabIndex = 14
        Me.chkCSTcdrSPV2E.UseCompatibleTextRendering = True
        Me.chkCSTcdrSPV2E.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSPVE
        '
        Me.chkCSTcdrSPVE.AutoSize = True
        Me.chkCSTcdrSPVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSPVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSPVE.Location = New System.Drawing.Point(14, 276)
        Me.chkCSTcdrSPVE.Name = "chkCSTcdrSPVE"
        Me.chkCSTcdrSPVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSPVE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSPVE.TabIndex = 14
        Me.chkCSTcdrSPVE.UseCompatibleTextRendering = True
        Me.chkCSTcdrSPVE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSPV2L
        '
        Me.chkCSTcdrSPV2L.AutoSize = True
        Me.chkCSTcdrSPV2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSPV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSPV2L.Location = New System.Drawing.Point(48, 296)
        Me.chkCSTcdrSPV2L.Name = "chkCSTcdrSPV2L"
        Me.chkCSTcdrSPV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSPV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSPV2L.TabIndex = 15
        Me.chkCSTcdrSPV2L.UseCompatibleTextRendering = True
        Me.chkCSTcdrSPV2L.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSPVL
        '
        Me.chkCSTcdrSPVL.AutoSize = True
        Me.chkCSTcdrSPVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSPVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSPVL.Location = New System.Drawing.Point(48, 276)
        Me.chkCSTcdrSPVL.Name = "chkCSTcdrSPVL"
        Me.chkCSTcdrSPVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSPVL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSPVL.TabIndex = 15
        Me.chkCSTcdrSPVL.UseCompatibleTextRendering = True
        Me.chkCSTcdrSPVL.UseVisualStyleBackColor = True
        '
        'Label335
        '
        Me.Label335.AutoSize = True
        Me.Label335.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label335.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label335.Location = New System.Drawing.Point(42, 16)
        Me.Label335.Name = "Label335"
        Me.Label335.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label335.Size = New System.Drawing.Size(26, 17)
        Me.Label335.TabIndex = 1
        Me.Label335.Text = "Late"
        Me.Label335.UseCompatibleTextRendering = True
        '
        'Label340
        '
        Me.Label340.AutoSize = True
        Me.Label340.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label340.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label340.Location = New System.Drawing.Point(6, 195)
        Me.Label340.Name = "Label340"
        Me.Label340.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label340.Size = New System.Drawing.Size(27, 17)
        Me.Label340.TabIndex = 4
        Me.Label340.Text = "ESP"
        Me.Label340.UseCompatibleTextRendering = True
        '
        'Label345
        '
        Me.Label345.AutoSize = True
        Me.Label345.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label345.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label345.Location = New System.Drawing.Point(6, 375)
        Me.Label345.Name = "Label345"
        Me.Label345.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label345.Size = New System.Drawing.Size(34, 17)
        Me.Label345.TabIndex = 10
        Me.Label345.Text = "SPSV"
        Me.Label345.UseCompatibleTextRendering = True
        '
        'Label346
        '
        Me.Label346.AutoSize = True
        Me.Label346.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label346.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label346.Location = New System.Drawing.Point(6, 355)
        Me.Label346.Name = "Label346"
        Me.Label346.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label346.Size = New System.Drawing.Size(19, 17)
        Me.Label346.TabIndex = 9
        Me.Label346.Text = "PP"
        Me.Label346.UseCompatibleTextRendering = True
        '
        'Label347
        '
        Me.Label347.AutoSize = True
        Me.Label347.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label347.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label347.Location = New System.Drawing.Point(6, 335)
        Me.Label347.Name = "Label347"
        Me.Label347.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label347.Size = New System.Drawing.Size(12, 17)
        Me.Label347.TabIndex = 8
        Me.Label347.Text = "P"
        Me.Label347.UseCompatibleTextRendering = True
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(6, 235)
        Me.Label53.Name = "Label53"
        Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label53.Size = New System.Drawing.Size(26, 17)
        Me.Label53.TabIndex = 5
        Me.Label53.Text = "SV2"
        Me.Label53.UseCompatibleTextRendering = True
        '
        'Label349
        '
        Me.Label349.AutoSize = True
        Me.Label349.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label349.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label349.Location = New System.Drawing.Point(6, 215)
        Me.Label349.Name = "Label349"
        Me.Label349.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label349.Size = New System.Drawing.Size(19, 17)
        Me.Label349.TabIndex = 5
        Me.Label349.Text = "SV"
        Me.Label349.UseCompatibleTextRendering = True
        '
        'Frame46
        '
        Me.Frame46.Controls.Add(Me.chkWRKcdrSPV2E)
        Me.Frame46.Controls.Add(Me.chkWRKcdrSPVE)
        Me.Frame46.Controls.Add(Me.chkWRKcdrSPV2L)
        Me.Frame46.Controls.Add(Me.chkWRKcdrSPVL)
        Me.Frame46.Controls.Add(Me.Label351)
        Me.Frame46.Controls.Add(Me.Label352)
        Me.Frame46.Controls.Add(Me.chkWRKcdrETCL)
        Me.Frame46.Controls.Add(Me.chkWRKcdrACL)
        Me.Frame46.Controls.Add(Me.chkWRKcdrETCE)
        Me.Frame46.Controls.Add(Me.chkWRKcdrEV2E)
        Me.Frame46.Controls.Add(Me.chkWRKcdrEVE)
        Me.Frame46.Controls.Add(Me.chkWRKcdrACE)
        Me.Frame46.Controls.Add(Me.chkWRKcdrEV2L)
        Me.Frame46.Controls.Add(Me.chkWRKcdrPV2)
        Me.Frame46.Controls.Add(Me.chkWRKcdrPV)
        Me.Frame46.Controls.Add(Me.chkWRKcdrEVL)
        Me.Frame46.Controls.Add(Me.chkWRKcdrSV2E)
        Me.Frame46.Controls.Add(Me.chkWRKcdrSVE)
        Me.Frame46.Controls.Add(Me.chkWRKcdrSV2L)
        Me.Frame46.Controls.Add(Me.chkWRKcdrSVL)
        Me.Frame46.Controls.Add(Me.chkWRKcdrCV2E)
        Me.Frame46.Controls.Add(Me.chkWRKcdrCVE)
        Me.Frame46.Controls.Add(Me.chkWRKcdrCV2L)
        Me.Frame46.Controls.Add(Me.chkWRKcdrCVL)
        Me.Frame46.Controls.Add(Me.chkWRKcdrSPIE)
        Me.Frame46.Controls.Add(Me.chkWRKcdrSPIL)
        Me.Frame46.Controls.Add(Me.chkWRKcdrCPIE)
        Me.Frame46.Controls.Add(Me.chkWRKcdrCPIL)
        Me.Frame46.Controls.Add(Me.chkWRKcdrTCPIEACE)
        Me.Frame46.Controls.Add(Me.chkWRKcdrTCPIBACE)
        Me.Frame46.Controls.Add(Me.chkWRKcdrTCPIBACL)
        Me.Frame46.Controls.Add(Me.chkWRKcdrTCPIEACL)
        Me.Frame46.Controls.Add(Me.chkWRKcdrSRIL)
        Me.Frame46.Controls.Add(Me.chkWRKcdrSRIE)
        Me.Frame46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame46.Location = New System.Drawing.Point(178, 19)
        Me.Frame46.Name = "Frame46"
        Me.Frame46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame46.Size = New System.Drawing.Size(73, 543)
        Me.Frame46.TabIndex = 20
        Me.Frame46.TabStop = False
        Me.Frame46.Text = "Work"
        Me.Frame46.UseCompatibleTextRendering = True
        '
        'chkWRKcdrSPV2E
        '
        Me.chkWRKcdrSPV2E.AutoSize = True
        Me.chkWRKcdrSPV2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSPV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSPV2E.Location = New System.Drawing.Point(14, 296)
        Me.chkWRKcdrSPV2E.Name = "chkWRKcdrSPV2E"
        Me.chkWRKcdrSPV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSPV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSPV2E.TabIndex = 11
        Me.chkWRKcdrSPV2E.UseCompatibleTextRendering = True
        Me.chkWRKcdrSPV2E.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSPVE
        '
        Me.chkWRKcdrSPVE.AutoSize = True
        Me.chkWRKcdrSPVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSPVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSPVE.Location = New System.Drawing.Point(14, 276)
        Me.chkWRKcdrSPVE.Name = "chkWRKcdrSPVE"
        Me.chkWRKcdrSPVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSPVE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSPVE.TabIndex = 11
        Me.chkWRKcdrSPVE.UseCompatibleTextRendering = True
        Me.chkWRKcdrSPVE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSPV2L
        '
        Me.chkWRKcdrSPV2L.AutoSize = True
        Me.chkWRKcdrSPV2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSPV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSPV2L.Location = New System.Drawing.Point(48, 296)
        Me.chkWRKcdrSPV2L.Name = "chkWRKcdrSPV2L"
        Me.chkWRKcdrSPV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSPV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSPV2L.TabIndex = 12
        Me.chkWRKcdrSPV2L.UseCompatibleTextRendering = True
        Me.chkWRKcdrSPV2L.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSPVL
        '
        Me.chkWRKcdrSPVL.AutoSize = True
        Me.chkWRKcdrSPVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSPVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSPVL.Location = New System.Drawing.Point(48, 276)
        Me.chkWRKcdrSPVL.Name = "chkWRKcdrSPVL"
        Me.chkWRKcdrSPVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSPVL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSPVL.TabIndex = 12
        Me.chkWRKcdrSPVL.UseCompatibleTextRendering = True
        Me.chkWRKcdrSPVL.UseVisualStyleBackColor = True
        '
        'Label351
        '
        Me.Label351.AutoSize = True
        Me.Label351.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label351.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label351.Location = New System.Drawing.Point(6, 16)
        Me.Label351.Name = "Label351"
        Me.Label351.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label351.Size = New System.Drawing.Size(30, 17)
        Me.Label351.TabIndex = 0
        Me.Label351.Text = "Early"
        Me.Label351.UseCompatibleTextRendering = True
        '
        'Label352
        '
        Me.Label352.AutoSize = True
        Me.Label352.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label352.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label352.Location = New System.Drawing.Point(42, 16)
        Me.Label352.Name = "Label352"
        Me.Label352.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label352.Size = New System.Drawing.Size(26, 17)
        Me.Label352.TabIndex = 1
        Me.Label352.Text = "Late"
        Me.Label352.UseCompatibleTextRendering = True
        '
        'chkWRKcdrETCL
        '
        Me.chkWRKcdrETCL.AutoSize = True
        Me.chkWRKcdrETCL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrETCL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrETCL.Location = New System.Drawing.Point(48, 136)
        Me.chkWRKcdrETCL.Name = "chkWRKcdrETCL"
        Me.chkWRKcdrETCL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrETCL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrETCL.TabIndex = 6
        Me.chkWRKcdrETCL.UseCompatibleTextRendering = True
        Me.chkWRKcdrETCL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrACL
        '
        Me.chkWRKcdrACL.AutoSize = True
        Me.chkWRKcdrACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrACL.Location = New System.Drawing.Point(48, 116)
        Me.chkWRKcdrACL.Name = "chkWRKcdrACL"
        Me.chkWRKcdrACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrACL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrACL.TabIndex = 6
        Me.chkWRKcdrACL.UseCompatibleTextRendering = True
        Me.chkWRKcdrACL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrETCE
        '
        Me.chkWRKcdrETCE.AutoSize = True
        Me.chkWRKcdrETCE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrETCE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrETCE.Location = New System.Drawing.Point(14, 136)
        Me.chkWRKcdrETCE.Name = "chkWRKcdrETCE"
        Me.chkWRKcdrETCE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrETCE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrETCE.TabIndex = 5
        Me.chkWRKcdrETCE.UseCompatibleTextRendering = True
        Me.chkWRKcdrETCE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrEV2E
        '
        Me.chkWRKcdrEV2E.AutoSize = True
        Me.chkWRKcdrEV2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrEV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrEV2E.Location = New System.Drawing.Point(14, 56)
        Me.chkWRKcdrEV2E.Name = "chkWRKcdrEV2E"
        Me.chkWRKcdrEV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrEV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrEV2E.TabIndex = 2
        Me.chkWRKcdrEV2E.UseCompatibleTextRendering = True
        Me.chkWRKcdrEV2E.UseVisualStyleBackColor = True
        '
        'chkWRKcdrEVE
        '
        Me.chkWRKcdrEVE.AutoSize = True
        Me.chkWRKcdrEVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrEVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrEVE.Location = New System.Drawing.Point(14, 36)
        Me.chkWRKcdrEVE.Name = "chkWRKcdrEVE"
        Me.chkWRKcdrEVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrEVE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrEVE.TabIndex = 2
        Me.chkWRKcdrEVE.UseCompatibleTextRendering = True
        Me.chkWRKcdrEVE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrACE
        '
        Me.chkWRKcdrACE.AutoSize = True
        Me.chkWRKcdrACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrACE.Location = New System.Drawing.Point(14, 116)
        Me.chkWRKcdrACE.Name = "chkWRKcdrACE"
        Me.chkWRKcdrACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrACE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrACE.TabIndex = 5
        Me.chkWRKcdrACE.UseCompatibleTextRendering = True
        Me.chkWRKcdrACE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrEV2L
        '
        Me.chkWRKcdrEV2L.AutoSize = True
        Me.chkWRKcdrEV2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrEV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrEV2L.Location = New System.Drawing.Point(48, 56)
        Me.chkWRKcdrEV2L.Name = "chkWRKcdrEV2L"
        Me.chkWRKcdrEV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrEV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrEV2L.TabIndex = 3
        Me.chkWRKcdrEV2L.UseCompatibleTextRendering = True
        Me.chkWRKcdrEV2L.UseVisualStyleBackColor = True
        '
        'chkWRKcdrPV2
        '
        Me.chkWRKcdrPV2.AutoSize = True
        Me.chkWRKcdrPV2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrPV2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrPV2.Location = New System.Drawing.Point(30, 96)
        Me.chkWRKcdrPV2.Name = "chkWRKcdrPV2"
        Me.chkWRKcdrPV2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrPV2.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrPV2.TabIndex = 4
        Me.chkWRKcdrPV2.UseCompatibleTextRendering = True
        Me.chkWRKcdrPV2.UseVisualStyleBackColor = True
        '
        'chkWRKcdrPV
        '
        Me.chkWRKcdrPV.AutoSize = True
        Me.chkWRKcdrPV.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrPV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrPV.Location = New System.Drawing.Point(30, 76)
        Me.chkWRKcdrPV.Name = "chkWRKcdrPV"
        Me.chkWRKcdrPV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrPV.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrPV.TabIndex = 4
        Me.chkWRKcdrPV.UseCompatibleTextRendering = True
        Me.chkWRKcdrPV.UseVisualStyleBackColor = True
        '
        'chkWRKcdrEVL
        '
        Me.chkWRKcdrEVL.AutoSize = True
        Me.chkWRKcdrEVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrEVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrEVL.Location = New System.Drawing.Point(48, 36)
        Me.chkWRKcdrEVL.Name = "chkWRKcdrEVL"
        Me.chkWRKcdrEVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrEVL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrEVL.TabIndex = 3
        Me.chkWRKcdrEVL.UseCompatibleTextRendering = True
        Me.chkWRKcdrEVL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSV2E
        '
        Me.chkWRKcdrSV2E.AutoSize = True
        Me.chkWRKcdrSV2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSV2E.Location = New System.Drawing.Point(14, 216)
        Me.chkWRKcdrSV2E.Name = "chkWRKcdrSV2E"
        Me.chkWRKcdrSV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSV2E.TabIndex = 7
        Me.chkWRKcdrSV2E.UseCompatibleTextRendering = True
        Me.chkWRKcdrSV2E.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSVE
        '
        Me.chkWRKcdrSVE.AutoSize = True
        Me.chkWRKcdrSVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSVE.Location = New System.Drawing.Point(14, 196)
        Me.chkWRKcdrSVE.Name = "chkWRKcdrSVE"
        Me.chkWRKcdrSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSVE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSVE.TabIndex = 7
        Me.chkWRKcdrSVE.UseCompatibleTextRendering = True
        Me.chkWRKcdrSVE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSV2L
        '
        Me.chkWRKcdrSV2L.AutoSize = True
        Me.chkWRKcdrSV2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSV2L.Location = New System.Drawing.Point(48, 216)
        Me.chkWRKcdrSV2L.Name = "chkWRKcdrSV2L"
        Me.chkWRKcdrSV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSV2L.TabIndex = 8
        Me.chkWRKcdrSV2L.UseCompatibleTextRendering = True
        Me.chkWRKcdrSV2L.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSVL
        '
        Me.chkWRKcdrSVL.AutoSize = True
        Me.chkWRKcdrSVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSVL.Location = New System.Drawing.Point(48, 196)
        Me.chkWRKcdrSVL.Name = "chkWRKcdrSVL"
        Me.chkWRKcdrSVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSVL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSVL.TabIndex = 8
        Me.chkWRKcdrSVL.UseCompatibleTextRendering = True
        Me.chkWRKcdrSVL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrCV2E
        '
        Me.chkWRKcdrCV2E.AutoSize = True
        Me.chkWRKcdrCV2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrCV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrCV2E.Location = New System.Drawing.Point(14, 256)
        Me.chkWRKcdrCV2E.Name = "chkWRKcdrCV2E"
        Me.chkWRKcdrCV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrCV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrCV2E.TabIndex = 9
        Me.chkWRKcdrCV2E.UseCompatibleTextRendering = True
        Me.chkWRKcdrCV2E.UseVisualStyleBackColor = True
        '
        'chkWRKcdrCVE
        '
        Me.chkWRKcdrCVE.AutoSize = True
        Me.chkWRKcdrCVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrCVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrCVE.Location = New System.Drawing.Point(14, 236)
        Me.chkWRKcdrCVE.Name = "chkWRKcdrCVE"
        Me.chkWRKcdrCVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrCVE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrCVE.TabIndex = 9
        Me.chkWRKcdrCVE.UseCompatibleTextRendering = True
        Me.chkWRKcdrCVE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrCV2L
        '
        Me.chkWRKcdrCV2L.AutoSize = True
        Me.chkWRKcdrCV2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrCV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrCV2L.Location = New System.Drawing.Point(48, 256)
        Me.chkWRKcdrCV2L.Name = "chkWRKcdrCV2L"
        Me.chkWRKcdrCV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrCV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrCV2L.TabIndex = 10
        Me.chkWRKcdrCV2L.UseCompatibleTextRendering = True
        Me.chkWRKcdrCV2L.UseVisualStyleBackColor = True
        '
        'chkWRKcdrCVL
        '
        Me.chkWRKcdrCVL.AutoSize = True
        Me.chkWRKcdrCVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrCVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrCVL.Location = New System.Drawing.Point(48, 236)
        Me.chkWRKcdrCVL.Name = "chkWRKcdrCVL"
        Me.chkWRKcdrCVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrCVL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrCVL.TabIndex = 10
        Me.chkWRKcdrCVL.UseCompatibleTextRendering = True
        Me.chkWRKcdrCVL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSPIE
        '
        Me.chkWRKcdrSPIE.AutoSize = True
        Me.chkWRKcdrSPIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSPIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSPIE.Location = New System.Drawing.Point(14, 396)
        Me.chkWRKcdrSPIE.Name = "chkWRKcdrSPIE"
        Me.chkWRKcdrSPIE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSPIE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSPIE.TabIndex = 13
        Me.chkWRKcdrSPIE.UseCompatibleTextRendering = True
        Me.chkWRKcdrSPIE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSPIL
        '
        Me.chkWRKcdrSPIL.AutoSize = True
        Me.chkWRKcdrSPIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSPIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSPIL.Location = New System.Drawing.Point(48, 396)
        Me.chkWRKcdrSPIL.Name = "chkWRKcdrSPIL"
        Me.chkWRKcdrSPIL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSPIL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSPIL.TabIndex = 14
        Me.chkWRKcdrSPIL.UseCompatibleTextRendering = True
        Me.chkWRKcdrSPIL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrCPIE
        '
        Me.chkWRKcdrCPIE.AutoSize = True
        Me.chkWRKcdrCPIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrCPIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrCPIE.Location = New System.Drawing.Point(14, 416)
        Me.chkWRKcdrCPIE.Name = "chkWRKcdrCPIE"
        Me.chkWRKcdrCPIE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrCPIE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrCPIE.TabIndex = 15
        Me.chkWRKcdrCPIE.UseCompatibleTextRendering = True
        Me.chkWRKcdrCPIE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrCPIL
        '
        Me.chkWRKcdrCPIL.AutoSize = True
        Me.chkWRKcdrCPIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrCPIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrCPIL.Location = New System.Drawing.Point(48, 416)
        Me.chkWRKcdrCPIL.Name = "chkWRKcdrCPIL"
        Me.chkWRKcdrCPIL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrCPIL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrCPIL.TabIndex = 16
        Me.chkWRKcdrCPIL.UseCompatibleTextRendering = True
        Me.chkWRKcdrCPIL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrTCPIEACE
        '
        Me.chkWRKcdrTCPIEACE.AutoSize = True
        Me.chkWRKcdrTCPIEACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrTCPIEACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrTCPIEACE.Location = New System.Drawing.Point(14, 516)
        Me.chkWRKcdrTCPIEACE.Name = "chkWRKcdrTCPIEACE"
        Me.chkWRKcdrTCPIEACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrTCPIEACE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrTCPIEACE.TabIndex = 21
        Me.chkWRKcdrTCPIEACE.UseCompatibleTextRendering = True
        Me.chkWRKcdrTCPIEACE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrTCPIBACE
        '
        Me.chkWRKcdrTCPIBACE.AutoSize = True
        Me.chkWRKcdrTCPIBACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrTCPIBACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrTCPIBACE.Location = New System.Drawing.Point(14, 496)
        Me.chkWRKcdrTCPIBACE.Name = "chkWRKcdrTCPIBACE"
        Me.chkWRKcdrTCPIBACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrTCPIBACE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrTCPIBACE.TabIndex = 19
        Me.chkWRKcdrTCPIBACE.UseCompatibleTextRendering = True
        Me.chkWRKcdrTCPIBACE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrTCPIBACL
        '
        Me.chkWRKcdrTCPIBACL.AutoSize = True
        Me.chkWRKcdrTCPIBACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrTCPIBACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrTCPIBACL.Location = New System.Drawing.Point(48, 496)
        Me.chkWRKcdrTCPIBACL.Name = "chkWRKcdrTCPIBACL"
        Me.chkWRKcdrTCPIBACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrTCPIBACL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrTCPIBACL.TabIndex = 20
        Me.chkWRKcdrTCPIBACL.UseCompatibleTextRendering = True
        Me.chkWRKcdrTCPIBACL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrTCPIEACL
        '
        Me.chkWRKcdrTCPIEACL.AutoSize = True
        Me.chkWRKcdrTCPIEACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrTCPIEACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrTCPIEACL.Location = New System.Drawing.Point(48, 516)
        Me.chkWRKcdrTCPIEACL.Name = "chkWRKcdrTCPIEACL"
        Me.chkWRKcdrTCPIEACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrTCPIEACL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrTCPIEACL.TabIndex = 22
        Me.chkWRKcdrTCPIEACL.UseCompatibleTextRendering = True
        Me.chkWRKcdrTCPIEACL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSRIL
        '
        Me.chkWRKcdrSRIL.AutoSize = True
        Me.chkWRKcdrSRIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSRIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSRIL.Location = New System.Drawing.Point(48, 436)
        Me.chkWRKcdrSRIL.Name = "chkWRKcdrSRIL"
        Me.chkWRKcdrSRIL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSRIL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSRIL.TabIndex = 18
        Me.chkWRKcdrSRIL.UseCompatibleTextRendering = True
        Me.chkWRKcdrSRIL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSRIE
        '
        Me.chkWRKcdrSRIE.AutoSize = True
        Me.chkWRKcdrSRIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSRIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSRIE.Location = New System.Drawing.Point(14, 436)
        Me.chkWRKcdrSRIE.Name = "chkWRKcdrSRIE"
        Me.chkWRKcdrSRIE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSRIE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSRIE.TabIndex = 17
        Me.chkWRKcdrSRIE.UseCompatibleTextRendering = True
        Me.chkWRKcdrSRIE.UseVisualStyleBackColor = True
        '
        'Frame47
        '
        Me.Frame47.Controls.Add(Me.chkQTYcdrSPV2E)
        Me.Frame47.Controls.Add(Me.chkQTYcdrSPVE)
        Me.Frame47.Controls.Add(Me.chkQTYcdrSPV2L)
        Me.Frame47.Controls.Add(Me.chkQTYcdrSPVL)
        Me.Frame47.Controls.Add(Me.Label355)
        Me.Frame47.Controls.Add(Me.Label356)
        Me.Frame47.Controls.Add(Me.chkQTYcdrETCL)
        Me.Frame47.Controls.Add(Me.chkQTYcdrACL)
        Me.Frame47.Controls.Add(Me.chkQTYcdrEV2E)
        Me.Frame47.Controls.Add(Me.chkQTYcdrEVE)
        Me.Frame47.Controls.Add(Me.chkQTYcdrETCE)
        Me.Frame47.Controls.Add(Me.chkQTYcdrACE)
        Me.Frame47.Controls.Add(Me.chkQTYcdrEV2L)
        Me.Frame47.Controls.Add(Me.chkQTYcdrPV2)
        Me.Frame47.Controls.Add(Me.chkQTYcdrPV)
        Me.Frame47.Controls.Add(Me.chkQTYcdrEVL)
        Me.Frame47.Controls.Add(Me.chkQTYcdrSV2E)
        Me.Frame47.Controls.Add(Me.chkQTYcdrSVE)
        Me.Frame47.Controls.Add(Me.chkQTYcdrSV2L)
        Me.Frame47.Controls.Add(Me.chkQTYcdrSVL)
        Me.Frame47.Controls.Add(Me.chkQTYcdrCV2E)
        Me.Frame47.Controls.Add(Me.chkQTYcdrCVE)
        Me.Frame47.Controls.Add(Me.chkQTYcdrCV2L)
        Me.Frame47.Controls.Add(Me.chkQTYcdrCVL)
        Me.Frame47.Controls.Add(Me.chkQTYcdrSPIE)
        Me.Frame47.Controls.Add(Me.chkQTYcdrSPIL)
        Me.Frame47.Controls.Add(Me.chkQTYcdrCPIE)
        Me.Frame47.Controls.Add(Me.chkQTYcdrCPIL)
        Me.Frame47.Controls.Add(Me.chkQTYcdrTCPIEACE)
        Me.Frame47.Controls.Add(Me.chkQTYcdrTCPIBACE)
        Me.Frame47.Controls.Add(Me.chkQTYcdrTCPIBACL)
        Me.Frame47.Controls.Add(Me.chkQTYcdrTCPIEACL)
        Me.Frame47.Controls.Add(Me.chkQTYcdrSRIL)
        Me.Frame47.Controls.Add(Me.chkQTYcdrSRIE)
        Me.Frame47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame47.Location = New System.Drawing.Point(257, 19)
        Me.Frame47.Name = "Frame47"
        Me.Frame47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame47.Size = New System.Drawing.Size(78, 543)
        Me.Frame47.TabIndex = 21
        Me.Frame47.TabStop = False
        Me.Frame47.Text = "Quantitiy"
        Me.Frame47.UseCompatibleTextRendering = True
        '
        'chkQTYcdrSPV2E
        '
        Me.chkQTYcdrSPV2E.AutoSize = True
        Me.chkQTYcdrSPV2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSPV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSPV2E.Location = New System.Drawing.Point(14, 296)
        Me.chkQTYcdrSPV2E.Name = "chkQTYcdrSPV2E"
        Me.chkQTYcdrSPV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSPV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSPV2E.TabIndex = 11
        Me.chkQTYcdrSPV2E.UseCompatibleTextRendering = True
        Me.chkQTYcdrSPV2E.UseVisualStyleBackColor = True
        '
        'chkQTYcdrSPVE
        '
        Me.chkQTYcdrSPVE.AutoSize = True
        Me.chkQTYcdrSPVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSPVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSPVE.Location = New System.Drawing.Point(14, 276)
        Me.chkQTYcdrSPVE.Name = "chkQTYcdrSPVE"
        Me.chkQTYcdrSPVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSPVE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSPVE.TabIndex = 11
        Me.chkQTYcdrSPVE.UseCompatibleTextRendering = True
        Me.chkQTYcdrSPVE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrSPV2L
        '
        Me.chkQTYcdrSPV2L.AutoSize = True
        Me.chkQTYcdrSPV2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSPV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSPV2L.Location = New System.Drawing.Point(48, 296)
        Me.chkQTYcdrSPV2L.Name = "chkQTYcdrSPV2L"
        Me.chkQTYcdrSPV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSPV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSPV2L.TabIndex = 12
        Me.chkQTYcdrSPV2L.UseCompatibleTextRendering = True
        Me.chkQTYcdrSPV2L.UseVisualStyleBackColor = True
        '
        'chkQTYcdrSPVL
        '
        Me.chkQTYcdrSPVL.AutoSize = True
        Me.chkQTYcdrSPVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSPVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSPVL.Location = New System.Drawing.Point(48, 276)
        Me.chkQTYcdrSPVL.Name = "chkQTYcdrSPVL"
        Me.chkQTYcdrSPVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSPVL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSPVL.TabIndex = 12
        Me.chkQTYcdrSPVL.UseCompatibleTextRendering = True
        Me.chkQTYcdrSPVL.UseVisualStyleBackColor = True
        '
        'Label355
        '
        Me.Label355.AutoSize = True
        Me.Label355.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label355.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label355.Location = New System.Drawing.Point(6, 16)
        Me.Label355.Name = "Label355"
        Me.Label355.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label355.Size = New System.Drawing.Size(30, 17)
        Me.Label355.TabIndex = 0
        Me.Label355.Text = "Early"
        Me.Label355.UseCompatibleTextRendering = True
        '
        'Label356
        '
        Me.Label356.AutoSize = True
        Me.Label356.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label356.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label356.Location = New System.Drawing.Point(42, 16)
        Me.Label356.Name = "Label356"
        Me.Label356.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label356.Size = New System.Drawing.Size(26, 17)
        Me.Label356.TabIndex = 1
        Me.Label356.Text = "Late"
        Me.Label356.UseCompatibleTextRendering = True
        '
        'chkQTYcdrETCL
        '
        Me.chkQTYcdrETCL.AutoSize = True
        Me.chkQTYcdrETCL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrETCL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrETCL.Location = New System.Drawing.Point(48, 136)
        Me.chkQTYcdrETCL.Name = "chkQTYcdrETCL"
        Me.chkQTYcdrETCL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrETCL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrETCL.TabIndex = 6
        Me.chkQTYcdrETCL.UseCompatibleTextRendering = True
        Me.chkQTYcdrETCL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrACL
        '
        Me.chkQTYcdrACL.AutoSize = True
        Me.chkQTYcdrACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrACL.Location = New System.Drawing.Point(48, 116)
        Me.chkQTYcdrACL.Name = "chkQTYcdrACL"
        Me.chkQTYcdrACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrACL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrACL.TabIndex = 6
        Me.chkQTYcdrACL.UseCompatibleTextRendering = True
        Me.chkQTYcdrACL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrEV2E
        '
        Me.chkQTYcdrEV2E.AutoSize = True
        Me.chkQTYcdrEV2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrEV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrEV2E.Location = New System.Drawing.Point(14, 56)
        Me.chkQTYcdrEV2E.Name = "chkQTYcdrEV2E"
        Me.chkQTYcdrEV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrEV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrEV2E.TabIndex = 2
        Me.chkQTYcdrEV2E.UseCompatibleTextRendering = True
        Me.chkQTYcdrEV2E.UseVisualStyleBackColor = True
        '
        'chkQTYcdrEVE
        '
        Me.chkQTYcdrEVE.AutoSize = True
        Me.chkQTYcdrEVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrEVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrEVE.Location = New System.Drawing.Point(14, 36)
        Me.chkQTYcdrEVE.Name = "chkQTYcdrEVE"
        Me.chkQTYcdrEVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrEVE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrEVE.TabIndex = 2
        Me.chkQTYcdrEVE.UseCompatibleTextRendering = True
        Me.chkQTYcdrEVE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrETCE
        '
        Me.chkQTYcdrETCE.AutoSize = True
        Me.chkQTYcdrETCE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrETCE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrETCE.Location = New System.Drawing.Point(14, 136)
        Me.chkQTYcdrETCE.Name = "chkQTYcdrETCE"
        Me.chkQTYcdrETCE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrETCE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrETCE.TabIndex = 5
        Me.chkQTYcdrETCE.UseCompatibleTextRendering = True
        Me.chkQTYcdrETCE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrACE
        '
        Me.chkQTYcdrACE.AutoSize = True
        Me.chkQTYcdrACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrACE.Location = New System.Drawing.Point(14, 116)
        Me.chkQTYcdrACE.Name = "chkQTYcdrACE"
        Me.chkQTYcdrACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrACE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrACE.TabIndex = 5
        Me.chkQTYcdrACE.UseCompatibleTextRendering = True
        Me.chkQTYcdrACE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrEV2L
        '
        Me.chkQTYcdrEV2L.AutoSize = True
        Me.chkQTYcdrEV2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrEV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrEV2L.Location = New System.Drawing.Point(48, 56)
        Me.chkQTYcdrEV2L.Name = "chkQTYcdrEV2L"
        Me.chkQTYcdrEV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrEV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrEV2L.TabIndex = 3
        Me.chkQTYcdrEV2L.UseCompatibleTextRendering = True
        Me.chkQTYcdrEV2L.UseVisualStyleBackColor = True
        '
        'chkQTYcdrPV2
        '
        Me.chkQTYcdrPV2.AutoSize = True
        Me.chkQTYcdrPV2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrPV2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrPV2.Location = New System.Drawing.Point(30, 96)
        Me.chkQTYcdrPV2.Name = "chkQTYcdrPV2"
        Me.chkQTYcdrPV2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrPV2.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrPV2.TabIndex = 4
        Me.chkQTYcdrPV2.UseCompatibleTextRendering = True
        Me.chkQTYcdrPV2.UseVisualStyleBackColor = True
        '
        'chkQTYcdrPV
        '
        Me.chkQTYcdrPV.AutoSize = True
        Me.chkQTYcdrPV.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrPV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrPV.Location = New System.Drawing.Point(30, 76)
        Me.chkQTYcdrPV.Name = "chkQTYcdrPV"
        Me.chkQTYcdrPV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrPV.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrPV.TabIndex = 4
        Me.chkQTYcdrPV.UseCompatibleTextRendering = True
        Me.chkQTYcdrPV.UseVisualStyleBackColor = True
        '
        'chkQTYcdrEVL
        '
        Me.chkQTYcdrEVL.AutoSize = True
        Me.chkQTYcdrEVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrEVL.ForeColor = System.Drawing.SystemColors.ControlText
	End Sub

End Class
