Partial Friend Class frmCrossTab
Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart15()
Label386.Location = New System.Drawing.Point(6, 95)
Me.Label386.Name = "Label386"
Me.Label386.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label386.Size = New System.Drawing.Size(64, 17)
Me.Label386.TabIndex = 2
Me.Label386.Text = "AC% (EAC)"
Me.Label386.UseCompatibleTextRendering = True
'Label387
'
Me.Label387.AutoSize = True
Me.Label387.Cursor = System.Windows.Forms.Cursors.Default
Me.Label387.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label387.Location = New System.Drawing.Point(6, 55)
Me.Label387.Name = "Label387"
Me.Label387.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label387.Size = New System.Drawing.Size(63, 17)
Me.Label387.TabIndex = 0
Me.Label387.Text = "EV% (BAC)"
Me.Label387.UseCompatibleTextRendering = True
'Label388
'
Me.Label388.AutoSize = True
Me.Label388.Cursor = System.Windows.Forms.Cursors.Default
Me.Label388.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label388.Location = New System.Drawing.Point(6, 235)
Me.Label388.Name = "Label388"
Me.Label388.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label388.Size = New System.Drawing.Size(44, 17)
Me.Label388.TabIndex = 9
Me.Label388.Text = "%SPSV"
Me.Label388.UseCompatibleTextRendering = True
'Label389
'
Me.Label389.AutoSize = True
Me.Label389.Cursor = System.Windows.Forms.Cursors.Default
Me.Label389.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label389.Location = New System.Drawing.Point(6, 215)
Me.Label389.Name = "Label389"
Me.Label389.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label389.Size = New System.Drawing.Size(29, 17)
Me.Label389.TabIndex = 8
Me.Label389.Text = "%PP"
Me.Label389.UseCompatibleTextRendering = True
'Label392
'
Me.Label392.AutoSize = True
Me.Label392.Cursor = System.Windows.Forms.Cursors.Default
Me.Label392.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label392.Location = New System.Drawing.Point(6, 175)
Me.Label392.Name = "Label392"
Me.Label392.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label392.Size = New System.Drawing.Size(37, 17)
Me.Label392.TabIndex = 6
Me.Label392.Text = "%SPV"
Me.Label392.UseCompatibleTextRendering = True
'Label393
'
Me.Label393.AutoSize = True
Me.Label393.Cursor = System.Windows.Forms.Cursors.Default
Me.Label393.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label393.Location = New System.Drawing.Point(6, 135)
Me.Label393.Name = "Label393"
Me.Label393.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label393.Size = New System.Drawing.Size(29, 17)
Me.Label393.TabIndex = 4
Me.Label393.Text = "%SV"
Me.Label393.UseCompatibleTextRendering = True
'Frame50
'
Me.Frame50.Controls.Add(Me.Label394)
Me.Frame50.Controls.Add(Me.Label395)
Me.Frame50.Controls.Add(Me.chkWRKcdrPctSpentEACL)
Me.Frame50.Controls.Add(Me.chkWRKcdrEVPctCompE)
Me.Frame50.Controls.Add(Me.chkWRKcdrPctSpentEACE)
Me.Frame50.Controls.Add(Me.chkWRKcdrPctSpentBACE)
Me.Frame50.Controls.Add(Me.chkWRKcdrEVPctCompL)
Me.Frame50.Controls.Add(Me.chkWRKcdrIEAC2E)
Me.Frame50.Controls.Add(Me.chkWRKcdrIEAC1E)
Me.Frame50.Controls.Add(Me.chkWRKcdrIEAC3E)
Me.Frame50.Controls.Add(Me.chkWRKcdrVAC)
Me.Frame50.Controls.Add(Me.chkWRKcdrEAC)
Me.Frame50.Controls.Add(Me.chkWRKcdrBAC2)
Me.Frame50.Controls.Add(Me.chkWRKcdrBAC)
Me.Frame50.Controls.Add(Me.chkWRKcdrMEACE)
Me.Frame50.Controls.Add(Me.chkWRKcdrPctPV)
Me.Frame50.Controls.Add(Me.chkWRKcdrPctSVE)
Me.Frame50.Controls.Add(Me.chkWRKcdrPctSVL)
Me.Frame50.Controls.Add(Me.chkWrkcdrPctSPVE)
Me.Frame50.Controls.Add(Me.chkWRKcdrPctCVE)
Me.Frame50.Controls.Add(Me.chkWrkcdrPctSPVL)
Me.Frame50.Controls.Add(Me.chkWRKcdrPctCVL)
Me.Frame50.Controls.Add(Me.chkWRKcdrIEAC2L)
Me.Frame50.Controls.Add(Me.chkWRKcdrIEAC1L)
Me.Frame50.Controls.Add(Me.chkWRKcdrIEAC3L)
Me.Frame50.Controls.Add(Me.chkWRKcdrMEACL)
Me.Frame50.Controls.Add(Me.chkWRKcdrPctSpentBACL)
Me.Frame50.Controls.Add(Me.chkWRKcdrIEAC4E)
Me.Frame50.Controls.Add(Me.chkWRKcdrIEAC4L)
Me.Frame50.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame50.Location = New System.Drawing.Point(189, 19)
Me.Frame50.Name = "Frame50"
Me.Frame50.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame50.Size = New System.Drawing.Size(80, 543)
Me.Frame50.TabIndex = 20
Me.Frame50.TabStop = False
Me.Frame50.Text = "Work"
Me.Frame50.UseCompatibleTextRendering = True
'Label394
'
Me.Label394.AutoSize = True
Me.Label394.Cursor = System.Windows.Forms.Cursors.Default
Me.Label394.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label394.Location = New System.Drawing.Point(6, 16)
Me.Label394.Name = "Label394"
Me.Label394.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label394.Size = New System.Drawing.Size(30, 17)
Me.Label394.TabIndex = 0
Me.Label394.Text = "Early"
Me.Label394.UseCompatibleTextRendering = True
'Label395
'
Me.Label395.AutoSize = True
Me.Label395.Cursor = System.Windows.Forms.Cursors.Default
Me.Label395.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label395.Location = New System.Drawing.Point(42, 16)
Me.Label395.Name = "Label395"
Me.Label395.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label395.Size = New System.Drawing.Size(26, 17)
Me.Label395.TabIndex = 1
Me.Label395.Text = "Late"
Me.Label395.UseCompatibleTextRendering = True
'chkWRKcdrPctSpentEACL
'
Me.chkWRKcdrPctSpentEACL.AutoSize = True
Me.chkWRKcdrPctSpentEACL.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrPctSpentEACL.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrPctSpentEACL.Location = New System.Drawing.Point(48, 76)
Me.chkWRKcdrPctSpentEACL.Name = "chkWRKcdrPctSpentEACL"
Me.chkWRKcdrPctSpentEACL.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrPctSpentEACL.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrPctSpentEACL.TabIndex = 7
Me.chkWRKcdrPctSpentEACL.UseCompatibleTextRendering = True
Me.chkWRKcdrPctSpentEACL.UseVisualStyleBackColor = True
'chkWRKcdrEVPctCompE
'
Me.chkWRKcdrEVPctCompE.AutoSize = True
Me.chkWRKcdrEVPctCompE.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrEVPctCompE.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrEVPctCompE.Location = New System.Drawing.Point(14, 36)
Me.chkWRKcdrEVPctCompE.Name = "chkWRKcdrEVPctCompE"
Me.chkWRKcdrEVPctCompE.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrEVPctCompE.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrEVPctCompE.TabIndex = 2
Me.chkWRKcdrEVPctCompE.UseCompatibleTextRendering = True
Me.chkWRKcdrEVPctCompE.UseVisualStyleBackColor = True
'chkWRKcdrPctSpentEACE
'
Me.chkWRKcdrPctSpentEACE.AutoSize = True
Me.chkWRKcdrPctSpentEACE.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrPctSpentEACE.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrPctSpentEACE.Location = New System.Drawing.Point(14, 76)
Me.chkWRKcdrPctSpentEACE.Name = "chkWRKcdrPctSpentEACE"
Me.chkWRKcdrPctSpentEACE.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrPctSpentEACE.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrPctSpentEACE.TabIndex = 6
Me.chkWRKcdrPctSpentEACE.UseCompatibleTextRendering = True
Me.chkWRKcdrPctSpentEACE.UseVisualStyleBackColor = True
'chkWRKcdrPctSpentBACE
'
Me.chkWRKcdrPctSpentBACE.AutoSize = True
Me.chkWRKcdrPctSpentBACE.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrPctSpentBACE.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrPctSpentBACE.Location = New System.Drawing.Point(14, 56)
Me.chkWRKcdrPctSpentBACE.Name = "chkWRKcdrPctSpentBACE"
Me.chkWRKcdrPctSpentBACE.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrPctSpentBACE.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrPctSpentBACE.TabIndex = 4
Me.chkWRKcdrPctSpentBACE.UseCompatibleTextRendering = True
Me.chkWRKcdrPctSpentBACE.UseVisualStyleBackColor = True
'chkWRKcdrEVPctCompL
'
Me.chkWRKcdrEVPctCompL.AutoSize = True
Me.chkWRKcdrEVPctCompL.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrEVPctCompL.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrEVPctCompL.Location = New System.Drawing.Point(48, 36)
Me.chkWRKcdrEVPctCompL.Name = "chkWRKcdrEVPctCompL"
Me.chkWRKcdrEVPctCompL.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrEVPctCompL.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrEVPctCompL.TabIndex = 3
Me.chkWRKcdrEVPctCompL.UseCompatibleTextRendering = True
Me.chkWRKcdrEVPctCompL.UseVisualStyleBackColor = True
'chkWRKcdrIEAC2E
'
Me.chkWRKcdrIEAC2E.AutoSize = True
Me.chkWRKcdrIEAC2E.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrIEAC2E.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrIEAC2E.Location = New System.Drawing.Point(14, 276)
Me.chkWRKcdrIEAC2E.Name = "chkWRKcdrIEAC2E"
Me.chkWRKcdrIEAC2E.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrIEAC2E.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrIEAC2E.TabIndex = 15
Me.chkWRKcdrIEAC2E.UseCompatibleTextRendering = True
Me.chkWRKcdrIEAC2E.UseVisualStyleBackColor = True
'chkWRKcdrIEAC1E
'
Me.chkWRKcdrIEAC1E.AutoSize = True
Me.chkWRKcdrIEAC1E.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrIEAC1E.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrIEAC1E.Location = New System.Drawing.Point(14, 256)
Me.chkWRKcdrIEAC1E.Name = "chkWRKcdrIEAC1E"
Me.chkWRKcdrIEAC1E.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrIEAC1E.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrIEAC1E.TabIndex = 13
Me.chkWRKcdrIEAC1E.UseCompatibleTextRendering = True
Me.chkWRKcdrIEAC1E.UseVisualStyleBackColor = True
'chkWRKcdrIEAC3E
'
Me.chkWRKcdrIEAC3E.AutoSize = True
Me.chkWRKcdrIEAC3E.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrIEAC3E.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrIEAC3E.Location = New System.Drawing.Point(14, 296)
Me.chkWRKcdrIEAC3E.Name = "chkWRKcdrIEAC3E"
Me.chkWRKcdrIEAC3E.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrIEAC3E.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrIEAC3E.TabIndex = 17
Me.chkWRKcdrIEAC3E.UseCompatibleTextRendering = True
Me.chkWRKcdrIEAC3E.UseVisualStyleBackColor = True
'chkWRKcdrVAC
'
Me.chkWRKcdrVAC.AutoSize = True
Me.chkWRKcdrVAC.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrVAC.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrVAC.Location = New System.Drawing.Point(30, 436)
Me.chkWRKcdrVAC.Name = "chkWRKcdrVAC"
Me.chkWRKcdrVAC.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrVAC.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrVAC.TabIndex = 24
Me.chkWRKcdrVAC.UseCompatibleTextRendering = True
Me.chkWRKcdrVAC.UseVisualStyleBackColor = True
'chkWRKcdrEAC
'
Me.chkWRKcdrEAC.AutoSize = True
Me.chkWRKcdrEAC.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrEAC.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrEAC.Location = New System.Drawing.Point(30, 396)
Me.chkWRKcdrEAC.Name = "chkWRKcdrEAC"
Me.chkWRKcdrEAC.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrEAC.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrEAC.TabIndex = 24
Me.chkWRKcdrEAC.UseCompatibleTextRendering = True
Me.chkWRKcdrEAC.UseVisualStyleBackColor = True
'chkWRKcdrBAC2
'
Me.chkWRKcdrBAC2.AutoSize = True
Me.chkWRKcdrBAC2.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrBAC2.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrBAC2.Location = New System.Drawing.Point(30, 376)
Me.chkWRKcdrBAC2.Name = "chkWRKcdrBAC2"
Me.chkWRKcdrBAC2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrBAC2.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrBAC2.TabIndex = 23
Me.chkWRKcdrBAC2.UseCompatibleTextRendering = True
Me.chkWRKcdrBAC2.UseVisualStyleBackColor = True
'chkWRKcdrBAC
'
Me.chkWRKcdrBAC.AutoSize = True
Me.chkWRKcdrBAC.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrBAC.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrBAC.Location = New System.Drawing.Point(30, 356)
Me.chkWRKcdrBAC.Name = "chkWRKcdrBAC"
Me.chkWRKcdrBAC.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrBAC.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrBAC.TabIndex = 23
Me.chkWRKcdrBAC.UseCompatibleTextRendering = True
Me.chkWRKcdrBAC.UseVisualStyleBackColor = True
'chkWRKcdrMEACE
'
Me.chkWRKcdrMEACE.AutoSize = True
Me.chkWRKcdrMEACE.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrMEACE.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrMEACE.Location = New System.Drawing.Point(14, 336)
Me.chkWRKcdrMEACE.Name = "chkWRKcdrMEACE"
Me.chkWRKcdrMEACE.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrMEACE.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrMEACE.TabIndex = 21
Me.chkWRKcdrMEACE.UseCompatibleTextRendering = True
Me.chkWRKcdrMEACE.UseVisualStyleBackColor = True
'chkWRKcdrPctPV
'
Me.chkWRKcdrPctPV.AutoSize = True
Me.chkWRKcdrPctPV.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrPctPV.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrPctPV.Location = New System.Drawing.Point(30, 96)
Me.chkWRKcdrPctPV.Name = "chkWRKcdrPctPV"
Me.chkWRKcdrPctPV.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrPctPV.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrPctPV.TabIndex = 8
Me.chkWRKcdrPctPV.UseCompatibleTextRendering = True
Me.chkWRKcdrPctPV.UseVisualStyleBackColor = True
'chkWRKcdrPctSVE
'
Me.chkWRKcdrPctSVE.AutoSize = True
Me.chkWRKcdrPctSVE.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrPctSVE.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrPctSVE.Location = New System.Drawing.Point(14, 116)
Me.chkWRKcdrPctSVE.Name = "chkWRKcdrPctSVE"
Me.chkWRKcdrPctSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrPctSVE.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrPctSVE.TabIndex = 9
Me.chkWRKcdrPctSVE.UseCompatibleTextRendering = True
Me.chkWRKcdrPctSVE.UseVisualStyleBackColor = True
'chkWRKcdrPctSVL
'
Me.chkWRKcdrPctSVL.AutoSize = True
Me.chkWRKcdrPctSVL.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrPctSVL.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrPctSVL.Location = New System.Drawing.Point(48, 116)
Me.chkWRKcdrPctSVL.Name = "chkWRKcdrPctSVL"
Me.chkWRKcdrPctSVL.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrPctSVL.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrPctSVL.TabIndex = 10
Me.chkWRKcdrPctSVL.UseCompatibleTextRendering = True
Me.chkWRKcdrPctSVL.UseVisualStyleBackColor = True
'chkWrkcdrPctSPVE
'
Me.chkWrkcdrPctSPVE.AutoSize = True
Me.chkWrkcdrPctSPVE.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWrkcdrPctSPVE.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWrkcdrPctSPVE.Location = New System.Drawing.Point(14, 156)
Me.chkWrkcdrPctSPVE.Name = "chkWrkcdrPctSPVE"
Me.chkWrkcdrPctSPVE.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWrkcdrPctSPVE.Size = New System.Drawing.Size(15, 14)
Me.chkWrkcdrPctSPVE.TabIndex = 11
Me.chkWrkcdrPctSPVE.UseCompatibleTextRendering = True
Me.chkWrkcdrPctSPVE.UseVisualStyleBackColor = True
'chkWRKcdrPctCVE
'
Me.chkWRKcdrPctCVE.AutoSize = True
Me.chkWRKcdrPctCVE.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrPctCVE.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrPctCVE.Location = New System.Drawing.Point(14, 136)
Me.chkWRKcdrPctCVE.Name = "chkWRKcdrPctCVE"
Me.chkWRKcdrPctCVE.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrPctCVE.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrPctCVE.TabIndex = 11
Me.chkWRKcdrPctCVE.UseCompatibleTextRendering = True
Me.chkWRKcdrPctCVE.UseVisualStyleBackColor = True
'chkWrkcdrPctSPVL
'
Me.chkWrkcdrPctSPVL.AutoSize = True
Me.chkWrkcdrPctSPVL.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWrkcdrPctSPVL.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWrkcdrPctSPVL.Location = New System.Drawing.Point(48, 156)
Me.chkWrkcdrPctSPVL.Name = "chkWrkcdrPctSPVL"
Me.chkWrkcdrPctSPVL.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWrkcdrPctSPVL.Size = New System.Drawing.Size(15, 14)
Me.chkWrkcdrPctSPVL.TabIndex = 12
Me.chkWrkcdrPctSPVL.UseCompatibleTextRendering = True
Me.chkWrkcdrPctSPVL.UseVisualStyleBackColor = True
'chkWRKcdrPctCVL
'
Me.chkWRKcdrPctCVL.AutoSize = True
Me.chkWRKcdrPctCVL.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrPctCVL.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrPctCVL.Location = New System.Drawing.Point(48, 136)
Me.chkWRKcdrPctCVL.Name = "chkWRKcdrPctCVL"
Me.chkWRKcdrPctCVL.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrPctCVL.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrPctCVL.TabIndex = 12
Me.chkWRKcdrPctCVL.UseCompatibleTextRendering = True
Me.chkWRKcdrPctCVL.UseVisualStyleBackColor = True
'chkWRKcdrIEAC2L
'
Me.chkWRKcdrIEAC2L.AutoSize = True
Me.chkWRKcdrIEAC2L.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrIEAC2L.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrIEAC2L.Location = New System.Drawing.Point(48, 276)
Me.chkWRKcdrIEAC2L.Name = "chkWRKcdrIEAC2L"
Me.chkWRKcdrIEAC2L.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrIEAC2L.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrIEAC2L.TabIndex = 16
Me.chkWRKcdrIEAC2L.UseCompatibleTextRendering = True
Me.chkWRKcdrIEAC2L.UseVisualStyleBackColor = True
'chkWRKcdrIEAC1L
'
Me.chkWRKcdrIEAC1L.AutoSize = True
Me.chkWRKcdrIEAC1L.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrIEAC1L.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrIEAC1L.Location = New System.Drawing.Point(48, 256)
Me.chkWRKcdrIEAC1L.Name = "chkWRKcdrIEAC1L"
Me.chkWRKcdrIEAC1L.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrIEAC1L.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrIEAC1L.TabIndex = 14
Me.chkWRKcdrIEAC1L.UseCompatibleTextRendering = True
Me.chkWRKcdrIEAC1L.UseVisualStyleBackColor = True
'chkWRKcdrIEAC3L
'
Me.chkWRKcdrIEAC3L.AutoSize = True
Me.chkWRKcdrIEAC3L.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrIEAC3L.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrIEAC3L.Location = New System.Drawing.Point(48, 296)
Me.chkWRKcdrIEAC3L.Name = "chkWRKcdrIEAC3L"
Me.chkWRKcdrIEAC3L.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrIEAC3L.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrIEAC3L.TabIndex = 18
Me.chkWRKcdrIEAC3L.UseCompatibleTextRendering = True
Me.chkWRKcdrIEAC3L.UseVisualStyleBackColor = True
'chkWRKcdrMEACL
'
Me.chkWRKcdrMEACL.AutoSize = True
Me.chkWRKcdrMEACL.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrMEACL.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrMEACL.Location = New System.Drawing.Point(48, 336)
Me.chkWRKcdrMEACL.Name = "chkWRKcdrMEACL"
Me.chkWRKcdrMEACL.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrMEACL.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrMEACL.TabIndex = 22
Me.chkWRKcdrMEACL.UseCompatibleTextRendering = True
Me.chkWRKcdrMEACL.UseVisualStyleBackColor = True
'chkWRKcdrPctSpentBACL
'
Me.chkWRKcdrPctSpentBACL.AutoSize = True
Me.chkWRKcdrPctSpentBACL.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrPctSpentBACL.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrPctSpentBACL.Location = New System.Drawing.Point(48, 56)
Me.chkWRKcdrPctSpentBACL.Name = "chkWRKcdrPctSpentBACL"
Me.chkWRKcdrPctSpentBACL.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrPctSpentBACL.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrPctSpentBACL.TabIndex = 5
Me.chkWRKcdrPctSpentBACL.UseCompatibleTextRendering = True
Me.chkWRKcdrPctSpentBACL.UseVisualStyleBackColor = True
'chkWRKcdrIEAC4E
'
Me.chkWRKcdrIEAC4E.AutoSize = True
Me.chkWRKcdrIEAC4E.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrIEAC4E.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrIEAC4E.Location = New System.Drawing.Point(14, 316)
Me.chkWRKcdrIEAC4E.Name = "chkWRKcdrIEAC4E"
Me.chkWRKcdrIEAC4E.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrIEAC4E.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrIEAC4E.TabIndex = 19
Me.chkWRKcdrIEAC4E.UseCompatibleTextRendering = True
Me.chkWRKcdrIEAC4E.UseVisualStyleBackColor = True
'chkWRKcdrIEAC4L
'
Me.chkWRKcdrIEAC4L.AutoSize = True
Me.chkWRKcdrIEAC4L.Cursor = System.Windows.Forms.Cursors.Default
Me.chkWRKcdrIEAC4L.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkWRKcdrIEAC4L.Location = New System.Drawing.Point(48, 316)
Me.chkWRKcdrIEAC4L.Name = "chkWRKcdrIEAC4L"
Me.chkWRKcdrIEAC4L.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkWRKcdrIEAC4L.Size = New System.Drawing.Size(15, 14)
Me.chkWRKcdrIEAC4L.TabIndex = 20
Me.chkWRKcdrIEAC4L.UseCompatibleTextRendering = True
Me.chkWRKcdrIEAC4L.UseVisualStyleBackColor = True
'Frame51
'
Me.Frame51.Controls.Add(Me.chkQTYcdrIEAC4E)
Me.Frame51.Controls.Add(Me.chkQTYcdrIEAC4L)
Me.Frame51.Controls.Add(Me.Label398)
Me.Frame51.Controls.Add(Me.Label399)
Me.Frame51.Controls.Add(Me.chkQTYcdrPctSpentEACL)
Me.Frame51.Controls.Add(Me.chkQTYcdrEVPctCompE)
Me.Frame51.Controls.Add(Me.chkQTYcdrPctSpentEACE)
Me.Frame51.Controls.Add(Me.chkQTYcdrPctSpentBACE)
Me.Frame51.Controls.Add(Me.chkQTYcdrEVPctCompL)
Me.Frame51.Controls.Add(Me.chkQTYcdrPctPV)
Me.Frame51.Controls.Add(Me.chkQTYcdrPctSVE)
Me.Frame51.Controls.Add(Me.chkQTYcdrPctSVL)
Me.Frame51.Controls.Add(Me.chkQtycdrPctSPVE)
Me.Frame51.Controls.Add(Me.chkQTYcdrPctCVE)
Me.Frame51.Controls.Add(Me.chkQtycdrPctSPVL)
Me.Frame51.Controls.Add(Me.chkQTYcdrPctCVL)
Me.Frame51.Controls.Add(Me.chkQTYcdrIEAC1E)
Me.Frame51.Controls.Add(Me.chkQTYcdrIEAC2E)
Me.Frame51.Controls.Add(Me.chkQTYcdrIEAC3E)
Me.Frame51.Controls.Add(Me.chkQTYcdrVAC)
Me.Frame51.Controls.Add(Me.chkQTYcdrEAC)
Me.Frame51.Controls.Add(Me.chkQTYcdrBAC2)
Me.Frame51.Controls.Add(Me.chkQTYcdrBAC)
Me.Frame51.Controls.Add(Me.chkQTYcdrMEACE)
Me.Frame51.Controls.Add(Me.chkQTYcdrIEAC1L)
Me.Frame51.Controls.Add(Me.chkQTYcdrIEAC2L)
Me.Frame51.Controls.Add(Me.chkQTYcdrIEAC3L)
Me.Frame51.Controls.Add(Me.chkQTYcdrMEACL)
Me.Frame51.Controls.Add(Me.chkQTYcdrPctSpentBACL)
Me.Frame51.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame51.Location = New System.Drawing.Point(275, 19)
Me.Frame51.Name = "Frame51"
Me.Frame51.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame51.Size = New System.Drawing.Size(73, 543)
Me.Frame51.TabIndex = 21
Me.Frame51.TabStop = False
Me.Frame51.Text = "Quantity"
Me.Frame51.UseCompatibleTextRendering = True
'chkQTYcdrIEAC4E
'
Me.chkQTYcdrIEAC4E.AutoSize = True
Me.chkQTYcdrIEAC4E.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrIEAC4E.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrIEAC4E.Location = New System.Drawing.Point(14, 312)
Me.chkQTYcdrIEAC4E.Name = "chkQTYcdrIEAC4E"
Me.chkQTYcdrIEAC4E.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrIEAC4E.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrIEAC4E.TabIndex = 19
Me.chkQTYcdrIEAC4E.UseCompatibleTextRendering = True
Me.chkQTYcdrIEAC4E.UseVisualStyleBackColor = True
'chkQTYcdrIEAC4L
'
Me.chkQTYcdrIEAC4L.AutoSize = True
Me.chkQTYcdrIEAC4L.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrIEAC4L.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrIEAC4L.Location = New System.Drawing.Point(48, 312)
Me.chkQTYcdrIEAC4L.Name = "chkQTYcdrIEAC4L"
Me.chkQTYcdrIEAC4L.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrIEAC4L.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrIEAC4L.TabIndex = 20
Me.chkQTYcdrIEAC4L.UseCompatibleTextRendering = True
Me.chkQTYcdrIEAC4L.UseVisualStyleBackColor = True
'Label398
'
Me.Label398.AutoSize = True
Me.Label398.Cursor = System.Windows.Forms.Cursors.Default
Me.Label398.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label398.Location = New System.Drawing.Point(6, 16)
Me.Label398.Name = "Label398"
Me.Label398.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label398.Size = New System.Drawing.Size(30, 17)
Me.Label398.TabIndex = 0
Me.Label398.Text = "Early"
Me.Label398.UseCompatibleTextRendering = True
'Label399
'
Me.Label399.AutoSize = True
Me.Label399.Cursor = System.Windows.Forms.Cursors.Default
Me.Label399.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label399.Location = New System.Drawing.Point(42, 16)
Me.Label399.Name = "Label399"
Me.Label399.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label399.Size = New System.Drawing.Size(26, 17)
Me.Label399.TabIndex = 1
Me.Label399.Text = "Late"
Me.Label399.UseCompatibleTextRendering = True
'chkQTYcdrPctSpentEACL
'
Me.chkQTYcdrPctSpentEACL.AutoSize = True
Me.chkQTYcdrPctSpentEACL.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrPctSpentEACL.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrPctSpentEACL.Location = New System.Drawing.Point(48, 76)
Me.chkQTYcdrPctSpentEACL.Name = "chkQTYcdrPctSpentEACL"
Me.chkQTYcdrPctSpentEACL.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrPctSpentEACL.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrPctSpentEACL.TabIndex = 7
Me.chkQTYcdrPctSpentEACL.UseCompatibleTextRendering = True
Me.chkQTYcdrPctSpentEACL.UseVisualStyleBackColor = True
'chkQTYcdrEVPctCompE
'
Me.chkQTYcdrEVPctCompE.AutoSize = True
Me.chkQTYcdrEVPctCompE.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrEVPctCompE.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrEVPctCompE.Location = New System.Drawing.Point(14, 36)
Me.chkQTYcdrEVPctCompE.Name = "chkQTYcdrEVPctCompE"
Me.chkQTYcdrEVPctCompE.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrEVPctCompE.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrEVPctCompE.TabIndex = 2
Me.chkQTYcdrEVPctCompE.UseCompatibleTextRendering = True
Me.chkQTYcdrEVPctCompE.UseVisualStyleBackColor = True
'chkQTYcdrPctSpentEACE
'
Me.chkQTYcdrPctSpentEACE.AutoSize = True
Me.chkQTYcdrPctSpentEACE.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrPctSpentEACE.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrPctSpentEACE.Location = New System.Drawing.Point(14, 76)
Me.chkQTYcdrPctSpentEACE.Name = "chkQTYcdrPctSpentEACE"
Me.chkQTYcdrPctSpentEACE.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrPctSpentEACE.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrPctSpentEACE.TabIndex = 6
Me.chkQTYcdrPctSpentEACE.UseCompatibleTextRendering = True
Me.chkQTYcdrPctSpentEACE.UseVisualStyleBackColor = True
'chkQTYcdrPctSpentBACE
'
Me.chkQTYcdrPctSpentBACE.AutoSize = True
Me.chkQTYcdrPctSpentBACE.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrPctSpentBACE.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrPctSpentBACE.Location = New System.Drawing.Point(14, 56)
Me.chkQTYcdrPctSpentBACE.Name = "chkQTYcdrPctSpentBACE"
Me.chkQTYcdrPctSpentBACE.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrPctSpentBACE.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrPctSpentBACE.TabIndex = 4
Me.chkQTYcdrPctSpentBACE.UseCompatibleTextRendering = True
Me.chkQTYcdrPctSpentBACE.UseVisualStyleBackColor = True
'chkQTYcdrEVPctCompL
'
Me.chkQTYcdrEVPctCompL.AutoSize = True
Me.chkQTYcdrEVPctCompL.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrEVPctCompL.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrEVPctCompL.Location = New System.Drawing.Point(48, 36)
Me.chkQTYcdrEVPctCompL.Name = "chkQTYcdrEVPctCompL"
Me.chkQTYcdrEVPctCompL.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrEVPctCompL.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrEVPctCompL.TabIndex = 3
Me.chkQTYcdrEVPctCompL.UseCompatibleTextRendering = True
Me.chkQTYcdrEVPctCompL.UseVisualStyleBackColor = True
'chkQTYcdrPctPV
'
Me.chkQTYcdrPctPV.AutoSize = True
Me.chkQTYcdrPctPV.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrPctPV.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrPctPV.Location = New System.Drawing.Point(30, 96)
Me.chkQTYcdrPctPV.Name = "chkQTYcdrPctPV"
Me.chkQTYcdrPctPV.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrPctPV.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrPctPV.TabIndex = 8
Me.chkQTYcdrPctPV.UseCompatibleTextRendering = True
Me.chkQTYcdrPctPV.UseVisualStyleBackColor = True
'chkQTYcdrPctSVE
'
Me.chkQTYcdrPctSVE.AutoSize = True
Me.chkQTYcdrPctSVE.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrPctSVE.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrPctSVE.Location = New System.Drawing.Point(14, 116)
Me.chkQTYcdrPctSVE.Name = "chkQTYcdrPctSVE"
Me.chkQTYcdrPctSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrPctSVE.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrPctSVE.TabIndex = 9
Me.chkQTYcdrPctSVE.UseCompatibleTextRendering = True
Me.chkQTYcdrPctSVE.UseVisualStyleBackColor = True
'chkQTYcdrPctSVL
'
Me.chkQTYcdrPctSVL.AutoSize = True
Me.chkQTYcdrPctSVL.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrPctSVL.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrPctSVL.Location = New System.Drawing.Point(48, 116)
Me.chkQTYcdrPctSVL.Name = "chkQTYcdrPctSVL"
Me.chkQTYcdrPctSVL.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrPctSVL.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrPctSVL.TabIndex = 10
Me.chkQTYcdrPctSVL.UseCompatibleTextRendering = True
Me.chkQTYcdrPctSVL.UseVisualStyleBackColor = True
'chkQtycdrPctSPVE
'
Me.chkQtycdrPctSPVE.AutoSize = True
Me.chkQtycdrPctSPVE.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQtycdrPctSPVE.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQtycdrPctSPVE.Location = New System.Drawing.Point(14, 156)
Me.chkQtycdrPctSPVE.Name = "chkQtycdrPctSPVE"
Me.chkQtycdrPctSPVE.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQtycdrPctSPVE.Size = New System.Drawing.Size(15, 14)
Me.chkQtycdrPctSPVE.TabIndex = 11
Me.chkQtycdrPctSPVE.UseCompatibleTextRendering = True
Me.chkQtycdrPctSPVE.UseVisualStyleBackColor = True
'chkQTYcdrPctCVE
'
Me.chkQTYcdrPctCVE.AutoSize = True
Me.chkQTYcdrPctCVE.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrPctCVE.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrPctCVE.Location = New System.Drawing.Point(14, 136)
Me.chkQTYcdrPctCVE.Name = "chkQTYcdrPctCVE"
Me.chkQTYcdrPctCVE.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrPctCVE.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrPctCVE.TabIndex = 11
Me.chkQTYcdrPctCVE.UseCompatibleTextRendering = True
Me.chkQTYcdrPctCVE.UseVisualStyleBackColor = True
'chkQtycdrPctSPVL
'
Me.chkQtycdrPctSPVL.AutoSize = True
Me.chkQtycdrPctSPVL.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQtycdrPctSPVL.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQtycdrPctSPVL.Location = New System.Drawing.Point(48, 156)
Me.chkQtycdrPctSPVL.Name = "chkQtycdrPctSPVL"
Me.chkQtycdrPctSPVL.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQtycdrPctSPVL.Size = New System.Drawing.Size(15, 14)
Me.chkQtycdrPctSPVL.TabIndex = 12
Me.chkQtycdrPctSPVL.UseCompatibleTextRendering = True
Me.chkQtycdrPctSPVL.UseVisualStyleBackColor = True
'chkQTYcdrPctCVL
'
Me.chkQTYcdrPctCVL.AutoSize = True
Me.chkQTYcdrPctCVL.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrPctCVL.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrPctCVL.Location = New System.Drawing.Point(48, 136)
Me.chkQTYcdrPctCVL.Name = "chkQTYcdrPctCVL"
Me.chkQTYcdrPctCVL.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrPctCVL.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrPctCVL.TabIndex = 12
Me.chkQTYcdrPctCVL.UseCompatibleTextRendering = True
Me.chkQTYcdrPctCVL.UseVisualStyleBackColor = True
'chkQTYcdrIEAC1E
'
Me.chkQTYcdrIEAC1E.AutoSize = True
Me.chkQTYcdrIEAC1E.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrIEAC1E.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrIEAC1E.Location = New System.Drawing.Point(14, 252)
Me.chkQTYcdrIEAC1E.Name = "chkQTYcdrIEAC1E"
Me.chkQTYcdrIEAC1E.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrIEAC1E.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrIEAC1E.TabIndex = 13
Me.chkQTYcdrIEAC1E.UseCompatibleTextRendering = True
Me.chkQTYcdrIEAC1E.UseVisualStyleBackColor = True
'chkQTYcdrIEAC2E
'
Me.chkQTYcdrIEAC2E.AutoSize = True
Me.chkQTYcdrIEAC2E.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrIEAC2E.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrIEAC2E.Location = New System.Drawing.Point(14, 272)
Me.chkQTYcdrIEAC2E.Name = "chkQTYcdrIEAC2E"
Me.chkQTYcdrIEAC2E.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrIEAC2E.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrIEAC2E.TabIndex = 15
Me.chkQTYcdrIEAC2E.UseCompatibleTextRendering = True
Me.chkQTYcdrIEAC2E.UseVisualStyleBackColor = True
'chkQTYcdrIEAC3E
'
Me.chkQTYcdrIEAC3E.AutoSize = True
Me.chkQTYcdrIEAC3E.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrIEAC3E.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrIEAC3E.Location = New System.Drawing.Point(14, 292)
Me.chkQTYcdrIEAC3E.Name = "chkQTYcdrIEAC3E"
Me.chkQTYcdrIEAC3E.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrIEAC3E.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrIEAC3E.TabIndex = 17
Me.chkQTYcdrIEAC3E.UseCompatibleTextRendering = True
Me.chkQTYcdrIEAC3E.UseVisualStyleBackColor = True
'chkQTYcdrVAC
'
Me.chkQTYcdrVAC.AutoSize = True
Me.chkQTYcdrVAC.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrVAC.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrVAC.Location = New System.Drawing.Point(30, 436)
Me.chkQTYcdrVAC.Name = "chkQTYcdrVAC"
Me.chkQTYcdrVAC.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrVAC.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrVAC.TabIndex = 24
Me.chkQTYcdrVAC.UseCompatibleTextRendering = True
Me.chkQTYcdrVAC.UseVisualStyleBackColor = True
'chkQTYcdrEAC
'
Me.chkQTYcdrEAC.AutoSize = True
Me.chkQTYcdrEAC.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrEAC.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrEAC.Location = New System.Drawing.Point(30, 396)
Me.chkQTYcdrEAC.Name = "chkQTYcdrEAC"
Me.chkQTYcdrEAC.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrEAC.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrEAC.TabIndex = 24
Me.chkQTYcdrEAC.UseCompatibleTextRendering = True
Me.chkQTYcdrEAC.UseVisualStyleBackColor = True
'chkQTYcdrBAC2
'
Me.chkQTYcdrBAC2.AutoSize = True
Me.chkQTYcdrBAC2.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrBAC2.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrBAC2.Location = New System.Drawing.Point(30, 376)
Me.chkQTYcdrBAC2.Name = "chkQTYcdrBAC2"
Me.chkQTYcdrBAC2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrBAC2.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrBAC2.TabIndex = 23
Me.chkQTYcdrBAC2.UseCompatibleTextRendering = True
Me.chkQTYcdrBAC2.UseVisualStyleBackColor = True
'chkQTYcdrBAC
'
Me.chkQTYcdrBAC.AutoSize = True
Me.chkQTYcdrBAC.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrBAC.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrBAC.Location = New System.Drawing.Point(30, 356)
Me.chkQTYcdrBAC.Name = "chkQTYcdrBAC"
Me.chkQTYcdrBAC.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrBAC.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrBAC.TabIndex = 23
Me.chkQTYcdrBAC.UseCompatibleTextRendering = True
Me.chkQTYcdrBAC.UseVisualStyleBackColor = True
'chkQTYcdrMEACE
'
Me.chkQTYcdrMEACE.AutoSize = True
Me.chkQTYcdrMEACE.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrMEACE.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrMEACE.Location = New System.Drawing.Point(14, 332)
Me.chkQTYcdrMEACE.Name = "chkQTYcdrMEACE"
Me.chkQTYcdrMEACE.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrMEACE.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrMEACE.TabIndex = 21
Me.chkQTYcdrMEACE.UseCompatibleTextRendering = True
Me.chkQTYcdrMEACE.UseVisualStyleBackColor = True
'chkQTYcdrIEAC1L
'
Me.chkQTYcdrIEAC1L.AutoSize = True
Me.chkQTYcdrIEAC1L.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrIEAC1L.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrIEAC1L.Location = New System.Drawing.Point(48, 252)
Me.chkQTYcdrIEAC1L.Name = "chkQTYcdrIEAC1L"
Me.chkQTYcdrIEAC1L.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrIEAC1L.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrIEAC1L.TabIndex = 14
Me.chkQTYcdrIEAC1L.UseCompatibleTextRendering = True
Me.chkQTYcdrIEAC1L.UseVisualStyleBackColor = True
'chkQTYcdrIEAC2L
'
Me.chkQTYcdrIEAC2L.AutoSize = True
Me.chkQTYcdrIEAC2L.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrIEAC2L.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrIEAC2L.Location = New System.Drawing.Point(48, 272)
Me.chkQTYcdrIEAC2L.Name = "chkQTYcdrIEAC2L"
Me.chkQTYcdrIEAC2L.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrIEAC2L.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrIEAC2L.TabIndex = 16
Me.chkQTYcdrIEAC2L.UseCompatibleTextRendering = True
Me.chkQTYcdrIEAC2L.UseVisualStyleBackColor = True
'chkQTYcdrIEAC3L
'
Me.chkQTYcdrIEAC3L.AutoSize = True
Me.chkQTYcdrIEAC3L.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrIEAC3L.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrIEAC3L.Location = New System.Drawing.Point(48, 292)
Me.chkQTYcdrIEAC3L.Name = "chkQTYcdrIEAC3L"
Me.chkQTYcdrIEAC3L.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrIEAC3L.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrIEAC3L.TabIndex = 18
Me.chkQTYcdrIEAC3L.UseCompatibleTextRendering = True
Me.chkQTYcdrIEAC3L.UseVisualStyleBackColor = True
'chkQTYcdrMEACL
'
Me.chkQTYcdrMEACL.AutoSize = True
Me.chkQTYcdrMEACL.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrMEACL.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrMEACL.Location = New System.Drawing.Point(48, 332)
Me.chkQTYcdrMEACL.Name = "chkQTYcdrMEACL"
Me.chkQTYcdrMEACL.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrMEACL.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrMEACL.TabIndex = 22
Me.chkQTYcdrMEACL.UseCompatibleTextRendering = True
Me.chkQTYcdrMEACL.UseVisualStyleBackColor = True
'chkQTYcdrPctSpentBACL
'
Me.chkQTYcdrPctSpentBACL.AutoSize = True
Me.chkQTYcdrPctSpentBACL.Cursor = System.Windows.Forms.Cursors.Default
Me.chkQTYcdrPctSpentBACL.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkQTYcdrPctSpentBACL.Location = New System.Drawing.Point(48, 56)
Me.chkQTYcdrPctSpentBACL.Name = "chkQTYcdrPctSpentBACL"
Me.chkQTYcdrPctSpentBACL.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkQTYcdrPctSpentBACL.Size = New System.Drawing.Size(15, 14)
Me.chkQTYcdrPctSpentBACL.TabIndex = 5
Me.chkQTYcdrPctSpentBACL.UseCompatibleTextRendering = True
Me.chkQTYcdrPctSpentBACL.UseVisualStyleBackColor = True
'Label404
'
Me.Label404.AutoSize = True
Me.Label404.Cursor = System.Windows.Forms.Cursors.Default
Me.Label404.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label404.Location = New System.Drawing.Point(6, 195)
Me.Label404.Name = "Label404"
Me.Label404.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label404.Size = New System.Drawing.Size(22, 17)
Me.Label404.TabIndex = 7
Me.Label404.Text = "%P"
Me.Label404.UseCompatibleTextRendering = True
'Label405
'
Me.Label405.AutoSize = True
Me.Label405.Cursor = System.Windows.Forms.Cursors.Default
Me.Label405.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label405.Location = New System.Drawing.Point(6, 255)
Me.Label405.Name = "Label405"
Me.Label405.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label405.Size = New System.Drawing.Size(39, 17)
Me.Label405.TabIndex = 10
Me.Label405.Text = "%PVar"
Me.Label405.UseCompatibleTextRendering = True
'Label415
'
Me.Label415.AutoSize = True
Me.Label415.Cursor = System.Windows.Forms.Cursors.Default
Me.Label415.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label415.Location = New System.Drawing.Point(6, 115)
Me.Label415.Name = "Label415"
Me.Label415.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label415.Size = New System.Drawing.Size(29, 17)
Me.Label415.TabIndex = 3
Me.Label415.Text = "%PV"
Me.Label415.UseCompatibleTextRendering = True
'Label416
'
Me.Label416.AutoSize = True
Me.Label416.Cursor = System.Windows.Forms.Cursors.Default
Me.Label416.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label416.Location = New System.Drawing.Point(6, 275)
Me.Label416.Name = "Label416"
Me.Label416.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label416.Size = New System.Drawing.Size(44, 17)
Me.Label416.TabIndex = 11
Me.Label416.Text = "IEAC(1)"
Me.Label416.UseCompatibleTextRendering = True
'Label417
'
Me.Label417.AutoSize = True
Me.Label417.Cursor = System.Windows.Forms.Cursors.Default
Me.Label417.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label417.Location = New System.Drawing.Point(6, 295)
Me.Label417.Name = "Label417"
Me.Label417.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label417.Size = New System.Drawing.Size(44, 17)
Me.Label417.TabIndex = 12
Me.Label417.Text = "IEAC(2)"
Me.Label417.UseCompatibleTextRendering = True
'Label418
'
Me.Label418.AutoSize = True
Me.Label418.Cursor = System.Windows.Forms.Cursors.Default
Me.Label418.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label418.Location = New System.Drawing.Point(6, 315)
Me.Label418.Name = "Label418"
Me.Label418.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label418.Size = New System.Drawing.Size(44, 17)
Me.Label418.TabIndex = 13
Me.Label418.Text = "IEAC(3)"
Me.Label418.UseCompatibleTextRendering = True
'Label419
'
Me.Label419.AutoSize = True
Me.Label419.Cursor = System.Windows.Forms.Cursors.Default
Me.Label419.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label419.Location = New System.Drawing.Point(6, 355)
Me.Label419.Name = "Label419"
Me.Label419.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label419.Size = New System.Drawing.Size(37, 17)
Me.Label419.TabIndex = 15
Me.Label419.Text = "MEAC"
Me.Label419.UseCompatibleTextRendering = True
Label48.AutoSize = True
End Sub
#End Region 
End Class
