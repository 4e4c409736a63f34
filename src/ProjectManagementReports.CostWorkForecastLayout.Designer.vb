Partial Class ProjectManagementReports
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'chkCSTcdrMEACE
        '
        Me.chkCSTcdrMEACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrMEACE.Location = New System.Drawing.Point(13, 356)
        Me.chkCSTcdrMEACE.Name = "chkCSTcdrMEACE"
        Me.chkCSTcdrMEACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrMEACE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrMEACE.TabIndex = 31
        Me.chkCSTcdrMEACE.UseCompatibleTextRendering = True
        Me.chkCSTcdrMEACE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrBACdelta
        '
        Me.chkCSTcdrBACdelta.AutoSize = True
        Me.chkCSTcdrBACdelta.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrBACdelta.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrBACdelta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrBACdelta.Location = New System.Drawing.Point(30, 456)
        Me.chkCSTcdrBACdelta.Name = "chkCSTcdrBACdelta"
        Me.chkCSTcdrBACdelta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrBACdelta.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrBACdelta.TabIndex = 37
        Me.chkCSTcdrBACdelta.UseCompatibleTextRendering = True
        Me.chkCSTcdrBACdelta.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSPvarPct
        '
        Me.chkCSTcdrSPvarPct.AutoSize = True
        Me.chkCSTcdrSPvarPct.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrSPvarPct.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSPvarPct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSPvarPct.Location = New System.Drawing.Point(30, 576)
        Me.chkCSTcdrSPvarPct.Name = "chkCSTcdrSPvarPct"
        Me.chkCSTcdrSPvarPct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSPvarPct.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSPvarPct.TabIndex = 41
        Me.chkCSTcdrSPvarPct.UseCompatibleTextRendering = True
        Me.chkCSTcdrSPvarPct.UseVisualStyleBackColor = True
        '
        'chkCSTcdrEACvarPct
        '
        Me.chkCSTcdrEACvarPct.AutoSize = True
        Me.chkCSTcdrEACvarPct.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrEACvarPct.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrEACvarPct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrEACvarPct.Location = New System.Drawing.Point(30, 556)
        Me.chkCSTcdrEACvarPct.Name = "chkCSTcdrEACvarPct"
        Me.chkCSTcdrEACvarPct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrEACvarPct.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrEACvarPct.TabIndex = 41
        Me.chkCSTcdrEACvarPct.UseCompatibleTextRendering = True
        Me.chkCSTcdrEACvarPct.UseVisualStyleBackColor = True
        '
        'chkCSTcdrBACvarpCT
        '
        Me.chkCSTcdrBACvarpCT.AutoSize = True
        Me.chkCSTcdrBACvarpCT.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrBACvarpCT.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrBACvarpCT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrBACvarpCT.Location = New System.Drawing.Point(30, 536)
        Me.chkCSTcdrBACvarpCT.Name = "chkCSTcdrBACvarpCT"
        Me.chkCSTcdrBACvarpCT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrBACvarpCT.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrBACvarpCT.TabIndex = 40
        Me.chkCSTcdrBACvarpCT.UseCompatibleTextRendering = True
        Me.chkCSTcdrBACvarpCT.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSPvar
        '
        Me.chkCSTcdrSPvar.AutoSize = True
        Me.chkCSTcdrSPvar.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrSPvar.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSPvar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSPvar.Location = New System.Drawing.Point(30, 516)
        Me.chkCSTcdrSPvar.Name = "chkCSTcdrSPvar"
        Me.chkCSTcdrSPvar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSPvar.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSPvar.TabIndex = 39
        Me.chkCSTcdrSPvar.UseCompatibleTextRendering = True
        Me.chkCSTcdrSPvar.UseVisualStyleBackColor = True
        '
        'chkCSTcdrEACvar
        '
        Me.chkCSTcdrEACvar.AutoSize = True
        Me.chkCSTcdrEACvar.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrEACvar.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrEACvar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrEACvar.Location = New System.Drawing.Point(30, 496)
        Me.chkCSTcdrEACvar.Name = "chkCSTcdrEACvar"
        Me.chkCSTcdrEACvar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrEACvar.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrEACvar.TabIndex = 39
        Me.chkCSTcdrEACvar.UseCompatibleTextRendering = True
        Me.chkCSTcdrEACvar.UseVisualStyleBackColor = True
        '
        'chkCSTcdrBACvar
        '
        Me.chkCSTcdrBACvar.AutoSize = True
        Me.chkCSTcdrBACvar.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrBACvar.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrBACvar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrBACvar.Location = New System.Drawing.Point(30, 476)
        Me.chkCSTcdrBACvar.Name = "chkCSTcdrBACvar"
        Me.chkCSTcdrBACvar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrBACvar.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrBACvar.TabIndex = 38
        Me.chkCSTcdrBACvar.UseCompatibleTextRendering = True
        Me.chkCSTcdrBACvar.UseVisualStyleBackColor = True
        '
        'chkCSTcdrBAC2
        '
        Me.chkCSTcdrBAC2.AutoSize = True
        Me.chkCSTcdrBAC2.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrBAC2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrBAC2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrBAC2.Location = New System.Drawing.Point(30, 396)
        Me.chkCSTcdrBAC2.Name = "chkCSTcdrBAC2"
        Me.chkCSTcdrBAC2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrBAC2.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrBAC2.TabIndex = 34
        Me.chkCSTcdrBAC2.UseCompatibleTextRendering = True
        Me.chkCSTcdrBAC2.UseVisualStyleBackColor = True
        '
        'chkCSTcdrBAC
        '
        Me.chkCSTcdrBAC.AutoSize = True
        Me.chkCSTcdrBAC.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrBAC.Checked = True
        Me.chkCSTcdrBAC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTcdrBAC.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrBAC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrBAC.Location = New System.Drawing.Point(30, 376)
        Me.chkCSTcdrBAC.Name = "chkCSTcdrBAC"
        Me.chkCSTcdrBAC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrBAC.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrBAC.TabIndex = 33
        Me.chkCSTcdrBAC.UseCompatibleTextRendering = True
        Me.chkCSTcdrBAC.UseVisualStyleBackColor = True
        '
        'chkSPcdrSP
        '
        Me.chkSPcdrSP.AutoSize = True
        Me.chkSPcdrSP.BackColor = System.Drawing.Color.Transparent
        Me.chkSPcdrSP.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrSP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrSP.Location = New System.Drawing.Point(30, 436)
        Me.chkSPcdrSP.Name = "chkSPcdrSP"
        Me.chkSPcdrSP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPcdrSP.Size = New System.Drawing.Size(15, 14)
        Me.chkSPcdrSP.TabIndex = 36
        Me.chkSPcdrSP.UseCompatibleTextRendering = True
        Me.chkSPcdrSP.UseVisualStyleBackColor = True
        '
        'chkCSTcdrPctPV
        '
        Me.chkCSTcdrPctPV.AutoSize = True
        Me.chkCSTcdrPctPV.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrPctPV.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrPctPV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrPctPV.Location = New System.Drawing.Point(30, 96)
        Me.chkCSTcdrPctPV.Name = "chkCSTcdrPctPV"
        Me.chkCSTcdrPctPV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrPctPV.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrPctPV.TabIndex = 8
        Me.chkCSTcdrPctPV.UseCompatibleTextRendering = True
        Me.chkCSTcdrPctPV.UseVisualStyleBackColor = True
        '
        'chkCSTcdrPctSVL
        '
        Me.chkCSTcdrPctSVL.AutoSize = True
        Me.chkCSTcdrPctSVL.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrPctSVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrPctSVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrPctSVL.Location = New System.Drawing.Point(50, 116)
        Me.chkCSTcdrPctSVL.Name = "chkCSTcdrPctSVL"
        Me.chkCSTcdrPctSVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrPctSVL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrPctSVL.TabIndex = 10
        Me.chkCSTcdrPctSVL.UseCompatibleTextRendering = True
        Me.chkCSTcdrPctSVL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrEAC
        '
        Me.chkCSTcdrEAC.AutoSize = True
        Me.chkCSTcdrEAC.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrEAC.Checked = True
        Me.chkCSTcdrEAC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTcdrEAC.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrEAC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrEAC.Location = New System.Drawing.Point(30, 416)
        Me.chkCSTcdrEAC.Name = "chkCSTcdrEAC"
        Me.chkCSTcdrEAC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrEAC.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrEAC.TabIndex = 35
        Me.chkCSTcdrEAC.UseCompatibleTextRendering = True
        Me.chkCSTcdrEAC.UseVisualStyleBackColor = True
        '
        'chkSPcdrPctPPL
        '
        Me.chkSPcdrPctPPL.AutoSize = True
        Me.chkSPcdrPctPPL.BackColor = System.Drawing.Color.Transparent
        Me.chkSPcdrPctPPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrPctPPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrPctPPL.Location = New System.Drawing.Point(50, 196)
        Me.chkSPcdrPctPPL.Name = "chkSPcdrPctPPL"
        Me.chkSPcdrPctPPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPcdrPctPPL.Size = New System.Drawing.Size(15, 14)
        Me.chkSPcdrPctPPL.TabIndex = 18
        Me.chkSPcdrPctPPL.UseCompatibleTextRendering = True
        Me.chkSPcdrPctPPL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrIEAC3L
        '
        Me.chkCSTcdrIEAC3L.AutoSize = True
        Me.chkCSTcdrIEAC3L.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrIEAC3L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrIEAC3L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrIEAC3L.Location = New System.Drawing.Point(50, 316)
        Me.chkCSTcdrIEAC3L.Name = "chkCSTcdrIEAC3L"
        Me.chkCSTcdrIEAC3L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrIEAC3L.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrIEAC3L.TabIndex = 28
        Me.chkCSTcdrIEAC3L.UseCompatibleTextRendering = True
        Me.chkCSTcdrIEAC3L.UseVisualStyleBackColor = True
        '
        'chkCSTcdrIEAC2L
        '
        Me.chkCSTcdrIEAC2L.AutoSize = True
        Me.chkCSTcdrIEAC2L.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrIEAC2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrIEAC2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrIEAC2L.Location = New System.Drawing.Point(50, 296)
        Me.chkCSTcdrIEAC2L.Name = "chkCSTcdrIEAC2L"
        Me.chkCSTcdrIEAC2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrIEAC2L.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrIEAC2L.TabIndex = 26
        Me.chkCSTcdrIEAC2L.UseCompatibleTextRendering = True
        Me.chkCSTcdrIEAC2L.UseVisualStyleBackColor = True
        '
        'chkCSTcdrMEACL
        '
        Me.chkCSTcdrMEACL.AutoSize = True
        Me.chkCSTcdrMEACL.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrMEACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrMEACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrMEACL.Location = New System.Drawing.Point(50, 356)
        Me.chkCSTcdrMEACL.Name = "chkCSTcdrMEACL"
        Me.chkCSTcdrMEACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrMEACL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrMEACL.TabIndex = 32
        Me.chkCSTcdrMEACL.UseCompatibleTextRendering = True
        Me.chkCSTcdrMEACL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrIEAC1L
        '
        Me.chkCSTcdrIEAC1L.AutoSize = True
        Me.chkCSTcdrIEAC1L.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrIEAC1L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrIEAC1L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrIEAC1L.Location = New System.Drawing.Point(50, 276)
        Me.chkCSTcdrIEAC1L.Name = "chkCSTcdrIEAC1L"
        Me.chkCSTcdrIEAC1L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrIEAC1L.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrIEAC1L.TabIndex = 24
        Me.chkCSTcdrIEAC1L.UseCompatibleTextRendering = True
        Me.chkCSTcdrIEAC1L.UseVisualStyleBackColor = True
        '
        'chkCSTcdrPctSpentBACL
        '
        Me.chkCSTcdrPctSpentBACL.AutoSize = True
        Me.chkCSTcdrPctSpentBACL.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrPctSpentBACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrPctSpentBACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrPctSpentBACL.Location = New System.Drawing.Point(50, 56)
        Me.chkCSTcdrPctSpentBACL.Name = "chkCSTcdrPctSpentBACL"
        Me.chkCSTcdrPctSpentBACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrPctSpentBACL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrPctSpentBACL.TabIndex = 5
        Me.chkCSTcdrPctSpentBACL.UseCompatibleTextRendering = True
        Me.chkCSTcdrPctSpentBACL.UseVisualStyleBackColor = True
        '
        'Label377
        '
        Me.Label377.AutoSize = True
        Me.Label377.BackColor = System.Drawing.Color.Transparent
        Me.Label377.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label377.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label377.Location = New System.Drawing.Point(6, 16)
        Me.Label377.Name = "Label377"
        Me.Label377.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label377.Size = New System.Drawing.Size(30, 17)
        Me.Label377.TabIndex = 0
        Me.Label377.Text = "Early"
        Me.Label377.UseCompatibleTextRendering = True
        '
        'Label378
        '
        Me.Label378.AutoSize = True
        Me.Label378.BackColor = System.Drawing.Color.Transparent
        Me.Label378.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label378.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label378.Location = New System.Drawing.Point(42, 16)
        Me.Label378.Name = "Label378"
        Me.Label378.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label378.Size = New System.Drawing.Size(26, 17)
        Me.Label378.TabIndex = 1
        Me.Label378.Text = "Late"
        Me.Label378.UseCompatibleTextRendering = True
        '
        'Label383
        '
        Me.Label383.AutoSize = True
        Me.Label383.BackColor = System.Drawing.Color.Transparent
        Me.Label383.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label383.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label383.Location = New System.Drawing.Point(370, 155)
        Me.Label383.Name = "Label383"
        Me.Label383.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label383.Size = New System.Drawing.Size(91, 17)
        Me.Label383.TabIndex = 32
        Me.Label383.Text = "%CV/%WV/%QV"
        Me.Label383.UseCompatibleTextRendering = True
        '
        'Label385
        '
        Me.Label385.AutoSize = True
        Me.Label385.BackColor = System.Drawing.Color.Transparent
        Me.Label385.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label385.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label385.Location = New System.Drawing.Point(370, 75)
        Me.Label385.Name = "Label385"
        Me.Label385.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label385.Size = New System.Drawing.Size(64, 17)
        Me.Label385.TabIndex = 28
        Me.Label385.Text = "%AC (BAC)"
        Me.Label385.UseCompatibleTextRendering = True
        '
        'Label386
        '
        Me.Label386.AutoSize = True
        Me.Label386.BackColor = System.Drawing.Color.Transparent
        Me.Label386.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label386.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label386.Location = New System.Drawing.Point(370, 95)
        Me.Label386.Name = "Label386"
        Me.Label386.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label386.Size = New System.Drawing.Size(64, 17)
        Me.Label386.TabIndex = 29
        Me.Label386.Text = "%AC (EAC)"
        Me.Label386.UseCompatibleTextRendering = True
        '
        'Label387
        '
        Me.Label387.AutoSize = True
        Me.Label387.BackColor = System.Drawing.Color.Transparent
        Me.Label387.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label387.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label387.Location = New System.Drawing.Point(370, 55)
        Me.Label387.Name = "Label387"
        Me.Label387.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label387.Size = New System.Drawing.Size(63, 17)
        Me.Label387.TabIndex = 27
        Me.Label387.Text = "%EV (BAC)"
        Me.Label387.UseCompatibleTextRendering = True
        '
        'Label388
        '
        Me.Label388.AutoSize = True
        Me.Label388.BackColor = System.Drawing.Color.Transparent
        Me.Label388.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label388.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label388.Location = New System.Drawing.Point(370, 235)
        Me.Label388.Name = "Label388"
        Me.Label388.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label388.Size = New System.Drawing.Size(44, 17)
        Me.Label388.TabIndex = 36
        Me.Label388.Text = "%SPSV"
        Me.Label388.UseCompatibleTextRendering = True
        '
        'Label389
        '
        Me.Label389.AutoSize = True
        Me.Label389.BackColor = System.Drawing.Color.Transparent
        Me.Label389.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label389.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label389.Location = New System.Drawing.Point(370, 215)
        Me.Label389.Name = "Label389"
        Me.Label389.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label389.Size = New System.Drawing.Size(29, 17)
        Me.Label389.TabIndex = 35
        Me.Label389.Text = "%PP"
        Me.Label389.UseCompatibleTextRendering = True
        '
        'Label392
        '
        Me.Label392.AutoSize = True
        Me.Label392.BackColor = System.Drawing.Color.Transparent
        Me.Label392.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label392.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label392.Location = New System.Drawing.Point(370, 175)
        Me.Label392.Name = "Label392"
        Me.Label392.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label392.Size = New System.Drawing.Size(37, 17)
        Me.Label392.TabIndex = 33
        Me.Label392.Text = "%SPV"
        Me.Label392.UseCompatibleTextRendering = True
        '
        'Label393
        '
        Me.Label393.AutoSize = True
        Me.Label393.BackColor = System.Drawing.Color.Transparent
        Me.Label393.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label393.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label393.Location = New System.Drawing.Point(370, 135)
        Me.Label393.Name = "Label393"
        Me.Label393.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label393.Size = New System.Drawing.Size(29, 17)
        Me.Label393.TabIndex = 31
        Me.Label393.Text = "%SV"
        Me.Label393.UseCompatibleTextRendering = True
        '
        'Frame50
        '
        Me.Frame50.BackColor = System.Drawing.Color.Transparent
        Me.Frame50.Controls.Add(Me.chkWRKcdrPctSpentEACL)
        Me.Frame50.Controls.Add(Me.chkWRKcdrPctCompE)
        Me.Frame50.Controls.Add(Me.chkWRKcdrPctSpentEACE)
        Me.Frame50.Controls.Add(Me.chkWRKcdrPctSpentBACE)
        Me.Frame50.Controls.Add(Me.chkWRKcdrPctCompL)
        Me.Frame50.Controls.Add(Me.chkWRKcdrIEAC2E)
        Me.Frame50.Controls.Add(Me.chkwrkcdrPfactorE)
        Me.Frame50.Controls.Add(Me.chkWRKcdrIEAC1E)
        Me.Frame50.Controls.Add(Me.chkWRKcdrIEAC3E)
        Me.Frame50.Controls.Add(Me.chkWRKcdrEAC)
        Me.Frame50.Controls.Add(Me.chkWRKcdrBACdelta)
        Me.Frame50.Controls.Add(Me.chkWRKcdrEACvarPct)
        Me.Frame50.Controls.Add(Me.chkWRKcdrEACvar)
        Me.Frame50.Controls.Add(Me.chkWRKcdrBACvarpCT)
        Me.Frame50.Controls.Add(Me.chkWRKcdrBACvar)
        Me.Frame50.Controls.Add(Me.chkWRKcdrBAC2)
        Me.Frame50.Controls.Add(Me.chkWRKcdrBAC)
        Me.Frame50.Controls.Add(Me.chkWRKcdrMEACE)
        Me.Frame50.Controls.Add(Me.chkWRKcdrPctPV)
        Me.Frame50.Controls.Add(Me.chkWRKcdrPctSVE)
        Me.Frame50.Controls.Add(Me.chkWRKcdrPctSVL)
        Me.Frame50.Controls.Add(Me.chkWRKcdrPctCVE)
        Me.Frame50.Controls.Add(Me.chkWRKcdrPctCVL)
        Me.Frame50.Controls.Add(Me.chkWRKcdrIEAC2L)
        Me.Frame50.Controls.Add(Me.chkwrkcdrPfactorL)
        Me.Frame50.Controls.Add(Me.chkWRKcdrIEAC1L)
        Me.Frame50.Controls.Add(Me.chkWRKcdrIEAC3L)
        Me.Frame50.Controls.Add(Me.chkWRKcdrMEACL)
        Me.Frame50.Controls.Add(Me.chkWRKcdrPctSpentBACL)
        Me.Frame50.Controls.Add(Me.chkWRKcdrIEAC4E)
        Me.Frame50.Controls.Add(Me.chkWRKcdrIEAC4L)
        Me.Frame50.Controls.Add(Me.Label394)
        Me.Frame50.Controls.Add(Me.Label395)
        Me.Frame50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame50.Location = New System.Drawing.Point(553, 19)
        Me.Frame50.Name = "Frame50"
        Me.Frame50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame50.Size = New System.Drawing.Size(80, 601)
        Me.Frame50.TabIndex = 53
        Me.Frame50.TabStop = False
        Me.Frame50.Text = "Work"
        Me.Frame50.UseCompatibleTextRendering = True
        '
        'chkWRKcdrPctSpentEACL
        '
        Me.chkWRKcdrPctSpentEACL.AutoSize = True
        Me.chkWRKcdrPctSpentEACL.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrPctSpentEACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrPctSpentEACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrPctSpentEACL.Location = New System.Drawing.Point(51, 76)
        Me.chkWRKcdrPctSpentEACL.Name = "chkWRKcdrPctSpentEACL"
        Me.chkWRKcdrPctSpentEACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrPctSpentEACL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrPctSpentEACL.TabIndex = 7
        Me.chkWRKcdrPctSpentEACL.UseCompatibleTextRendering = True
        Me.chkWRKcdrPctSpentEACL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrPctCompE
        '
        Me.chkWRKcdrPctCompE.AutoSize = True
        Me.chkWRKcdrPctCompE.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrPctCompE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrPctCompE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrPctCompE.Location = New System.Drawing.Point(13, 36)
        Me.chkWRKcdrPctCompE.Name = "chkWRKcdrPctCompE"
        Me.chkWRKcdrPctCompE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrPctCompE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrPctCompE.TabIndex = 2
        Me.chkWRKcdrPctCompE.UseCompatibleTextRendering = True
        Me.chkWRKcdrPctCompE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrPctSpentEACE
        '
        Me.chkWRKcdrPctSpentEACE.AutoSize = True
        Me.chkWRKcdrPctSpentEACE.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrPctSpentEACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrPctSpentEACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrPctSpentEACE.Location = New System.Drawing.Point(13, 76)
        Me.chkWRKcdrPctSpentEACE.Name = "chkWRKcdrPctSpentEACE"
        Me.chkWRKcdrPctSpentEACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrPctSpentEACE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrPctSpentEACE.TabIndex = 6
        Me.chkWRKcdrPctSpentEACE.UseCompatibleTextRendering = True
        Me.chkWRKcdrPctSpentEACE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrPctSpentBACE
        '
        Me.chkWRKcdrPctSpentBACE.AutoSize = True
        Me.chkWRKcdrPctSpentBACE.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrPctSpentBACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrPctSpentBACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrPctSpentBACE.Location = New System.Drawing.Point(13, 56)
        Me.chkWRKcdrPctSpentBACE.Name = "chkWRKcdrPctSpentBACE"
        Me.chkWRKcdrPctSpentBACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrPctSpentBACE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrPctSpentBACE.TabIndex = 4
        Me.chkWRKcdrPctSpentBACE.UseCompatibleTextRendering = True
        Me.chkWRKcdrPctSpentBACE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrPctCompL
        '
        Me.chkWRKcdrPctCompL.AutoSize = True
        Me.chkWRKcdrPctCompL.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrPctCompL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrPctCompL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrPctCompL.Location = New System.Drawing.Point(51, 36)
        Me.chkWRKcdrPctCompL.Name = "chkWRKcdrPctCompL"
        Me.chkWRKcdrPctCompL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrPctCompL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrPctCompL.TabIndex = 3
        Me.chkWRKcdrPctCompL.UseCompatibleTextRendering = True
        Me.chkWRKcdrPctCompL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrIEAC2E
        '
        Me.chkWRKcdrIEAC2E.AutoSize = True
        Me.chkWRKcdrIEAC2E.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrIEAC2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrIEAC2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrIEAC2E.Location = New System.Drawing.Point(13, 296)
        Me.chkWRKcdrIEAC2E.Name = "chkWRKcdrIEAC2E"
        Me.chkWRKcdrIEAC2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrIEAC2E.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrIEAC2E.TabIndex = 15
        Me.chkWRKcdrIEAC2E.UseCompatibleTextRendering = True
        Me.chkWRKcdrIEAC2E.UseVisualStyleBackColor = True
        '
        'chkwrkcdrPfactorE
        '
        Me.chkwrkcdrPfactorE.AutoSize = True
        Me.chkwrkcdrPfactorE.BackColor = System.Drawing.Color.Transparent
        Me.chkwrkcdrPfactorE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkwrkcdrPfactorE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkwrkcdrPfactorE.Location = New System.Drawing.Point(13, 256)
        Me.chkwrkcdrPfactorE.Name = "chkwrkcdrPfactorE"
        Me.chkwrkcdrPfactorE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkwrkcdrPfactorE.Size = New System.Drawing.Size(15, 14)
        Me.chkwrkcdrPfactorE.TabIndex = 13
        Me.chkwrkcdrPfactorE.UseCompatibleTextRendering = True
        Me.chkwrkcdrPfactorE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrIEAC1E
        '
        Me.chkWRKcdrIEAC1E.AutoSize = True
        Me.chkWRKcdrIEAC1E.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrIEAC1E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrIEAC1E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrIEAC1E.Location = New System.Drawing.Point(13, 276)
        Me.chkWRKcdrIEAC1E.Name = "chkWRKcdrIEAC1E"
        Me.chkWRKcdrIEAC1E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrIEAC1E.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrIEAC1E.TabIndex = 13
        Me.chkWRKcdrIEAC1E.UseCompatibleTextRendering = True
        Me.chkWRKcdrIEAC1E.UseVisualStyleBackColor = True
        '
        'chkWRKcdrIEAC3E
        '
        Me.chkWRKcdrIEAC3E.AutoSize = True
        Me.chkWRKcdrIEAC3E.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrIEAC3E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrIEAC3E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrIEAC3E.Location = New System.Drawing.Point(13, 316)
        Me.chkWRKcdrIEAC3E.Name = "chkWRKcdrIEAC3E"
        Me.chkWRKcdrIEAC3E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrIEAC3E.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrIEAC3E.TabIndex = 17
        Me.chkWRKcdrIEAC3E.UseCompatibleTextRendering = True
        Me.chkWRKcdrIEAC3E.UseVisualStyleBackColor = True
        '
        'chkWRKcdrEAC
        '
        Me.chkWRKcdrEAC.AutoSize = True
        Me.chkWRKcdrEAC.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrEAC.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrEAC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrEAC.Location = New System.Drawing.Point(32, 416)
        Me.chkWRKcdrEAC.Name = "chkWRKcdrEAC"
        Me.chkWRKcdrEAC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrEAC.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrEAC.TabIndex = 25
        Me.chkWRKcdrEAC.UseCompatibleTextRendering = True
        Me.chkWRKcdrEAC.UseVisualStyleBackColor = True
        '
        'chkWRKcdrBACdelta
        '
        Me.chkWRKcdrBACdelta.AutoSize = True
        Me.chkWRKcdrBACdelta.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrBACdelta.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrBACdelta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrBACdelta.Location = New System.Drawing.Point(32, 456)
        Me.chkWRKcdrBACdelta.Name = "chkWRKcdrBACdelta"
        Me.chkWRKcdrBACdelta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrBACdelta.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrBACdelta.TabIndex = 26
        Me.chkWRKcdrBACdelta.UseCompatibleTextRendering = True
        Me.chkWRKcdrBACdelta.UseVisualStyleBackColor = True
        '
        'chkWRKcdrEACvarPct
        '
        Me.chkWRKcdrEACvarPct.AutoSize = True
        Me.chkWRKcdrEACvarPct.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrEACvarPct.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrEACvarPct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrEACvarPct.Location = New System.Drawing.Point(32, 556)
        Me.chkWRKcdrEACvarPct.Name = "chkWRKcdrEACvarPct"
        Me.chkWRKcdrEACvarPct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrEACvarPct.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrEACvarPct.TabIndex = 30
        Me.chkWRKcdrEACvarPct.UseCompatibleTextRendering = True
        Me.chkWRKcdrEACvarPct.UseVisualStyleBackColor = True
        '
        'chkWRKcdrEACvar
        '
        Me.chkWRKcdrEACvar.AutoSize = True
        Me.chkWRKcdrEACvar.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrEACvar.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrEACvar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrEACvar.Location = New System.Drawing.Point(32, 496)
        Me.chkWRKcdrEACvar.Name = "chkWRKcdrEACvar"
        Me.chkWRKcdrEACvar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrEACvar.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrEACvar.TabIndex = 28
        Me.chkWRKcdrEACvar.UseCompatibleTextRendering = True
        Me.chkWRKcdrEACvar.UseVisualStyleBackColor = True
        '
        'chkWRKcdrBACvarpCT
        '
        Me.chkWRKcdrBACvarpCT.AutoSize = True
        Me.chkWRKcdrBACvarpCT.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrBACvarpCT.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrBACvarpCT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrBACvarpCT.Location = New System.Drawing.Point(32, 536)
        Me.chkWRKcdrBACvarpCT.Name = "chkWRKcdrBACvarpCT"
        Me.chkWRKcdrBACvarpCT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrBACvarpCT.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrBACvarpCT.TabIndex = 29
        Me.chkWRKcdrBACvarpCT.UseCompatibleTextRendering = True
        Me.chkWRKcdrBACvarpCT.UseVisualStyleBackColor = True
        '
        'chkWRKcdrBACvar
        '
        Me.chkWRKcdrBACvar.AutoSize = True
        Me.chkWRKcdrBACvar.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrBACvar.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrBACvar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrBACvar.Location = New System.Drawing.Point(32, 476)
        Me.chkWRKcdrBACvar.Name = "chkWRKcdrBACvar"
        Me.chkWRKcdrBACvar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrBACvar.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrBACvar.TabIndex = 27
        Me.chkWRKcdrBACvar.UseCompatibleTextRendering = True
        Me.chkWRKcdrBACvar.UseVisualStyleBackColor = True
        '
        'chkWRKcdrBAC2
        '
        Me.chkWRKcdrBAC2.AutoSize = True
        Me.chkWRKcdrBAC2.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrBAC2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrBAC2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrBAC2.Location = New System.Drawing.Point(32, 396)
        Me.chkWRKcdrBAC2.Name = "chkWRKcdrBAC2"
        Me.chkWRKcdrBAC2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrBAC2.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrBAC2.TabIndex = 24
        Me.chkWRKcdrBAC2.UseCompatibleTextRendering = True
        Me.chkWRKcdrBAC2.UseVisualStyleBackColor = True
        '
        'chkWRKcdrBAC
        '
        Me.chkWRKcdrBAC.AutoSize = True
        Me.chkWRKcdrBAC.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrBAC.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrBAC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrBAC.Location = New System.Drawing.Point(32, 376)
        Me.chkWRKcdrBAC.Name = "chkWRKcdrBAC"
        Me.chkWRKcdrBAC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrBAC.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrBAC.TabIndex = 23
        Me.chkWRKcdrBAC.UseCompatibleTextRendering = True
        Me.chkWRKcdrBAC.UseVisualStyleBackColor = True
        '
        'chkWRKcdrMEACE
        '
        Me.chkWRKcdrMEACE.AutoSize = True
        Me.chkWRKcdrMEACE.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrMEACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrMEACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrMEACE.Location = New System.Drawing.Point(13, 356)
        Me.chkWRKcdrMEACE.Name = "chkWRKcdrMEACE"
        Me.chkWRKcdrMEACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrMEACE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrMEACE.TabIndex = 21
        Me.chkWRKcdrMEACE.UseCompatibleTextRendering = True
        Me.chkWRKcdrMEACE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrPctPV
        '
        Me.chkWRKcdrPctPV.AutoSize = True
        Me.chkWRKcdrPctPV.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrPctPV.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrPctPV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrPctPV.Location = New System.Drawing.Point(32, 96)
        Me.chkWRKcdrPctPV.Name = "chkWRKcdrPctPV"
        Me.chkWRKcdrPctPV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrPctPV.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrPctPV.TabIndex = 8
        Me.chkWRKcdrPctPV.UseCompatibleTextRendering = True
        Me.chkWRKcdrPctPV.UseVisualStyleBackColor = True
        '
        'chkWRKcdrPctSVE
        '
        Me.chkWRKcdrPctSVE.AutoSize = True
        Me.chkWRKcdrPctSVE.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrPctSVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrPctSVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrPctSVE.Location = New System.Drawing.Point(13, 116)
        Me.chkWRKcdrPctSVE.Name = "chkWRKcdrPctSVE"
        Me.chkWRKcdrPctSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrPctSVE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrPctSVE.TabIndex = 9
        Me.chkWRKcdrPctSVE.UseCompatibleTextRendering = True
        Me.chkWRKcdrPctSVE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrPctSVL
        '
        Me.chkWRKcdrPctSVL.AutoSize = True
        Me.chkWRKcdrPctSVL.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrPctSVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrPctSVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrPctSVL.Location = New System.Drawing.Point(51, 116)
        Me.chkWRKcdrPctSVL.Name = "chkWRKcdrPctSVL"
        Me.chkWRKcdrPctSVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrPctSVL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrPctSVL.TabIndex = 10
        Me.chkWRKcdrPctSVL.UseCompatibleTextRendering = True
        Me.chkWRKcdrPctSVL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrPctCVE
        '
        Me.chkWRKcdrPctCVE.AutoSize = True
        Me.chkWRKcdrPctCVE.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrPctCVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrPctCVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrPctCVE.Location = New System.Drawing.Point(13, 136)
        Me.chkWRKcdrPctCVE.Name = "chkWRKcdrPctCVE"
        Me.chkWRKcdrPctCVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrPctCVE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrPctCVE.TabIndex = 11
        Me.chkWRKcdrPctCVE.UseCompatibleTextRendering = True
        Me.chkWRKcdrPctCVE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrPctCVL
        '
        Me.chkWRKcdrPctCVL.AutoSize = True
        Me.chkWRKcdrPctCVL.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrPctCVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrPctCVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrPctCVL.Location = New System.Drawing.Point(51, 136)
        Me.chkWRKcdrPctCVL.Name = "chkWRKcdrPctCVL"
        Me.chkWRKcdrPctCVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrPctCVL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrPctCVL.TabIndex = 12
        Me.chkWRKcdrPctCVL.UseCompatibleTextRendering = True
        Me.chkWRKcdrPctCVL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrIEAC2L
        '
        Me.chkWRKcdrIEAC2L.AutoSize = True
        Me.chkWRKcdrIEAC2L.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrIEAC2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrIEAC2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrIEAC2L.Location = New System.Drawing.Point(51, 296)
        Me.chkWRKcdrIEAC2L.Name = "chkWRKcdrIEAC2L"
        Me.chkWRKcdrIEAC2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrIEAC2L.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrIEAC2L.TabIndex = 16
        Me.chkWRKcdrIEAC2L.UseCompatibleTextRendering = True
        Me.chkWRKcdrIEAC2L.UseVisualStyleBackColor = True
        '
        'chkwrkcdrPfactorL
        '
        Me.chkwrkcdrPfactorL.AutoSize = True
        Me.chkwrkcdrPfactorL.BackColor = System.Drawing.Color.Transparent
        Me.chkwrkcdrPfactorL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkwrkcdrPfactorL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkwrkcdrPfactorL.Location = New System.Drawing.Point(51, 256)
        Me.chkwrkcdrPfactorL.Name = "chkwrkcdrPfactorL"
        Me.chkwrkcdrPfactorL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkwrkcdrPfactorL.Size = New System.Drawing.Size(15, 14)
        Me.chkwrkcdrPfactorL.TabIndex = 14
        Me.chkwrkcdrPfactorL.UseCompatibleTextRendering = True
        Me.chkwrkcdrPfactorL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrIEAC1L
        '
        Me.chkWRKcdrIEAC1L.AutoSize = True
        Me.chkWRKcdrIEAC1L.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrIEAC1L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrIEAC1L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrIEAC1L.Location = New System.Drawing.Point(51, 276)
        Me.chkWRKcdrIEAC1L.Name = "chkWRKcdrIEAC1L"
        Me.chkWRKcdrIEAC1L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrIEAC1L.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrIEAC1L.TabIndex = 14
        Me.chkWRKcdrIEAC1L.UseCompatibleTextRendering = True
        Me.chkWRKcdrIEAC1L.UseVisualStyleBackColor = True
        '
        'chkWRKcdrIEAC3L
        '
        Me.chkWRKcdrIEAC3L.AutoSize = True
        Me.chkWRKcdrIEAC3L.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrIEAC3L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrIEAC3L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrIEAC3L.Location = New System.Drawing.Point(51, 316)
        Me.chkWRKcdrIEAC3L.Name = "chkWRKcdrIEAC3L"
        Me.chkWRKcdrIEAC3L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrIEAC3L.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrIEAC3L.TabIndex = 18
        Me.chkWRKcdrIEAC3L.UseCompatibleTextRendering = True
        Me.chkWRKcdrIEAC3L.UseVisualStyleBackColor = True
        '
        'chkWRKcdrMEACL
        '
        Me.chkWRKcdrMEACL.AutoSize = True
        Me.chkWRKcdrMEACL.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrMEACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrMEACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrMEACL.Location = New System.Drawing.Point(51, 356)
        Me.chkWRKcdrMEACL.Name = "chkWRKcdrMEACL"
        Me.chkWRKcdrMEACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrMEACL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrMEACL.TabIndex = 22
        Me.chkWRKcdrMEACL.UseCompatibleTextRendering = True
        Me.chkWRKcdrMEACL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrPctSpentBACL
        '
        Me.chkWRKcdrPctSpentBACL.AutoSize = True
        Me.chkWRKcdrPctSpentBACL.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrPctSpentBACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrPctSpentBACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrPctSpentBACL.Location = New System.Drawing.Point(51, 56)
        Me.chkWRKcdrPctSpentBACL.Name = "chkWRKcdrPctSpentBACL"
        Me.chkWRKcdrPctSpentBACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrPctSpentBACL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrPctSpentBACL.TabIndex = 5
        Me.chkWRKcdrPctSpentBACL.UseCompatibleTextRendering = True
        Me.chkWRKcdrPctSpentBACL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrIEAC4E
        '
        Me.chkWRKcdrIEAC4E.AutoSize = True
        Me.chkWRKcdrIEAC4E.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrIEAC4E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrIEAC4E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrIEAC4E.Location = New System.Drawing.Point(13, 336)
        Me.chkWRKcdrIEAC4E.Name = "chkWRKcdrIEAC4E"
        Me.chkWRKcdrIEAC4E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrIEAC4E.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrIEAC4E.TabIndex = 19
        Me.chkWRKcdrIEAC4E.UseCompatibleTextRendering = True
        Me.chkWRKcdrIEAC4E.UseVisualStyleBackColor = True
        '
        'chkWRKcdrIEAC4L
        '
        Me.chkWRKcdrIEAC4L.AutoSize = True
        Me.chkWRKcdrIEAC4L.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrIEAC4L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrIEAC4L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrIEAC4L.Location = New System.Drawing.Point(51, 336)
        Me.chkWRKcdrIEAC4L.Name = "chkWRKcdrIEAC4L"
        Me.chkWRKcdrIEAC4L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrIEAC4L.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrIEAC4L.TabIndex = 20
        Me.chkWRKcdrIEAC4L.UseCompatibleTextRendering = True
        Me.chkWRKcdrIEAC4L.UseVisualStyleBackColor = True
        '
        'Label394
        '
        Me.Label394.AutoSize = True
        Me.Label394.BackColor = System.Drawing.Color.Transparent
        Me.Label394.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label394.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label394.Location = New System.Drawing.Point(6, 16)
        Me.Label394.Name = "Label394"
        Me.Label394.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label394.Size = New System.Drawing.Size(30, 17)
        Me.Label394.TabIndex = 0
        Me.Label394.Text = "Early"
        Me.Label394.UseCompatibleTextRendering = True
        '
        'Label395
        '
        Me.Label395.AutoSize = True
        Me.Label395.BackColor = System.Drawing.Color.Transparent
        Me.Label395.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label395.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label395.Location = New System.Drawing.Point(42, 16)
        Me.Label395.Name = "Label395"
        Me.Label395.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label395.Size = New System.Drawing.Size(26, 17)
        Me.Label395.TabIndex = 1
        Me.Label395.Text = "Late"
        Me.Label395.UseCompatibleTextRendering = True
        '
        'Frame51
        '
        Me.Frame51.BackColor = System.Drawing.Color.Transparent
        Me.Frame51.Controls.Add(Me.chkQTYcdrIEAC4E)
        Me.Frame51.Controls.Add(Me.chkQTYcdrIEAC4L)
        Me.Frame51.Controls.Add(Me.Label398)
        Me.Frame51.Controls.Add(Me.Label399)
        Me.Frame51.Controls.Add(Me.chkQTYcdrPctSpentEACL)
        Me.Frame51.Controls.Add(Me.chkQTYcdrPctCompE)
        Me.Frame51.Controls.Add(Me.chkQTYcdrPctSpentEACE)
        Me.Frame51.Controls.Add(Me.chkQTYcdrPctSpentBACE)
        Me.Frame51.Controls.Add(Me.chkQTYcdrPctCompL)
        Me.Frame51.Controls.Add(Me.chkQTYcdrPctPV)
        Me.Frame51.Controls.Add(Me.chkQTYcdrPctSVE)
        Me.Frame51.Controls.Add(Me.chkQTYcdrPctSVL)
        Me.Frame51.Controls.Add(Me.chkQTYcdrPctCVE)
        Me.Frame51.Controls.Add(Me.chkQTYcdrPctCVL)
        Me.Frame51.Controls.Add(Me.chkqtycdrPfactorE)
        Me.Frame51.Controls.Add(Me.chkQTYcdrIEAC1E)
        Me.Frame51.Controls.Add(Me.chkQTYcdrIEAC2E)
        Me.Frame51.Controls.Add(Me.chkQTYcdrIEAC3E)
        Me.Frame51.Controls.Add(Me.chkQTYcdrEAC)
        Me.Frame51.Controls.Add(Me.chkQTYcdrBACdelta)
        Me.Frame51.Controls.Add(Me.chkQTYcdrEACvarPct)
        Me.Frame51.Controls.Add(Me.chkQTYcdrEACvar)
        Me.Frame51.Controls.Add(Me.chkQTYcdrBAC2)
        Me.Frame51.Controls.Add(Me.chkQTYcdrBACvarPct)
        Me.Frame51.Controls.Add(Me.chkQTYcdrBACvar)
        Me.Frame51.Controls.Add(Me.chkQTYcdrBAC)
        Me.Frame51.Controls.Add(Me.chkQTYcdrMEACE)
        Me.Frame51.Controls.Add(Me.chkqtycdrPfactorL)
        Me.Frame51.Controls.Add(Me.chkQTYcdrIEAC1L)
        Me.Frame51.Controls.Add(Me.chkQTYcdrIEAC2L)
        Me.Frame51.Controls.Add(Me.chkQTYcdrIEAC3L)
        Me.Frame51.Controls.Add(Me.chkQTYcdrMEACL)
        Me.Frame51.Controls.Add(Me.chkQTYcdrPctSpentBACL)
        Me.Frame51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame51.Location = New System.Drawing.Point(639, 19)
        Me.Frame51.Name = "Frame51"
        Me.Frame51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame51.Size = New System.Drawing.Size(78, 601)
        Me.Frame51.TabIndex = 54
        Me.Frame51.TabStop = False
        Me.Frame51.Text = "Quantity"
        Me.Frame51.UseCompatibleTextRendering = True
        '
        'chkQTYcdrIEAC4E
        '
        Me.chkQTYcdrIEAC4E.AutoSize = True
        Me.chkQTYcdrIEAC4E.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrIEAC4E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrIEAC4E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrIEAC4E.Location = New System.Drawing.Point(13, 336)
        Me.chkQTYcdrIEAC4E.Name = "chkQTYcdrIEAC4E"
        Me.chkQTYcdrIEAC4E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrIEAC4E.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrIEAC4E.TabIndex = 19
    End Sub

End Class
