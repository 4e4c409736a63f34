Partial Class ProjectManagementReports
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'chkCSTcdrPV
        '
        Me.chkCSTcdrPV.Location = New System.Drawing.Point(30, 56)
        Me.chkCSTcdrPV.Name = "chkCSTcdrPV"
        Me.chkCSTcdrPV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrPV.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrPV.TabIndex = 4
        Me.chkCSTcdrPV.UseCompatibleTextRendering = True
        Me.chkCSTcdrPV.UseVisualStyleBackColor = True
        '
        'chkCSTcdrEVL
        '
        Me.chkCSTcdrEVL.AutoSize = True
        Me.chkCSTcdrEVL.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrEVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrEVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrEVL.Location = New System.Drawing.Point(52, 36)
        Me.chkCSTcdrEVL.Name = "chkCSTcdrEVL"
        Me.chkCSTcdrEVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrEVL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrEVL.TabIndex = 3
        Me.chkCSTcdrEVL.UseCompatibleTextRendering = True
        Me.chkCSTcdrEVL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrMres
        '
        Me.chkCSTcdrMres.AutoSize = True
        Me.chkCSTcdrMres.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrMres.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrMres.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrMres.Location = New System.Drawing.Point(30, 516)
        Me.chkCSTcdrMres.Name = "chkCSTcdrMres"
        Me.chkCSTcdrMres.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrMres.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrMres.TabIndex = 41
        Me.chkCSTcdrMres.UseCompatibleTextRendering = True
        Me.chkCSTcdrMres.UseVisualStyleBackColor = True
        '
        'chkCSTcdrPCOM
        '
        Me.chkCSTcdrPCOM.AutoSize = True
        Me.chkCSTcdrPCOM.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrPCOM.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrPCOM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrPCOM.Location = New System.Drawing.Point(30, 476)
        Me.chkCSTcdrPCOM.Name = "chkCSTcdrPCOM"
        Me.chkCSTcdrPCOM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrPCOM.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrPCOM.TabIndex = 41
        Me.chkCSTcdrPCOM.UseCompatibleTextRendering = True
        Me.chkCSTcdrPCOM.UseVisualStyleBackColor = True
        '
        'chkCSTcdrPctVAC
        '
        Me.chkCSTcdrPctVAC.AutoSize = True
        Me.chkCSTcdrPctVAC.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrPctVAC.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrPctVAC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrPctVAC.Location = New System.Drawing.Point(30, 436)
        Me.chkCSTcdrPctVAC.Name = "chkCSTcdrPctVAC"
        Me.chkCSTcdrPctVAC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrPctVAC.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrPctVAC.TabIndex = 39
        Me.chkCSTcdrPctVAC.UseCompatibleTextRendering = True
        Me.chkCSTcdrPctVAC.UseVisualStyleBackColor = True
        '
        'chkCSTcdrACOM
        '
        Me.chkCSTcdrACOM.AutoSize = True
        Me.chkCSTcdrACOM.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrACOM.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrACOM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrACOM.Location = New System.Drawing.Point(30, 456)
        Me.chkCSTcdrACOM.Name = "chkCSTcdrACOM"
        Me.chkCSTcdrACOM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrACOM.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrACOM.TabIndex = 40
        Me.chkCSTcdrACOM.UseCompatibleTextRendering = True
        Me.chkCSTcdrACOM.UseVisualStyleBackColor = True
        '
        'chkCSTcdrVAC
        '
        Me.chkCSTcdrVAC.AutoSize = True
        Me.chkCSTcdrVAC.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrVAC.Checked = True
        Me.chkCSTcdrVAC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTcdrVAC.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrVAC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrVAC.Location = New System.Drawing.Point(30, 416)
        Me.chkCSTcdrVAC.Name = "chkCSTcdrVAC"
        Me.chkCSTcdrVAC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrVAC.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrVAC.TabIndex = 38
        Me.chkCSTcdrVAC.UseCompatibleTextRendering = True
        Me.chkCSTcdrVAC.UseVisualStyleBackColor = True
        '
        'chkSPcdrPSP
        '
        Me.chkSPcdrPSP.AutoSize = True
        Me.chkSPcdrPSP.BackColor = System.Drawing.Color.Transparent
        Me.chkSPcdrPSP.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrPSP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrPSP.Location = New System.Drawing.Point(30, 96)
        Me.chkSPcdrPSP.Name = "chkSPcdrPSP"
        Me.chkSPcdrPSP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPcdrPSP.Size = New System.Drawing.Size(15, 14)
        Me.chkSPcdrPSP.TabIndex = 7
        Me.chkSPcdrPSP.UseCompatibleTextRendering = True
        Me.chkSPcdrPSP.UseVisualStyleBackColor = True
        '
        'chkSPcdrESPL
        '
        Me.chkSPcdrESPL.AutoSize = True
        Me.chkSPcdrESPL.BackColor = System.Drawing.Color.Transparent
        Me.chkSPcdrESPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrESPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrESPL.Location = New System.Drawing.Point(52, 116)
        Me.chkSPcdrESPL.Name = "chkSPcdrESPL"
        Me.chkSPcdrESPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPcdrESPL.Size = New System.Drawing.Size(15, 14)
        Me.chkSPcdrESPL.TabIndex = 9
        Me.chkSPcdrESPL.UseCompatibleTextRendering = True
        Me.chkSPcdrESPL.UseVisualStyleBackColor = True
        '
        'chkSPcdrESPE
        '
        Me.chkSPcdrESPE.AutoSize = True
        Me.chkSPcdrESPE.BackColor = System.Drawing.Color.Transparent
        Me.chkSPcdrESPE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrESPE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrESPE.Location = New System.Drawing.Point(12, 116)
        Me.chkSPcdrESPE.Name = "chkSPcdrESPE"
        Me.chkSPcdrESPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPcdrESPE.Size = New System.Drawing.Size(15, 14)
        Me.chkSPcdrESPE.TabIndex = 8
        Me.chkSPcdrESPE.UseCompatibleTextRendering = True
        Me.chkSPcdrESPE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSVE
        '
        Me.chkCSTcdrSVE.AutoSize = True
        Me.chkCSTcdrSVE.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrSVE.Checked = True
        Me.chkCSTcdrSVE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTcdrSVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSVE.Location = New System.Drawing.Point(12, 136)
        Me.chkCSTcdrSVE.Name = "chkCSTcdrSVE"
        Me.chkCSTcdrSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSVE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSVE.TabIndex = 10
        Me.chkCSTcdrSVE.UseCompatibleTextRendering = True
        Me.chkCSTcdrSVE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSVL
        '
        Me.chkCSTcdrSVL.AutoSize = True
        Me.chkCSTcdrSVL.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrSVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSVL.Location = New System.Drawing.Point(52, 136)
        Me.chkCSTcdrSVL.Name = "chkCSTcdrSVL"
        Me.chkCSTcdrSVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSVL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSVL.TabIndex = 11
        Me.chkCSTcdrSVL.UseCompatibleTextRendering = True
        Me.chkCSTcdrSVL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrCVE
        '
        Me.chkCSTcdrCVE.AutoSize = True
        Me.chkCSTcdrCVE.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrCVE.Checked = True
        Me.chkCSTcdrCVE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTcdrCVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrCVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrCVE.Location = New System.Drawing.Point(12, 156)
        Me.chkCSTcdrCVE.Name = "chkCSTcdrCVE"
        Me.chkCSTcdrCVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrCVE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrCVE.TabIndex = 12
        Me.chkCSTcdrCVE.UseCompatibleTextRendering = True
        Me.chkCSTcdrCVE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrCVL
        '
        Me.chkCSTcdrCVL.AutoSize = True
        Me.chkCSTcdrCVL.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrCVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrCVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrCVL.Location = New System.Drawing.Point(52, 156)
        Me.chkCSTcdrCVL.Name = "chkCSTcdrCVL"
        Me.chkCSTcdrCVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrCVL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrCVL.TabIndex = 13
        Me.chkCSTcdrCVL.UseCompatibleTextRendering = True
        Me.chkCSTcdrCVL.UseVisualStyleBackColor = True
        '
        'chkspcdrPE
        '
        Me.chkspcdrPE.AutoSize = True
        Me.chkspcdrPE.BackColor = System.Drawing.Color.Transparent
        Me.chkspcdrPE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkspcdrPE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkspcdrPE.Location = New System.Drawing.Point(12, 196)
        Me.chkspcdrPE.Name = "chkspcdrPE"
        Me.chkspcdrPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkspcdrPE.Size = New System.Drawing.Size(15, 14)
        Me.chkspcdrPE.TabIndex = 16
        Me.chkspcdrPE.UseCompatibleTextRendering = True
        Me.chkspcdrPE.UseVisualStyleBackColor = True
        '
        'chkspcdrPL
        '
        Me.chkspcdrPL.AutoSize = True
        Me.chkspcdrPL.BackColor = System.Drawing.Color.Transparent
        Me.chkspcdrPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkspcdrPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkspcdrPL.Location = New System.Drawing.Point(52, 196)
        Me.chkspcdrPL.Name = "chkspcdrPL"
        Me.chkspcdrPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkspcdrPL.Size = New System.Drawing.Size(15, 14)
        Me.chkspcdrPL.TabIndex = 17
        Me.chkspcdrPL.UseCompatibleTextRendering = True
        Me.chkspcdrPL.UseVisualStyleBackColor = True
        '
        'chkspcdrPPE
        '
        Me.chkspcdrPPE.AutoSize = True
        Me.chkspcdrPPE.BackColor = System.Drawing.Color.Transparent
        Me.chkspcdrPPE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkspcdrPPE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkspcdrPPE.Location = New System.Drawing.Point(12, 216)
        Me.chkspcdrPPE.Name = "chkspcdrPPE"
        Me.chkspcdrPPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkspcdrPPE.Size = New System.Drawing.Size(15, 14)
        Me.chkspcdrPPE.TabIndex = 18
        Me.chkspcdrPPE.UseCompatibleTextRendering = True
        Me.chkspcdrPPE.UseVisualStyleBackColor = True
        '
        'chkSPcdrSPSVL
        '
        Me.chkSPcdrSPSVL.AutoSize = True
        Me.chkSPcdrSPSVL.BackColor = System.Drawing.Color.Transparent
        Me.chkSPcdrSPSVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrSPSVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrSPSVL.Location = New System.Drawing.Point(52, 236)
        Me.chkSPcdrSPSVL.Name = "chkSPcdrSPSVL"
        Me.chkSPcdrSPSVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPcdrSPSVL.Size = New System.Drawing.Size(15, 14)
        Me.chkSPcdrSPSVL.TabIndex = 21
        Me.chkSPcdrSPSVL.UseCompatibleTextRendering = True
        Me.chkSPcdrSPSVL.UseVisualStyleBackColor = True
        '
        'chkSPcdrPVARE
        '
        Me.chkSPcdrPVARE.AutoSize = True
        Me.chkSPcdrPVARE.BackColor = System.Drawing.Color.Transparent
        Me.chkSPcdrPVARE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrPVARE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrPVARE.Location = New System.Drawing.Point(12, 256)
        Me.chkSPcdrPVARE.Name = "chkSPcdrPVARE"
        Me.chkSPcdrPVARE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPcdrPVARE.Size = New System.Drawing.Size(15, 14)
        Me.chkSPcdrPVARE.TabIndex = 22
        Me.chkSPcdrPVARE.UseCompatibleTextRendering = True
        Me.chkSPcdrPVARE.UseVisualStyleBackColor = True
        '
        'chkSPcdrPVARL
        '
        Me.chkSPcdrPVARL.AutoSize = True
        Me.chkSPcdrPVARL.BackColor = System.Drawing.Color.Transparent
        Me.chkSPcdrPVARL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrPVARL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrPVARL.Location = New System.Drawing.Point(52, 256)
        Me.chkSPcdrPVARL.Name = "chkSPcdrPVARL"
        Me.chkSPcdrPVARL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPcdrPVARL.Size = New System.Drawing.Size(15, 14)
        Me.chkSPcdrPVARL.TabIndex = 23
        Me.chkSPcdrPVARL.UseCompatibleTextRendering = True
        Me.chkSPcdrPVARL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSPIE
        '
        Me.chkCSTcdrSPIE.AutoSize = True
        Me.chkCSTcdrSPIE.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrSPIE.Checked = True
        Me.chkCSTcdrSPIE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTcdrSPIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSPIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSPIE.Location = New System.Drawing.Point(12, 276)
        Me.chkCSTcdrSPIE.Name = "chkCSTcdrSPIE"
        Me.chkCSTcdrSPIE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSPIE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSPIE.TabIndex = 24
        Me.chkCSTcdrSPIE.UseCompatibleTextRendering = True
        Me.chkCSTcdrSPIE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSPIL
        '
        Me.chkCSTcdrSPIL.AutoSize = True
        Me.chkCSTcdrSPIL.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrSPIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSPIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSPIL.Location = New System.Drawing.Point(52, 276)
        Me.chkCSTcdrSPIL.Name = "chkCSTcdrSPIL"
        Me.chkCSTcdrSPIL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSPIL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSPIL.TabIndex = 25
        Me.chkCSTcdrSPIL.UseCompatibleTextRendering = True
        Me.chkCSTcdrSPIL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrCPIE
        '
        Me.chkCSTcdrCPIE.AutoSize = True
        Me.chkCSTcdrCPIE.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrCPIE.Checked = True
        Me.chkCSTcdrCPIE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTcdrCPIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrCPIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrCPIE.Location = New System.Drawing.Point(12, 296)
        Me.chkCSTcdrCPIE.Name = "chkCSTcdrCPIE"
        Me.chkCSTcdrCPIE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrCPIE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrCPIE.TabIndex = 26
        Me.chkCSTcdrCPIE.UseCompatibleTextRendering = True
        Me.chkCSTcdrCPIE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrCPIL
        '
        Me.chkCSTcdrCPIL.AutoSize = True
        Me.chkCSTcdrCPIL.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrCPIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrCPIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrCPIL.Location = New System.Drawing.Point(52, 296)
        Me.chkCSTcdrCPIL.Name = "chkCSTcdrCPIL"
        Me.chkCSTcdrCPIL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrCPIL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrCPIL.TabIndex = 27
        Me.chkCSTcdrCPIL.UseCompatibleTextRendering = True
        Me.chkCSTcdrCPIL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSRIE
        '
        Me.chkCSTcdrSRIE.AutoSize = True
        Me.chkCSTcdrSRIE.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrSRIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSRIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSRIE.Location = New System.Drawing.Point(12, 316)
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
        Me.chkCSTcdrSRIL.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrSRIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSRIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSRIL.Location = New System.Drawing.Point(52, 316)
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
        Me.chkSPcdrSPSPIE.BackColor = System.Drawing.Color.Transparent
        Me.chkSPcdrSPSPIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrSPSPIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrSPSPIE.Location = New System.Drawing.Point(12, 336)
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
        Me.chkSPcdrSPSPIL.BackColor = System.Drawing.Color.Transparent
        Me.chkSPcdrSPSPIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrSPSPIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrSPSPIL.Location = New System.Drawing.Point(52, 336)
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
        Me.chkSPcdrPPIE.BackColor = System.Drawing.Color.Transparent
        Me.chkSPcdrPPIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrPPIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrPPIE.Location = New System.Drawing.Point(12, 356)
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
        Me.chkSPcdrPPIL.BackColor = System.Drawing.Color.Transparent
        Me.chkSPcdrPPIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrPPIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrPPIL.Location = New System.Drawing.Point(52, 356)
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
        Me.chkCSTcdrTCPIBACE.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrTCPIBACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrTCPIBACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrTCPIBACE.Location = New System.Drawing.Point(12, 376)
        Me.chkCSTcdrTCPIBACE.Name = "chkCSTcdrTCPIBACE"
        Me.chkCSTcdrTCPIBACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrTCPIBACE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrTCPIBACE.TabIndex = 34
        Me.chkCSTcdrTCPIBACE.UseCompatibleTextRendering = True
        Me.chkCSTcdrTCPIBACE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrBACorig
        '
        Me.chkCSTcdrBACorig.AutoSize = True
        Me.chkCSTcdrBACorig.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrBACorig.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrBACorig.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrBACorig.Location = New System.Drawing.Point(30, 576)
        Me.chkCSTcdrBACorig.Name = "chkCSTcdrBACorig"
        Me.chkCSTcdrBACorig.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrBACorig.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrBACorig.TabIndex = 42
        Me.chkCSTcdrBACorig.UseCompatibleTextRendering = True
        Me.chkCSTcdrBACorig.UseVisualStyleBackColor = True
        '
        'chkCSTcdrAV
        '
        Me.chkCSTcdrAV.AutoSize = True
        Me.chkCSTcdrAV.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrAV.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrAV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrAV.Location = New System.Drawing.Point(30, 556)
        Me.chkCSTcdrAV.Name = "chkCSTcdrAV"
        Me.chkCSTcdrAV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrAV.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrAV.TabIndex = 42
        Me.chkCSTcdrAV.UseCompatibleTextRendering = True
        Me.chkCSTcdrAV.UseVisualStyleBackColor = True
        '
        'chkCSTcdrRMR3E
        '
        Me.chkCSTcdrRMR3E.AutoSize = True
        Me.chkCSTcdrRMR3E.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrRMR3E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrRMR3E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrRMR3E.Location = New System.Drawing.Point(12, 536)
        Me.chkCSTcdrRMR3E.Name = "chkCSTcdrRMR3E"
        Me.chkCSTcdrRMR3E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrRMR3E.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrRMR3E.TabIndex = 42
        Me.chkCSTcdrRMR3E.UseCompatibleTextRendering = True
        Me.chkCSTcdrRMR3E.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSCOM_E
        '
        Me.chkCSTcdrSCOM_E.AutoSize = True
        Me.chkCSTcdrSCOM_E.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrSCOM_E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSCOM_E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSCOM_E.Location = New System.Drawing.Point(12, 496)
        Me.chkCSTcdrSCOM_E.Name = "chkCSTcdrSCOM_E"
        Me.chkCSTcdrSCOM_E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSCOM_E.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSCOM_E.TabIndex = 42
        Me.chkCSTcdrSCOM_E.UseCompatibleTextRendering = True
        Me.chkCSTcdrSCOM_E.UseVisualStyleBackColor = True
        '
        'chkCSTcdrTCPIEACE
        '
        Me.chkCSTcdrTCPIEACE.AutoSize = True
        Me.chkCSTcdrTCPIEACE.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrTCPIEACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrTCPIEACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrTCPIEACE.Location = New System.Drawing.Point(12, 396)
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
        Me.chkspcdrPPL.BackColor = System.Drawing.Color.Transparent
        Me.chkspcdrPPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkspcdrPPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkspcdrPPL.Location = New System.Drawing.Point(52, 216)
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
        Me.chkCSTcdrTCPIBACL.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrTCPIBACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrTCPIBACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrTCPIBACL.Location = New System.Drawing.Point(52, 376)
        Me.chkCSTcdrTCPIBACL.Name = "chkCSTcdrTCPIBACL"
        Me.chkCSTcdrTCPIBACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrTCPIBACL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrTCPIBACL.TabIndex = 35
        Me.chkCSTcdrTCPIBACL.UseCompatibleTextRendering = True
        Me.chkCSTcdrTCPIBACL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrRMR3L
        '
        Me.chkCSTcdrRMR3L.AutoSize = True
        Me.chkCSTcdrRMR3L.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrRMR3L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrRMR3L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrRMR3L.Location = New System.Drawing.Point(52, 536)
        Me.chkCSTcdrRMR3L.Name = "chkCSTcdrRMR3L"
        Me.chkCSTcdrRMR3L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrRMR3L.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrRMR3L.TabIndex = 43
        Me.chkCSTcdrRMR3L.UseCompatibleTextRendering = True
        Me.chkCSTcdrRMR3L.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSCOM_L
        '
        Me.chkCSTcdrSCOM_L.AutoSize = True
        Me.chkCSTcdrSCOM_L.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrSCOM_L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSCOM_L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSCOM_L.Location = New System.Drawing.Point(52, 496)
        Me.chkCSTcdrSCOM_L.Name = "chkCSTcdrSCOM_L"
        Me.chkCSTcdrSCOM_L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSCOM_L.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSCOM_L.TabIndex = 43
        Me.chkCSTcdrSCOM_L.UseCompatibleTextRendering = True
        Me.chkCSTcdrSCOM_L.UseVisualStyleBackColor = True
        '
        'chkCSTcdrTCPIEACL
        '
        Me.chkCSTcdrTCPIEACL.AutoSize = True
        Me.chkCSTcdrTCPIEACL.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrTCPIEACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrTCPIEACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrTCPIEACL.Location = New System.Drawing.Point(52, 396)
        Me.chkCSTcdrTCPIEACL.Name = "chkCSTcdrTCPIEACL"
        Me.chkCSTcdrTCPIEACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrTCPIEACL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrTCPIEACL.TabIndex = 37
        Me.chkCSTcdrTCPIEACL.UseCompatibleTextRendering = True
        Me.chkCSTcdrTCPIEACL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSPVE
        '
        Me.chkCSTcdrSPVE.AutoSize = True
        Me.chkCSTcdrSPVE.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrSPVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSPVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSPVE.Location = New System.Drawing.Point(12, 176)
        Me.chkCSTcdrSPVE.Name = "chkCSTcdrSPVE"
        Me.chkCSTcdrSPVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSPVE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSPVE.TabIndex = 14
        Me.chkCSTcdrSPVE.UseCompatibleTextRendering = True
        Me.chkCSTcdrSPVE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSPVL
        '
        Me.chkCSTcdrSPVL.AutoSize = True
        Me.chkCSTcdrSPVL.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrSPVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSPVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSPVL.Location = New System.Drawing.Point(52, 176)
        Me.chkCSTcdrSPVL.Name = "chkCSTcdrSPVL"
        Me.chkCSTcdrSPVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSPVL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSPVL.TabIndex = 15
        Me.chkCSTcdrSPVL.UseCompatibleTextRendering = True
        Me.chkCSTcdrSPVL.UseVisualStyleBackColor = True
        '
        'Label334
        '
        Me.Label334.AutoSize = True
        Me.Label334.BackColor = System.Drawing.Color.Transparent
        Me.Label334.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label334.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label334.Location = New System.Drawing.Point(6, 16)
        Me.Label334.Name = "Label334"
        Me.Label334.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label334.Size = New System.Drawing.Size(30, 17)
        Me.Label334.TabIndex = 0
        Me.Label334.Text = "Early"
        Me.Label334.UseCompatibleTextRendering = True
        '
        'Label335
        '
        Me.Label335.AutoSize = True
        Me.Label335.BackColor = System.Drawing.Color.Transparent
        Me.Label335.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label335.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label335.Location = New System.Drawing.Point(46, 16)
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
        Me.Label340.BackColor = System.Drawing.Color.Transparent
        Me.Label340.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label340.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label340.Location = New System.Drawing.Point(6, 135)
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
        Me.Label345.BackColor = System.Drawing.Color.Transparent
        Me.Label345.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label345.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label345.Location = New System.Drawing.Point(6, 255)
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
        Me.Label346.BackColor = System.Drawing.Color.Transparent
        Me.Label346.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label346.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label346.Location = New System.Drawing.Point(6, 235)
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
        Me.Label347.BackColor = System.Drawing.Color.Transparent
        Me.Label347.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label347.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label347.Location = New System.Drawing.Point(6, 215)
        Me.Label347.Name = "Label347"
        Me.Label347.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label347.Size = New System.Drawing.Size(12, 17)
        Me.Label347.TabIndex = 8
        Me.Label347.Text = "P"
        Me.Label347.UseCompatibleTextRendering = True
        '
        'Label349
        '
        Me.Label349.AutoSize = True
        Me.Label349.BackColor = System.Drawing.Color.Transparent
        Me.Label349.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label349.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label349.Location = New System.Drawing.Point(6, 155)
        Me.Label349.Name = "Label349"
        Me.Label349.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label349.Size = New System.Drawing.Size(19, 17)
        Me.Label349.TabIndex = 5
        Me.Label349.Text = "SV"
        Me.Label349.UseCompatibleTextRendering = True
        '
        'Frame46
        '
        Me.Frame46.BackColor = System.Drawing.Color.Transparent
        Me.Frame46.Controls.Add(Me.chkWRKcdrSPVE)
        Me.Frame46.Controls.Add(Me.chkWRKcdrSPVL)
        Me.Frame46.Controls.Add(Me.chkWRKcdrACL)
        Me.Frame46.Controls.Add(Me.chkWRKcdrEVE)
        Me.Frame46.Controls.Add(Me.chkWRKcdrACE)
        Me.Frame46.Controls.Add(Me.chkWRKcdrPCOM)
        Me.Frame46.Controls.Add(Me.chkWRKcdrACOM)
        Me.Frame46.Controls.Add(Me.chkWRKcdrPctVAC)
        Me.Frame46.Controls.Add(Me.chkWRKcdrVAC)
        Me.Frame46.Controls.Add(Me.chkWRKcdrPV)
        Me.Frame46.Controls.Add(Me.chkWRKcdrEVL)
        Me.Frame46.Controls.Add(Me.chkWRKcdrSVE)
        Me.Frame46.Controls.Add(Me.chkWRKcdrSVL)
        Me.Frame46.Controls.Add(Me.chkWRKcdrCVE)
        Me.Frame46.Controls.Add(Me.chkWRKcdrCVL)
        Me.Frame46.Controls.Add(Me.chkWRKcdrSPIE)
        Me.Frame46.Controls.Add(Me.chkWRKcdrSPIL)
        Me.Frame46.Controls.Add(Me.chkWRKcdrCPIE)
        Me.Frame46.Controls.Add(Me.chkWRKcdrCPIL)
        Me.Frame46.Controls.Add(Me.chkWRKcdrBACorig)
        Me.Frame46.Controls.Add(Me.chkWRKcdrAV)
        Me.Frame46.Controls.Add(Me.chkWRKcdrSCOM_E)
        Me.Frame46.Controls.Add(Me.chkWRKcdrTCPIEACE)
        Me.Frame46.Controls.Add(Me.chkWRKcdrTCPIBACE)
        Me.Frame46.Controls.Add(Me.chkWRKcdrTCPIBACL)
        Me.Frame46.Controls.Add(Me.chkWRKcdrSCOM_L)
        Me.Frame46.Controls.Add(Me.chkWRKcdrTCPIEACL)
        Me.Frame46.Controls.Add(Me.chkWRKcdrSRIL)
        Me.Frame46.Controls.Add(Me.chkWRKcdrSRIE)
        Me.Frame46.Controls.Add(Me.Label351)
        Me.Frame46.Controls.Add(Me.Label352)
        Me.Frame46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame46.Location = New System.Drawing.Point(168, 19)
        Me.Frame46.Name = "Frame46"
        Me.Frame46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame46.Size = New System.Drawing.Size(80, 601)
        Me.Frame46.TabIndex = 25
        Me.Frame46.TabStop = False
        Me.Frame46.Text = "Work"
        Me.Frame46.UseCompatibleTextRendering = True
        '
        'chkWRKcdrSPVE
        '
        Me.chkWRKcdrSPVE.AutoSize = True
        Me.chkWRKcdrSPVE.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrSPVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSPVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSPVE.Location = New System.Drawing.Point(13, 176)
        Me.chkWRKcdrSPVE.Name = "chkWRKcdrSPVE"
        Me.chkWRKcdrSPVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSPVE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSPVE.TabIndex = 11
        Me.chkWRKcdrSPVE.UseCompatibleTextRendering = True
        Me.chkWRKcdrSPVE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSPVL
        '
        Me.chkWRKcdrSPVL.AutoSize = True
        Me.chkWRKcdrSPVL.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrSPVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSPVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSPVL.Location = New System.Drawing.Point(52, 176)
        Me.chkWRKcdrSPVL.Name = "chkWRKcdrSPVL"
        Me.chkWRKcdrSPVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSPVL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSPVL.TabIndex = 12
        Me.chkWRKcdrSPVL.UseCompatibleTextRendering = True
        Me.chkWRKcdrSPVL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrACL
        '
        Me.chkWRKcdrACL.AutoSize = True
        Me.chkWRKcdrACL.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrACL.Location = New System.Drawing.Point(52, 76)
        Me.chkWRKcdrACL.Name = "chkWRKcdrACL"
        Me.chkWRKcdrACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrACL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrACL.TabIndex = 6
        Me.chkWRKcdrACL.UseCompatibleTextRendering = True
        Me.chkWRKcdrACL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrEVE
        '
        Me.chkWRKcdrEVE.AutoSize = True
        Me.chkWRKcdrEVE.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrEVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrEVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrEVE.Location = New System.Drawing.Point(13, 36)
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
        Me.chkWRKcdrACE.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrACE.Location = New System.Drawing.Point(13, 76)
        Me.chkWRKcdrACE.Name = "chkWRKcdrACE"
        Me.chkWRKcdrACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrACE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrACE.TabIndex = 5
        Me.chkWRKcdrACE.UseCompatibleTextRendering = True
        Me.chkWRKcdrACE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrPCOM
        '
        Me.chkWRKcdrPCOM.AutoSize = True
        Me.chkWRKcdrPCOM.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrPCOM.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrPCOM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrPCOM.Location = New System.Drawing.Point(30, 476)
        Me.chkWRKcdrPCOM.Name = "chkWRKcdrPCOM"
        Me.chkWRKcdrPCOM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrPCOM.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrPCOM.TabIndex = 26
        Me.chkWRKcdrPCOM.UseCompatibleTextRendering = True
        Me.chkWRKcdrPCOM.UseVisualStyleBackColor = True
        '
        'chkWRKcdrACOM
        '
        Me.chkWRKcdrACOM.AutoSize = True
        Me.chkWRKcdrACOM.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrACOM.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrACOM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrACOM.Location = New System.Drawing.Point(30, 456)
        Me.chkWRKcdrACOM.Name = "chkWRKcdrACOM"
        Me.chkWRKcdrACOM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrACOM.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrACOM.TabIndex = 25
        Me.chkWRKcdrACOM.UseCompatibleTextRendering = True
        Me.chkWRKcdrACOM.UseVisualStyleBackColor = True
        '
        'chkWRKcdrPctVAC
        '
        Me.chkWRKcdrPctVAC.AutoSize = True
        Me.chkWRKcdrPctVAC.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrPctVAC.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrPctVAC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrPctVAC.Location = New System.Drawing.Point(30, 436)
        Me.chkWRKcdrPctVAC.Name = "chkWRKcdrPctVAC"
        Me.chkWRKcdrPctVAC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrPctVAC.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrPctVAC.TabIndex = 24
        Me.chkWRKcdrPctVAC.UseCompatibleTextRendering = True
        Me.chkWRKcdrPctVAC.UseVisualStyleBackColor = True
        '
        'chkWRKcdrVAC
        '
        Me.chkWRKcdrVAC.AutoSize = True
        Me.chkWRKcdrVAC.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrVAC.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrVAC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrVAC.Location = New System.Drawing.Point(30, 416)
        Me.chkWRKcdrVAC.Name = "chkWRKcdrVAC"
        Me.chkWRKcdrVAC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrVAC.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrVAC.TabIndex = 23
        Me.chkWRKcdrVAC.UseCompatibleTextRendering = True
        Me.chkWRKcdrVAC.UseVisualStyleBackColor = True
        '
        'chkWRKcdrPV
        '
        Me.chkWRKcdrPV.AutoSize = True
        Me.chkWRKcdrPV.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrPV.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrPV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrPV.Location = New System.Drawing.Point(30, 56)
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
        Me.chkWRKcdrEVL.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrEVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrEVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrEVL.Location = New System.Drawing.Point(52, 36)
        Me.chkWRKcdrEVL.Name = "chkWRKcdrEVL"
        Me.chkWRKcdrEVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrEVL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrEVL.TabIndex = 3
        Me.chkWRKcdrEVL.UseCompatibleTextRendering = True
        Me.chkWRKcdrEVL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSVE
        '
        Me.chkWRKcdrSVE.AutoSize = True
        Me.chkWRKcdrSVE.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrSVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSVE.Location = New System.Drawing.Point(13, 136)
        Me.chkWRKcdrSVE.Name = "chkWRKcdrSVE"
        Me.chkWRKcdrSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSVE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSVE.TabIndex = 7
        Me.chkWRKcdrSVE.UseCompatibleTextRendering = True
        Me.chkWRKcdrSVE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSVL
        '
        Me.chkWRKcdrSVL.AutoSize = True
        Me.chkWRKcdrSVL.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrSVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSVL.Location = New System.Drawing.Point(52, 136)
        Me.chkWRKcdrSVL.Name = "chkWRKcdrSVL"
        Me.chkWRKcdrSVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSVL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSVL.TabIndex = 8
        Me.chkWRKcdrSVL.UseCompatibleTextRendering = True
        Me.chkWRKcdrSVL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrCVE
        '
        Me.chkWRKcdrCVE.AutoSize = True
        Me.chkWRKcdrCVE.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrCVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrCVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrCVE.Location = New System.Drawing.Point(13, 156)
        Me.chkWRKcdrCVE.Name = "chkWRKcdrCVE"
        Me.chkWRKcdrCVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrCVE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrCVE.TabIndex = 9
        Me.chkWRKcdrCVE.UseCompatibleTextRendering = True
        Me.chkWRKcdrCVE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrCVL
        '
        Me.chkWRKcdrCVL.AutoSize = True
        Me.chkWRKcdrCVL.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrCVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrCVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrCVL.Location = New System.Drawing.Point(52, 156)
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
        Me.chkWRKcdrSPIE.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrSPIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSPIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSPIE.Location = New System.Drawing.Point(13, 276)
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
        Me.chkWRKcdrSPIL.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrSPIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSPIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSPIL.Location = New System.Drawing.Point(52, 276)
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
        Me.chkWRKcdrCPIE.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrCPIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrCPIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrCPIE.Location = New System.Drawing.Point(13, 296)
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
        Me.chkWRKcdrCPIL.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrCPIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrCPIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrCPIL.Location = New System.Drawing.Point(52, 296)
        Me.chkWRKcdrCPIL.Name = "chkWRKcdrCPIL"
        Me.chkWRKcdrCPIL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrCPIL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrCPIL.TabIndex = 16
        Me.chkWRKcdrCPIL.UseCompatibleTextRendering = True
        Me.chkWRKcdrCPIL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrBACorig
        '
        Me.chkWRKcdrBACorig.AutoSize = True
        Me.chkWRKcdrBACorig.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrBACorig.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrBACorig.ForeColor = System.Drawing.SystemColors.ControlText
    End Sub

End Class
