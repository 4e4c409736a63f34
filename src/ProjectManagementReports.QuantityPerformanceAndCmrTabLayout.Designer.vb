Partial Class ProjectManagementReports
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.chkWRKcdrBACorig.Location = New System.Drawing.Point(30, 576)
        Me.chkWRKcdrBACorig.Name = "chkWRKcdrBACorig"
        Me.chkWRKcdrBACorig.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrBACorig.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrBACorig.TabIndex = 27
        Me.chkWRKcdrBACorig.UseCompatibleTextRendering = True
        Me.chkWRKcdrBACorig.UseVisualStyleBackColor = True
        '
        'chkWRKcdrAV
        '
        Me.chkWRKcdrAV.AutoSize = True
        Me.chkWRKcdrAV.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrAV.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrAV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrAV.Location = New System.Drawing.Point(30, 556)
        Me.chkWRKcdrAV.Name = "chkWRKcdrAV"
        Me.chkWRKcdrAV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrAV.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrAV.TabIndex = 27
        Me.chkWRKcdrAV.UseCompatibleTextRendering = True
        Me.chkWRKcdrAV.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSCOM_E
        '
        Me.chkWRKcdrSCOM_E.AutoSize = True
        Me.chkWRKcdrSCOM_E.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrSCOM_E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSCOM_E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSCOM_E.Location = New System.Drawing.Point(13, 496)
        Me.chkWRKcdrSCOM_E.Name = "chkWRKcdrSCOM_E"
        Me.chkWRKcdrSCOM_E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSCOM_E.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSCOM_E.TabIndex = 27
        Me.chkWRKcdrSCOM_E.UseCompatibleTextRendering = True
        Me.chkWRKcdrSCOM_E.UseVisualStyleBackColor = True
        '
        'chkWRKcdrTCPIEACE
        '
        Me.chkWRKcdrTCPIEACE.AutoSize = True
        Me.chkWRKcdrTCPIEACE.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrTCPIEACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrTCPIEACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrTCPIEACE.Location = New System.Drawing.Point(13, 396)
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
        Me.chkWRKcdrTCPIBACE.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrTCPIBACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrTCPIBACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrTCPIBACE.Location = New System.Drawing.Point(13, 376)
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
        Me.chkWRKcdrTCPIBACL.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrTCPIBACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrTCPIBACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrTCPIBACL.Location = New System.Drawing.Point(52, 376)
        Me.chkWRKcdrTCPIBACL.Name = "chkWRKcdrTCPIBACL"
        Me.chkWRKcdrTCPIBACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrTCPIBACL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrTCPIBACL.TabIndex = 20
        Me.chkWRKcdrTCPIBACL.UseCompatibleTextRendering = True
        Me.chkWRKcdrTCPIBACL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSCOM_L
        '
        Me.chkWRKcdrSCOM_L.AutoSize = True
        Me.chkWRKcdrSCOM_L.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrSCOM_L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSCOM_L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSCOM_L.Location = New System.Drawing.Point(52, 496)
        Me.chkWRKcdrSCOM_L.Name = "chkWRKcdrSCOM_L"
        Me.chkWRKcdrSCOM_L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSCOM_L.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSCOM_L.TabIndex = 28
        Me.chkWRKcdrSCOM_L.UseCompatibleTextRendering = True
        Me.chkWRKcdrSCOM_L.UseVisualStyleBackColor = True
        '
        'chkWRKcdrTCPIEACL
        '
        Me.chkWRKcdrTCPIEACL.AutoSize = True
        Me.chkWRKcdrTCPIEACL.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrTCPIEACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrTCPIEACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrTCPIEACL.Location = New System.Drawing.Point(52, 396)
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
        Me.chkWRKcdrSRIL.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrSRIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSRIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSRIL.Location = New System.Drawing.Point(52, 316)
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
        Me.chkWRKcdrSRIE.BackColor = System.Drawing.Color.Transparent
        Me.chkWRKcdrSRIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSRIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSRIE.Location = New System.Drawing.Point(13, 316)
        Me.chkWRKcdrSRIE.Name = "chkWRKcdrSRIE"
        Me.chkWRKcdrSRIE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSRIE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSRIE.TabIndex = 17
        Me.chkWRKcdrSRIE.UseCompatibleTextRendering = True
        Me.chkWRKcdrSRIE.UseVisualStyleBackColor = True
        '
        'Label351
        '
        Me.Label351.AutoSize = True
        Me.Label351.BackColor = System.Drawing.Color.Transparent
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
        Me.Label352.BackColor = System.Drawing.Color.Transparent
        Me.Label352.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label352.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label352.Location = New System.Drawing.Point(46, 16)
        Me.Label352.Name = "Label352"
        Me.Label352.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label352.Size = New System.Drawing.Size(26, 17)
        Me.Label352.TabIndex = 1
        Me.Label352.Text = "Late"
        Me.Label352.UseCompatibleTextRendering = True
        '
        'Frame47
        '
        Me.Frame47.BackColor = System.Drawing.Color.Transparent
        Me.Frame47.Controls.Add(Me.chkQTYcdrSPVE)
        Me.Frame47.Controls.Add(Me.chkQTYcdrSPVL)
        Me.Frame47.Controls.Add(Me.chkQTYcdrACL)
        Me.Frame47.Controls.Add(Me.chkQTYcdrEVE)
        Me.Frame47.Controls.Add(Me.chkQTYcdrACE)
        Me.Frame47.Controls.Add(Me.chkQTYcdrPCOM)
        Me.Frame47.Controls.Add(Me.chkQTYcdrPctVAC)
        Me.Frame47.Controls.Add(Me.chkQTYcdrACOM)
        Me.Frame47.Controls.Add(Me.chkQTYcdrPV)
        Me.Frame47.Controls.Add(Me.chkQTYcdrVAC)
        Me.Frame47.Controls.Add(Me.chkQTYcdrEVL)
        Me.Frame47.Controls.Add(Me.chkQTYcdrSVE)
        Me.Frame47.Controls.Add(Me.chkQTYcdrSVL)
        Me.Frame47.Controls.Add(Me.chkQTYcdrCVE)
        Me.Frame47.Controls.Add(Me.chkQTYcdrCVL)
        Me.Frame47.Controls.Add(Me.chkQTYcdrSPIE)
        Me.Frame47.Controls.Add(Me.chkQTYcdrSPIL)
        Me.Frame47.Controls.Add(Me.chkQTYcdrCPIE)
        Me.Frame47.Controls.Add(Me.chkQTYcdrCPIL)
        Me.Frame47.Controls.Add(Me.chkQTYcdrBACorig)
        Me.Frame47.Controls.Add(Me.chkQtycdrAV)
        Me.Frame47.Controls.Add(Me.chkQTYcdrSCOM_E)
        Me.Frame47.Controls.Add(Me.chkQTYcdrTCPIEACE)
        Me.Frame47.Controls.Add(Me.chkQTYcdrTCPIBACE)
        Me.Frame47.Controls.Add(Me.chkQTYcdrTCPIBACL)
        Me.Frame47.Controls.Add(Me.chkQTYcdrSCOM_L)
        Me.Frame47.Controls.Add(Me.chkQTYcdrTCPIEACL)
        Me.Frame47.Controls.Add(Me.chkQTYcdrSRIL)
        Me.Frame47.Controls.Add(Me.chkQTYcdrSRIE)
        Me.Frame47.Controls.Add(Me.Label355)
        Me.Frame47.Controls.Add(Me.Label356)
        Me.Frame47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame47.Location = New System.Drawing.Point(254, 19)
        Me.Frame47.Name = "Frame47"
        Me.Frame47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame47.Size = New System.Drawing.Size(78, 601)
        Me.Frame47.TabIndex = 26
        Me.Frame47.TabStop = False
        Me.Frame47.Text = "Quantitiy"
        Me.Frame47.UseCompatibleTextRendering = True
        '
        'chkQTYcdrSPVE
        '
        Me.chkQTYcdrSPVE.AutoSize = True
        Me.chkQTYcdrSPVE.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrSPVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSPVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSPVE.Location = New System.Drawing.Point(13, 176)
        Me.chkQTYcdrSPVE.Name = "chkQTYcdrSPVE"
        Me.chkQTYcdrSPVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSPVE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSPVE.TabIndex = 11
        Me.chkQTYcdrSPVE.UseCompatibleTextRendering = True
        Me.chkQTYcdrSPVE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrSPVL
        '
        Me.chkQTYcdrSPVL.AutoSize = True
        Me.chkQTYcdrSPVL.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrSPVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSPVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSPVL.Location = New System.Drawing.Point(48, 176)
        Me.chkQTYcdrSPVL.Name = "chkQTYcdrSPVL"
        Me.chkQTYcdrSPVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSPVL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSPVL.TabIndex = 12
        Me.chkQTYcdrSPVL.UseCompatibleTextRendering = True
        Me.chkQTYcdrSPVL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrACL
        '
        Me.chkQTYcdrACL.AutoSize = True
        Me.chkQTYcdrACL.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrACL.Location = New System.Drawing.Point(48, 76)
        Me.chkQTYcdrACL.Name = "chkQTYcdrACL"
        Me.chkQTYcdrACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrACL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrACL.TabIndex = 6
        Me.chkQTYcdrACL.UseCompatibleTextRendering = True
        Me.chkQTYcdrACL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrEVE
        '
        Me.chkQTYcdrEVE.AutoSize = True
        Me.chkQTYcdrEVE.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrEVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrEVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrEVE.Location = New System.Drawing.Point(13, 36)
        Me.chkQTYcdrEVE.Name = "chkQTYcdrEVE"
        Me.chkQTYcdrEVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrEVE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrEVE.TabIndex = 2
        Me.chkQTYcdrEVE.UseCompatibleTextRendering = True
        Me.chkQTYcdrEVE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrACE
        '
        Me.chkQTYcdrACE.AutoSize = True
        Me.chkQTYcdrACE.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrACE.Location = New System.Drawing.Point(13, 76)
        Me.chkQTYcdrACE.Name = "chkQTYcdrACE"
        Me.chkQTYcdrACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrACE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrACE.TabIndex = 5
        Me.chkQTYcdrACE.UseCompatibleTextRendering = True
        Me.chkQTYcdrACE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrPCOM
        '
        Me.chkQTYcdrPCOM.AutoSize = True
        Me.chkQTYcdrPCOM.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrPCOM.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrPCOM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrPCOM.Location = New System.Drawing.Point(30, 476)
        Me.chkQTYcdrPCOM.Name = "chkQTYcdrPCOM"
        Me.chkQTYcdrPCOM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrPCOM.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrPCOM.TabIndex = 26
        Me.chkQTYcdrPCOM.UseCompatibleTextRendering = True
        Me.chkQTYcdrPCOM.UseVisualStyleBackColor = True
        '
        'chkQTYcdrPctVAC
        '
        Me.chkQTYcdrPctVAC.AutoSize = True
        Me.chkQTYcdrPctVAC.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrPctVAC.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrPctVAC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrPctVAC.Location = New System.Drawing.Point(30, 436)
        Me.chkQTYcdrPctVAC.Name = "chkQTYcdrPctVAC"
        Me.chkQTYcdrPctVAC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrPctVAC.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrPctVAC.TabIndex = 24
        Me.chkQTYcdrPctVAC.UseCompatibleTextRendering = True
        Me.chkQTYcdrPctVAC.UseVisualStyleBackColor = True
        '
        'chkQTYcdrACOM
        '
        Me.chkQTYcdrACOM.AutoSize = True
        Me.chkQTYcdrACOM.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrACOM.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrACOM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrACOM.Location = New System.Drawing.Point(30, 456)
        Me.chkQTYcdrACOM.Name = "chkQTYcdrACOM"
        Me.chkQTYcdrACOM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrACOM.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrACOM.TabIndex = 25
        Me.chkQTYcdrACOM.UseCompatibleTextRendering = True
        Me.chkQTYcdrACOM.UseVisualStyleBackColor = True
        '
        'chkQTYcdrPV
        '
        Me.chkQTYcdrPV.AutoSize = True
        Me.chkQTYcdrPV.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrPV.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrPV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrPV.Location = New System.Drawing.Point(30, 56)
        Me.chkQTYcdrPV.Name = "chkQTYcdrPV"
        Me.chkQTYcdrPV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrPV.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrPV.TabIndex = 4
        Me.chkQTYcdrPV.UseCompatibleTextRendering = True
        Me.chkQTYcdrPV.UseVisualStyleBackColor = True
        '
        'chkQTYcdrVAC
        '
        Me.chkQTYcdrVAC.AutoSize = True
        Me.chkQTYcdrVAC.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrVAC.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrVAC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrVAC.Location = New System.Drawing.Point(30, 416)
        Me.chkQTYcdrVAC.Name = "chkQTYcdrVAC"
        Me.chkQTYcdrVAC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrVAC.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrVAC.TabIndex = 23
        Me.chkQTYcdrVAC.UseCompatibleTextRendering = True
        Me.chkQTYcdrVAC.UseVisualStyleBackColor = True
        '
        'chkQTYcdrEVL
        '
        Me.chkQTYcdrEVL.AutoSize = True
        Me.chkQTYcdrEVL.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrEVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrEVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrEVL.Location = New System.Drawing.Point(48, 36)
        Me.chkQTYcdrEVL.Name = "chkQTYcdrEVL"
        Me.chkQTYcdrEVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrEVL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrEVL.TabIndex = 3
        Me.chkQTYcdrEVL.UseCompatibleTextRendering = True
        Me.chkQTYcdrEVL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrSVE
        '
        Me.chkQTYcdrSVE.AutoSize = True
        Me.chkQTYcdrSVE.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrSVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSVE.Location = New System.Drawing.Point(13, 136)
        Me.chkQTYcdrSVE.Name = "chkQTYcdrSVE"
        Me.chkQTYcdrSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSVE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSVE.TabIndex = 7
        Me.chkQTYcdrSVE.UseCompatibleTextRendering = True
        Me.chkQTYcdrSVE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrSVL
        '
        Me.chkQTYcdrSVL.AutoSize = True
        Me.chkQTYcdrSVL.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrSVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSVL.Location = New System.Drawing.Point(48, 136)
        Me.chkQTYcdrSVL.Name = "chkQTYcdrSVL"
        Me.chkQTYcdrSVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSVL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSVL.TabIndex = 8
        Me.chkQTYcdrSVL.UseCompatibleTextRendering = True
        Me.chkQTYcdrSVL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrCVE
        '
        Me.chkQTYcdrCVE.AutoSize = True
        Me.chkQTYcdrCVE.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrCVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrCVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrCVE.Location = New System.Drawing.Point(13, 156)
        Me.chkQTYcdrCVE.Name = "chkQTYcdrCVE"
        Me.chkQTYcdrCVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrCVE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrCVE.TabIndex = 9
        Me.chkQTYcdrCVE.UseCompatibleTextRendering = True
        Me.chkQTYcdrCVE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrCVL
        '
        Me.chkQTYcdrCVL.AutoSize = True
        Me.chkQTYcdrCVL.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrCVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrCVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrCVL.Location = New System.Drawing.Point(48, 156)
        Me.chkQTYcdrCVL.Name = "chkQTYcdrCVL"
        Me.chkQTYcdrCVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrCVL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrCVL.TabIndex = 10
        Me.chkQTYcdrCVL.UseCompatibleTextRendering = True
        Me.chkQTYcdrCVL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrSPIE
        '
        Me.chkQTYcdrSPIE.AutoSize = True
        Me.chkQTYcdrSPIE.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrSPIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSPIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSPIE.Location = New System.Drawing.Point(13, 276)
        Me.chkQTYcdrSPIE.Name = "chkQTYcdrSPIE"
        Me.chkQTYcdrSPIE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSPIE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSPIE.TabIndex = 13
        Me.chkQTYcdrSPIE.UseCompatibleTextRendering = True
        Me.chkQTYcdrSPIE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrSPIL
        '
        Me.chkQTYcdrSPIL.AutoSize = True
        Me.chkQTYcdrSPIL.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrSPIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSPIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSPIL.Location = New System.Drawing.Point(48, 276)
        Me.chkQTYcdrSPIL.Name = "chkQTYcdrSPIL"
        Me.chkQTYcdrSPIL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSPIL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSPIL.TabIndex = 14
        Me.chkQTYcdrSPIL.UseCompatibleTextRendering = True
        Me.chkQTYcdrSPIL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrCPIE
        '
        Me.chkQTYcdrCPIE.AutoSize = True
        Me.chkQTYcdrCPIE.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrCPIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrCPIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrCPIE.Location = New System.Drawing.Point(13, 296)
        Me.chkQTYcdrCPIE.Name = "chkQTYcdrCPIE"
        Me.chkQTYcdrCPIE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrCPIE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrCPIE.TabIndex = 15
        Me.chkQTYcdrCPIE.UseCompatibleTextRendering = True
        Me.chkQTYcdrCPIE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrCPIL
        '
        Me.chkQTYcdrCPIL.AutoSize = True
        Me.chkQTYcdrCPIL.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrCPIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrCPIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrCPIL.Location = New System.Drawing.Point(48, 296)
        Me.chkQTYcdrCPIL.Name = "chkQTYcdrCPIL"
        Me.chkQTYcdrCPIL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrCPIL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrCPIL.TabIndex = 16
        Me.chkQTYcdrCPIL.UseCompatibleTextRendering = True
        Me.chkQTYcdrCPIL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrBACorig
        '
        Me.chkQTYcdrBACorig.AutoSize = True
        Me.chkQTYcdrBACorig.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrBACorig.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrBACorig.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrBACorig.Location = New System.Drawing.Point(30, 576)
        Me.chkQTYcdrBACorig.Name = "chkQTYcdrBACorig"
        Me.chkQTYcdrBACorig.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrBACorig.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrBACorig.TabIndex = 27
        Me.chkQTYcdrBACorig.UseCompatibleTextRendering = True
        Me.chkQTYcdrBACorig.UseVisualStyleBackColor = True
        '
        'chkQtycdrAV
        '
        Me.chkQtycdrAV.AutoSize = True
        Me.chkQtycdrAV.BackColor = System.Drawing.Color.Transparent
        Me.chkQtycdrAV.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtycdrAV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtycdrAV.Location = New System.Drawing.Point(30, 556)
        Me.chkQtycdrAV.Name = "chkQtycdrAV"
        Me.chkQtycdrAV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtycdrAV.Size = New System.Drawing.Size(15, 14)
        Me.chkQtycdrAV.TabIndex = 27
        Me.chkQtycdrAV.UseCompatibleTextRendering = True
        Me.chkQtycdrAV.UseVisualStyleBackColor = True
        '
        'chkQTYcdrSCOM_E
        '
        Me.chkQTYcdrSCOM_E.AutoSize = True
        Me.chkQTYcdrSCOM_E.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrSCOM_E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSCOM_E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSCOM_E.Location = New System.Drawing.Point(13, 496)
        Me.chkQTYcdrSCOM_E.Name = "chkQTYcdrSCOM_E"
        Me.chkQTYcdrSCOM_E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSCOM_E.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSCOM_E.TabIndex = 27
        Me.chkQTYcdrSCOM_E.UseCompatibleTextRendering = True
        Me.chkQTYcdrSCOM_E.UseVisualStyleBackColor = True
        '
        'chkQTYcdrTCPIEACE
        '
        Me.chkQTYcdrTCPIEACE.AutoSize = True
        Me.chkQTYcdrTCPIEACE.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrTCPIEACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrTCPIEACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrTCPIEACE.Location = New System.Drawing.Point(13, 396)
        Me.chkQTYcdrTCPIEACE.Name = "chkQTYcdrTCPIEACE"
        Me.chkQTYcdrTCPIEACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrTCPIEACE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrTCPIEACE.TabIndex = 21
        Me.chkQTYcdrTCPIEACE.UseCompatibleTextRendering = True
        Me.chkQTYcdrTCPIEACE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrTCPIBACE
        '
        Me.chkQTYcdrTCPIBACE.AutoSize = True
        Me.chkQTYcdrTCPIBACE.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrTCPIBACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrTCPIBACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrTCPIBACE.Location = New System.Drawing.Point(13, 376)
        Me.chkQTYcdrTCPIBACE.Name = "chkQTYcdrTCPIBACE"
        Me.chkQTYcdrTCPIBACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrTCPIBACE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrTCPIBACE.TabIndex = 19
        Me.chkQTYcdrTCPIBACE.UseCompatibleTextRendering = True
        Me.chkQTYcdrTCPIBACE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrTCPIBACL
        '
        Me.chkQTYcdrTCPIBACL.AutoSize = True
        Me.chkQTYcdrTCPIBACL.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrTCPIBACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrTCPIBACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrTCPIBACL.Location = New System.Drawing.Point(48, 376)
        Me.chkQTYcdrTCPIBACL.Name = "chkQTYcdrTCPIBACL"
        Me.chkQTYcdrTCPIBACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrTCPIBACL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrTCPIBACL.TabIndex = 20
        Me.chkQTYcdrTCPIBACL.UseCompatibleTextRendering = True
        Me.chkQTYcdrTCPIBACL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrSCOM_L
        '
        Me.chkQTYcdrSCOM_L.AutoSize = True
        Me.chkQTYcdrSCOM_L.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrSCOM_L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSCOM_L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSCOM_L.Location = New System.Drawing.Point(48, 496)
        Me.chkQTYcdrSCOM_L.Name = "chkQTYcdrSCOM_L"
        Me.chkQTYcdrSCOM_L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSCOM_L.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSCOM_L.TabIndex = 28
        Me.chkQTYcdrSCOM_L.UseCompatibleTextRendering = True
        Me.chkQTYcdrSCOM_L.UseVisualStyleBackColor = True
        '
        'chkQTYcdrTCPIEACL
        '
        Me.chkQTYcdrTCPIEACL.AutoSize = True
        Me.chkQTYcdrTCPIEACL.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrTCPIEACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrTCPIEACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrTCPIEACL.Location = New System.Drawing.Point(48, 396)
        Me.chkQTYcdrTCPIEACL.Name = "chkQTYcdrTCPIEACL"
        Me.chkQTYcdrTCPIEACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrTCPIEACL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrTCPIEACL.TabIndex = 22
        Me.chkQTYcdrTCPIEACL.UseCompatibleTextRendering = True
        Me.chkQTYcdrTCPIEACL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrSRIL
        '
        Me.chkQTYcdrSRIL.AutoSize = True
        Me.chkQTYcdrSRIL.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrSRIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSRIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSRIL.Location = New System.Drawing.Point(48, 316)
        Me.chkQTYcdrSRIL.Name = "chkQTYcdrSRIL"
        Me.chkQTYcdrSRIL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSRIL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSRIL.TabIndex = 18
        Me.chkQTYcdrSRIL.UseCompatibleTextRendering = True
        Me.chkQTYcdrSRIL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrSRIE
        '
        Me.chkQTYcdrSRIE.AutoSize = True
        Me.chkQTYcdrSRIE.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrSRIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSRIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSRIE.Location = New System.Drawing.Point(13, 316)
        Me.chkQTYcdrSRIE.Name = "chkQTYcdrSRIE"
        Me.chkQTYcdrSRIE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSRIE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSRIE.TabIndex = 17
        Me.chkQTYcdrSRIE.UseCompatibleTextRendering = True
        Me.chkQTYcdrSRIE.UseVisualStyleBackColor = True
        '
        'Label355
        '
        Me.Label355.AutoSize = True
        Me.Label355.BackColor = System.Drawing.Color.Transparent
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
        Me.Label356.BackColor = System.Drawing.Color.Transparent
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
        'Label362
        '
        Me.Label362.AutoSize = True
        Me.Label362.BackColor = System.Drawing.Color.Transparent
        Me.Label362.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label362.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label362.Location = New System.Drawing.Point(6, 275)
        Me.Label362.Name = "Label362"
        Me.Label362.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label362.Size = New System.Drawing.Size(29, 17)
        Me.Label362.TabIndex = 11
        Me.Label362.Text = "PVar"
        Me.Label362.UseCompatibleTextRendering = True
        '
        'Label363
        '
        Me.Label363.AutoSize = True
        Me.Label363.BackColor = System.Drawing.Color.Transparent
        Me.Label363.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label363.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label363.Location = New System.Drawing.Point(6, 295)
        Me.Label363.Name = "Label363"
        Me.Label363.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label363.Size = New System.Drawing.Size(22, 17)
        Me.Label363.TabIndex = 12
        Me.Label363.Text = "SPI"
        Me.Label363.UseCompatibleTextRendering = True
        '
        'Label364
        '
        Me.Label364.AutoSize = True
        Me.Label364.BackColor = System.Drawing.Color.Transparent
        Me.Label364.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label364.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label364.Location = New System.Drawing.Point(6, 315)
        Me.Label364.Name = "Label364"
        Me.Label364.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label364.Size = New System.Drawing.Size(70, 17)
        Me.Label364.TabIndex = 13
        Me.Label364.Text = "CPI/WPI/QPI"
        Me.Label364.UseCompatibleTextRendering = True
        '
        'Label367
        '
        Me.Label367.AutoSize = True
        Me.Label367.BackColor = System.Drawing.Color.Transparent
        Me.Label367.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label367.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label367.Location = New System.Drawing.Point(6, 335)
        Me.Label367.Name = "Label367"
        Me.Label367.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label367.Size = New System.Drawing.Size(23, 17)
        Me.Label367.TabIndex = 14
        Me.Label367.Text = "SRI"
        Me.Label367.UseCompatibleTextRendering = True
        '
        'Label368
        '
        Me.Label368.AutoSize = True
        Me.Label368.BackColor = System.Drawing.Color.Transparent
        Me.Label368.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label368.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label368.Location = New System.Drawing.Point(6, 355)
        Me.Label368.Name = "Label368"
        Me.Label368.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label368.Size = New System.Drawing.Size(38, 17)
        Me.Label368.TabIndex = 15
        Me.Label368.Text = "SPSPI"
        Me.Label368.UseCompatibleTextRendering = True
        '
        'Label369
        '
        Me.Label369.AutoSize = True
        Me.Label369.BackColor = System.Drawing.Color.Transparent
        Me.Label369.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label369.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label369.Location = New System.Drawing.Point(6, 375)
        Me.Label369.Name = "Label369"
        Me.Label369.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label369.Size = New System.Drawing.Size(22, 17)
        Me.Label369.TabIndex = 16
        Me.Label369.Text = "PPI"
        Me.Label369.UseCompatibleTextRendering = True
        '
        'Label370
        '
        Me.Label370.AutoSize = True
        Me.Label370.BackColor = System.Drawing.Color.Transparent
        Me.Label370.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label370.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label370.Location = New System.Drawing.Point(6, 395)
        Me.Label370.Name = "Label370"
        Me.Label370.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label370.Size = New System.Drawing.Size(61, 17)
        Me.Label370.TabIndex = 17
        Me.Label370.Text = "TCPI(BAC)"
        Me.Label370.UseCompatibleTextRendering = True
        '
        'Label371
        '
        Me.Label371.AutoSize = True
        Me.Label371.BackColor = System.Drawing.Color.Transparent
        Me.Label371.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label371.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label371.Location = New System.Drawing.Point(6, 415)
        Me.Label371.Name = "Label371"
        Me.Label371.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label371.Size = New System.Drawing.Size(61, 17)
        Me.Label371.TabIndex = 18
        Me.Label371.Text = "TCPI(EAC)"
        Me.Label371.UseCompatibleTextRendering = True
        '
        'Label473
        '
        Me.Label473.AutoSize = True
        Me.Label473.BackColor = System.Drawing.Color.Transparent
        Me.Label473.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label473.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label473.Location = New System.Drawing.Point(6, 195)
        Me.Label473.Name = "Label473"
        Me.Label473.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label473.Size = New System.Drawing.Size(27, 17)
        Me.Label473.TabIndex = 7
        Me.Label473.Text = "SPV"
        Me.Label473.UseCompatibleTextRendering = True
        '
        'CmdReportOptions
        '
        Me.CmdReportOptions.Location = New System.Drawing.Point(832, 10)
        Me.CmdReportOptions.Name = "CmdReportOptions"
        Me.CmdReportOptions.Size = New System.Drawing.Size(88, 23)
        Me.CmdReportOptions.TabIndex = 6
        Me.CmdReportOptions.Text = "Report Options"
        Me.CmdReportOptions.UseCompatibleTextRendering = True
        Me.CmdReportOptions.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(12, 15)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(55, 17)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Workbook"
        Me.Label20.UseCompatibleTextRendering = True
        '
        'CboFiles
        '
        Me.CboFiles.BackColor = System.Drawing.SystemColors.Window
        Me.CboFiles.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboFiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboFiles.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboFiles.Location = New System.Drawing.Point(73, 12)
        Me.CboFiles.Name = "CboFiles"
        Me.CboFiles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboFiles.Size = New System.Drawing.Size(646, 21)
        Me.CboFiles.TabIndex = 1
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(849, 596)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseCompatibleTextRendering = True
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(768, 596)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 8
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseCompatibleTextRendering = True
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cboDestFile
        '
        Me.cboDestFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDestFile.FormattingEnabled = True
        Me.cboDestFile.Location = New System.Drawing.Point(79, 39)
        Me.cboDestFile.Name = "cboDestFile"
        Me.cboDestFile.Size = New System.Drawing.Size(841, 21)
        Me.cboDestFile.TabIndex = 3
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(12, 42)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(61, 17)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "Destination"
        Me.Label36.UseCompatibleTextRendering = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Location = New System.Drawing.Point(12, 66)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(912, 524)
        Me.TabControl1.TabIndex = 7
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.EnableCMR)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.Frame44)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(904, 498)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Cost Management Report"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'EnableCMR
        '
        Me.EnableCMR.AutoSize = True
        Me.EnableCMR.Location = New System.Drawing.Point(6, 6)
        Me.EnableCMR.Name = "EnableCMR"
        Me.EnableCMR.Size = New System.Drawing.Size(191, 18)
        Me.EnableCMR.TabIndex = 0
        Me.EnableCMR.Text = "Enable Cost Management Report"
        Me.EnableCMR.UseCompatibleTextRendering = True
        Me.EnableCMR.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.IncludeUnits)
        Me.GroupBox3.Controls.Add(Me.includeProject)
        Me.GroupBox3.Controls.Add(Me.includeWBS)
        Me.GroupBox3.Controls.Add(Me.IncludeResources)
        Me.GroupBox3.Controls.Add(Me.IncludeOBS)
        Me.GroupBox3.Controls.Add(Me.includeUser2)
        Me.GroupBox3.Controls.Add(Me.includeStage)
        Me.GroupBox3.Controls.Add(Me.IncludeCA)
        Me.GroupBox3.Controls.Add(Me.includeUser1)
        Me.GroupBox3.Controls.Add(Me.includeArea)
        Me.GroupBox3.Controls.Add(Me.ChkDates)
        Me.GroupBox3.Location = New System.Drawing.Point(742, 307)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(136, 287)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Additional Fields"
        Me.GroupBox3.UseCompatibleTextRendering = True
        '
        'IncludeUnits
        '
        Me.IncludeUnits.AutoSize = True
        Me.IncludeUnits.Location = New System.Drawing.Point(6, 259)
        Me.IncludeUnits.Name = "IncludeUnits"
        Me.IncludeUnits.Size = New System.Drawing.Size(89, 18)
        Me.IncludeUnits.TabIndex = 10
        Me.IncludeUnits.Text = "Include Units"
        Me.IncludeUnits.UseCompatibleTextRendering = True
        Me.IncludeUnits.UseVisualStyleBackColor = True
        '
        'includeProject
        '
        Me.includeProject.AutoSize = True
        Me.includeProject.Location = New System.Drawing.Point(6, 19)
        Me.includeProject.Name = "includeProject"
        Me.includeProject.Size = New System.Drawing.Size(98, 18)
        Me.includeProject.TabIndex = 0
        Me.includeProject.Text = "Include Project"
        Me.includeProject.UseCompatibleTextRendering = True
        Me.includeProject.UseVisualStyleBackColor = True
        '
        'includeWBS
        '
        Me.includeWBS.AutoSize = True
        Me.includeWBS.Checked = True
        Me.includeWBS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.includeWBS.Location = New System.Drawing.Point(6, 43)
        Me.includeWBS.Name = "includeWBS"
        Me.includeWBS.Size = New System.Drawing.Size(89, 18)
        Me.includeWBS.TabIndex = 1
        Me.includeWBS.Text = "Include WBS"
        Me.includeWBS.UseCompatibleTextRendering = True
        Me.includeWBS.UseVisualStyleBackColor = True
        '
        'IncludeResources
        '
        Me.IncludeResources.AutoSize = True
        Me.IncludeResources.Checked = True
        Me.IncludeResources.CheckState = System.Windows.Forms.CheckState.Checked
        Me.IncludeResources.Location = New System.Drawing.Point(6, 139)
        Me.IncludeResources.Name = "IncludeResources"
        Me.IncludeResources.Size = New System.Drawing.Size(117, 18)
        Me.IncludeResources.TabIndex = 5
        Me.IncludeResources.Text = "Include Resources"
        Me.IncludeResources.UseCompatibleTextRendering = True
        Me.IncludeResources.UseVisualStyleBackColor = True
        '
        'IncludeOBS
        '
        Me.IncludeOBS.AutoSize = True
        Me.IncludeOBS.Checked = True
        Me.IncludeOBS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.IncludeOBS.Location = New System.Drawing.Point(6, 115)
        Me.IncludeOBS.Name = "IncludeOBS"
        Me.IncludeOBS.Size = New System.Drawing.Size(87, 18)
        Me.IncludeOBS.TabIndex = 4
        Me.IncludeOBS.Text = "Include OBS"
        Me.IncludeOBS.UseCompatibleTextRendering = True
        Me.IncludeOBS.UseVisualStyleBackColor = True
        '
        'includeUser2
        '
        Me.includeUser2.AutoSize = True
        Me.includeUser2.Location = New System.Drawing.Point(6, 235)
        Me.includeUser2.Name = "includeUser2"
        Me.includeUser2.Size = New System.Drawing.Size(93, 18)
        Me.includeUser2.TabIndex = 9
        Me.includeUser2.Text = "Include User2"
        Me.includeUser2.UseCompatibleTextRendering = True
        Me.includeUser2.UseVisualStyleBackColor = True
        '
        'includeStage
        '
        Me.includeStage.AutoSize = True
        Me.includeStage.Location = New System.Drawing.Point(6, 163)
        Me.includeStage.Name = "includeStage"
        Me.includeStage.Size = New System.Drawing.Size(92, 18)
        Me.includeStage.TabIndex = 6
        Me.includeStage.Text = "Include Stage"
        Me.includeStage.UseCompatibleTextRendering = True
        Me.includeStage.UseVisualStyleBackColor = True
        '
        'IncludeCA
        '
        Me.IncludeCA.AutoSize = True
        Me.IncludeCA.Checked = True
        Me.IncludeCA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.IncludeCA.Location = New System.Drawing.Point(6, 91)
        Me.IncludeCA.Name = "IncludeCA"
        Me.IncludeCA.Size = New System.Drawing.Size(79, 18)
        Me.IncludeCA.TabIndex = 3
        Me.IncludeCA.Text = "Include CA"
        Me.IncludeCA.UseCompatibleTextRendering = True
        Me.IncludeCA.UseVisualStyleBackColor = True
        '
        'includeUser1
        '
        Me.includeUser1.AutoSize = True
        Me.includeUser1.Location = New System.Drawing.Point(6, 211)
        Me.includeUser1.Name = "includeUser1"
        Me.includeUser1.Size = New System.Drawing.Size(93, 18)
        Me.includeUser1.TabIndex = 8
        Me.includeUser1.Text = "Include User1"
        Me.includeUser1.UseCompatibleTextRendering = True
        Me.includeUser1.UseVisualStyleBackColor = True
        '
        'includeArea
        '
        Me.includeArea.AutoSize = True
        Me.includeArea.Location = New System.Drawing.Point(6, 187)
        Me.includeArea.Name = "includeArea"
        Me.includeArea.Size = New System.Drawing.Size(87, 18)
        Me.includeArea.TabIndex = 7
        Me.includeArea.Text = "Include Area"
        Me.includeArea.UseCompatibleTextRendering = True
        Me.includeArea.UseVisualStyleBackColor = True
        '
        'ChkDates
        '
        Me.ChkDates.AutoSize = True
        Me.ChkDates.Location = New System.Drawing.Point(6, 67)
        Me.ChkDates.Name = "ChkDates"
        Me.ChkDates.Size = New System.Drawing.Size(92, 18)
        Me.ChkDates.TabIndex = 2
        Me.ChkDates.Text = "Include Dates"
        Me.ChkDates.UseCompatibleTextRendering = True
        Me.ChkDates.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Grouping4)
        Me.GroupBox1.Controls.Add(Me.Grouping3)
        Me.GroupBox1.Controls.Add(Me.Grouping2)
        Me.GroupBox1.Controls.Add(Me.Grouping1)
        Me.GroupBox1.Location = New System.Drawing.Point(742, 29)
    End Sub

End Class
