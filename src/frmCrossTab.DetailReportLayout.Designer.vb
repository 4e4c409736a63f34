Partial Class frmCrossTab
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'chkCstBAC2L
        '
        Me.chkCstBAC2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstBAC2L.Location = New System.Drawing.Point(48, 56)
        Me.chkCstBAC2L.Name = "chkCstBAC2L"
        Me.chkCstBAC2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstBAC2L.Size = New System.Drawing.Size(15, 14)
        Me.chkCstBAC2L.TabIndex = 3
        Me.chkCstBAC2L.UseCompatibleTextRendering = True
        Me.chkCstBAC2L.UseVisualStyleBackColor = True
        '
        'chkCstBAC2B
        '
        Me.chkCstBAC2B.AutoSize = True
        Me.chkCstBAC2B.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstBAC2B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstBAC2B.Location = New System.Drawing.Point(32, 96)
        Me.chkCstBAC2B.Name = "chkCstBAC2B"
        Me.chkCstBAC2B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstBAC2B.Size = New System.Drawing.Size(15, 14)
        Me.chkCstBAC2B.TabIndex = 4
        Me.chkCstBAC2B.UseCompatibleTextRendering = True
        Me.chkCstBAC2B.UseVisualStyleBackColor = True
        '
        'chkCstBACB
        '
        Me.chkCstBACB.AutoSize = True
        Me.chkCstBACB.Checked = True
        Me.chkCstBACB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCstBACB.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstBACB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstBACB.Location = New System.Drawing.Point(32, 76)
        Me.chkCstBACB.Name = "chkCstBACB"
        Me.chkCstBACB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstBACB.Size = New System.Drawing.Size(15, 14)
        Me.chkCstBACB.TabIndex = 4
        Me.chkCstBACB.UseCompatibleTextRendering = True
        Me.chkCstBACB.UseVisualStyleBackColor = True
        '
        'chkCstBACL
        '
        Me.chkCstBACL.AutoSize = True
        Me.chkCstBACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstBACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstBACL.Location = New System.Drawing.Point(48, 36)
        Me.chkCstBACL.Name = "chkCstBACL"
        Me.chkCstBACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstBACL.Size = New System.Drawing.Size(15, 14)
        Me.chkCstBACL.TabIndex = 3
        Me.chkCstBACL.UseCompatibleTextRendering = True
        Me.chkCstBACL.UseVisualStyleBackColor = True
        '
        'chkCstAvg
        '
        Me.chkCstAvg.AutoSize = True
        Me.chkCstAvg.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstAvg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstAvg.Location = New System.Drawing.Point(32, 376)
        Me.chkCstAvg.Name = "chkCstAvg"
        Me.chkCstAvg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstAvg.Size = New System.Drawing.Size(15, 14)
        Me.chkCstAvg.TabIndex = 7
        Me.chkCstAvg.UseCompatibleTextRendering = True
        Me.chkCstAvg.UseVisualStyleBackColor = True
        '
        'chkSpSPB
        '
        Me.chkSpSPB.AutoSize = True
        Me.chkSpSPB.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpSPB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpSPB.Location = New System.Drawing.Point(32, 136)
        Me.chkSpSPB.Name = "chkSpSPB"
        Me.chkSpSPB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpSPB.Size = New System.Drawing.Size(15, 14)
        Me.chkSpSPB.TabIndex = 7
        Me.chkSpSPB.UseCompatibleTextRendering = True
        Me.chkSpSPB.UseVisualStyleBackColor = True
        '
        'chkSpSPL
        '
        Me.chkSpSPL.AutoSize = True
        Me.chkSpSPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpSPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpSPL.Location = New System.Drawing.Point(48, 156)
        Me.chkSpSPL.Name = "chkSpSPL"
        Me.chkSpSPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpSPL.Size = New System.Drawing.Size(15, 14)
        Me.chkSpSPL.TabIndex = 9
        Me.chkSpSPL.UseCompatibleTextRendering = True
        Me.chkSpSPL.UseVisualStyleBackColor = True
        '
        'chkSpSPE
        '
        Me.chkSpSPE.AutoSize = True
        Me.chkSpSPE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpSPE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpSPE.Location = New System.Drawing.Point(16, 156)
        Me.chkSpSPE.Name = "chkSpSPE"
        Me.chkSpSPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpSPE.Size = New System.Drawing.Size(15, 14)
        Me.chkSpSPE.TabIndex = 8
        Me.chkSpSPE.UseCompatibleTextRendering = True
        Me.chkSpSPE.UseVisualStyleBackColor = True
        '
        'chkCstSVE
        '
        Me.chkCstSVE.AutoSize = True
        Me.chkCstSVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstSVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstSVE.Location = New System.Drawing.Point(16, 196)
        Me.chkCstSVE.Name = "chkCstSVE"
        Me.chkCstSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstSVE.Size = New System.Drawing.Size(15, 14)
        Me.chkCstSVE.TabIndex = 10
        Me.chkCstSVE.UseCompatibleTextRendering = True
        Me.chkCstSVE.UseVisualStyleBackColor = True
        '
        'chkCstSVL
        '
        Me.chkCstSVL.AutoSize = True
        Me.chkCstSVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstSVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstSVL.Location = New System.Drawing.Point(48, 196)
        Me.chkCstSVL.Name = "chkCstSVL"
        Me.chkCstSVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstSVL.Size = New System.Drawing.Size(15, 14)
        Me.chkCstSVL.TabIndex = 11
        Me.chkCstSVL.UseCompatibleTextRendering = True
        Me.chkCstSVL.UseVisualStyleBackColor = True
        '
        'chkCstCVE
        '
        Me.chkCstCVE.AutoSize = True
        Me.chkCstCVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstCVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstCVE.Location = New System.Drawing.Point(16, 216)
        Me.chkCstCVE.Name = "chkCstCVE"
        Me.chkCstCVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstCVE.Size = New System.Drawing.Size(15, 14)
        Me.chkCstCVE.TabIndex = 12
        Me.chkCstCVE.UseCompatibleTextRendering = True
        Me.chkCstCVE.UseVisualStyleBackColor = True
        '
        'chkCstCVL
        '
        Me.chkCstCVL.AutoSize = True
        Me.chkCstCVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstCVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstCVL.Location = New System.Drawing.Point(48, 216)
        Me.chkCstCVL.Name = "chkCstCVL"
        Me.chkCstCVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstCVL.Size = New System.Drawing.Size(15, 14)
        Me.chkCstCVL.TabIndex = 13
        Me.chkCstCVL.UseCompatibleTextRendering = True
        Me.chkCstCVL.UseVisualStyleBackColor = True
        '
        'chkSpPE
        '
        Me.chkSpPE.AutoSize = True
        Me.chkSpPE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpPE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpPE.Location = New System.Drawing.Point(16, 256)
        Me.chkSpPE.Name = "chkSpPE"
        Me.chkSpPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpPE.Size = New System.Drawing.Size(15, 14)
        Me.chkSpPE.TabIndex = 16
        Me.chkSpPE.UseCompatibleTextRendering = True
        Me.chkSpPE.UseVisualStyleBackColor = True
        '
        'chkSpPL
        '
        Me.chkSpPL.AutoSize = True
        Me.chkSpPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpPL.Location = New System.Drawing.Point(48, 256)
        Me.chkSpPL.Name = "chkSpPL"
        Me.chkSpPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpPL.Size = New System.Drawing.Size(15, 14)
        Me.chkSpPL.TabIndex = 17
        Me.chkSpPL.UseCompatibleTextRendering = True
        Me.chkSpPL.UseVisualStyleBackColor = True
        '
        'chkSpPPE
        '
        Me.chkSpPPE.AutoSize = True
        Me.chkSpPPE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpPPE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpPPE.Location = New System.Drawing.Point(16, 276)
        Me.chkSpPPE.Name = "chkSpPPE"
        Me.chkSpPPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpPPE.Size = New System.Drawing.Size(15, 14)
        Me.chkSpPPE.TabIndex = 18
        Me.chkSpPPE.UseCompatibleTextRendering = True
        Me.chkSpPPE.UseVisualStyleBackColor = True
        '
        'chkCstEVMIndicesEarly
        '
        Me.chkCstEVMIndicesEarly.AutoSize = True
        Me.chkCstEVMIndicesEarly.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstEVMIndicesEarly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstEVMIndicesEarly.Location = New System.Drawing.Point(16, 316)
        Me.chkCstEVMIndicesEarly.Name = "chkCstEVMIndicesEarly"
        Me.chkCstEVMIndicesEarly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstEVMIndicesEarly.Size = New System.Drawing.Size(15, 14)
        Me.chkCstEVMIndicesEarly.TabIndex = 20
        Me.chkCstEVMIndicesEarly.UseCompatibleTextRendering = True
        Me.chkCstEVMIndicesEarly.UseVisualStyleBackColor = True
        '
        'chkCstEVMIndicesLate
        '
        Me.chkCstEVMIndicesLate.AutoSize = True
        Me.chkCstEVMIndicesLate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstEVMIndicesLate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstEVMIndicesLate.Location = New System.Drawing.Point(48, 316)
        Me.chkCstEVMIndicesLate.Name = "chkCstEVMIndicesLate"
        Me.chkCstEVMIndicesLate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstEVMIndicesLate.Size = New System.Drawing.Size(15, 14)
        Me.chkCstEVMIndicesLate.TabIndex = 21
        Me.chkCstEVMIndicesLate.UseCompatibleTextRendering = True
        Me.chkCstEVMIndicesLate.UseVisualStyleBackColor = True
        '
        'chkCstESIndicesEarly
        '
        Me.chkCstESIndicesEarly.AutoSize = True
        Me.chkCstESIndicesEarly.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstESIndicesEarly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstESIndicesEarly.Location = New System.Drawing.Point(16, 356)
        Me.chkCstESIndicesEarly.Name = "chkCstESIndicesEarly"
        Me.chkCstESIndicesEarly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstESIndicesEarly.Size = New System.Drawing.Size(15, 14)
        Me.chkCstESIndicesEarly.TabIndex = 22
        Me.chkCstESIndicesEarly.UseCompatibleTextRendering = True
        Me.chkCstESIndicesEarly.UseVisualStyleBackColor = True
        '
        'chkCstESIndicesLate
        '
        Me.chkCstESIndicesLate.AutoSize = True
        Me.chkCstESIndicesLate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstESIndicesLate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstESIndicesLate.Location = New System.Drawing.Point(48, 356)
        Me.chkCstESIndicesLate.Name = "chkCstESIndicesLate"
        Me.chkCstESIndicesLate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstESIndicesLate.Size = New System.Drawing.Size(15, 14)
        Me.chkCstESIndicesLate.TabIndex = 23
        Me.chkCstESIndicesLate.UseCompatibleTextRendering = True
        Me.chkCstESIndicesLate.UseVisualStyleBackColor = True
        '
        'chkSPProfitIndicesEarly
        '
        Me.chkSPProfitIndicesEarly.AutoSize = True
        Me.chkSPProfitIndicesEarly.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPProfitIndicesEarly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPProfitIndicesEarly.Location = New System.Drawing.Point(16, 336)
        Me.chkSPProfitIndicesEarly.Name = "chkSPProfitIndicesEarly"
        Me.chkSPProfitIndicesEarly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPProfitIndicesEarly.Size = New System.Drawing.Size(15, 14)
        Me.chkSPProfitIndicesEarly.TabIndex = 22
        Me.chkSPProfitIndicesEarly.UseCompatibleTextRendering = True
        Me.chkSPProfitIndicesEarly.UseVisualStyleBackColor = True
        '
        'chkSPProfitIndicesLate
        '
        Me.chkSPProfitIndicesLate.AutoSize = True
        Me.chkSPProfitIndicesLate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPProfitIndicesLate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPProfitIndicesLate.Location = New System.Drawing.Point(48, 336)
        Me.chkSPProfitIndicesLate.Name = "chkSPProfitIndicesLate"
        Me.chkSPProfitIndicesLate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPProfitIndicesLate.Size = New System.Drawing.Size(15, 14)
        Me.chkSPProfitIndicesLate.TabIndex = 23
        Me.chkSPProfitIndicesLate.UseCompatibleTextRendering = True
        Me.chkSPProfitIndicesLate.UseVisualStyleBackColor = True
        '
        'chkSpPPL
        '
        Me.chkSpPPL.AutoSize = True
        Me.chkSpPPL.Location = New System.Drawing.Point(48, 276)
        Me.chkSpPPL.Name = "chkSpPPL"
        Me.chkSpPPL.Size = New System.Drawing.Size(15, 14)
        Me.chkSpPPL.TabIndex = 19
        Me.chkSpPPL.UseCompatibleTextRendering = True
        Me.chkSpPPL.UseVisualStyleBackColor = True
        '
        'chkCstSPVE
        '
        Me.chkCstSPVE.AutoSize = True
        Me.chkCstSPVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstSPVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstSPVE.Location = New System.Drawing.Point(16, 236)
        Me.chkCstSPVE.Name = "chkCstSPVE"
        Me.chkCstSPVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstSPVE.Size = New System.Drawing.Size(15, 14)
        Me.chkCstSPVE.TabIndex = 14
        Me.chkCstSPVE.UseCompatibleTextRendering = True
        Me.chkCstSPVE.UseVisualStyleBackColor = True
        '
        'chkCstSPVL
        '
        Me.chkCstSPVL.AutoSize = True
        Me.chkCstSPVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstSPVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstSPVL.Location = New System.Drawing.Point(48, 236)
        Me.chkCstSPVL.Name = "chkCstSPVL"
        Me.chkCstSPVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstSPVL.Size = New System.Drawing.Size(15, 14)
        Me.chkCstSPVL.TabIndex = 15
        Me.chkCstSPVL.UseCompatibleTextRendering = True
        Me.chkCstSPVL.UseVisualStyleBackColor = True
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.chkWrkESIndicesEarly)
        Me.Frame6.Controls.Add(Me.ChkWrkEVMIndicesEarly)
        Me.Frame6.Controls.Add(Me.Label6)
        Me.Frame6.Controls.Add(Me.Label7)
        Me.Frame6.Controls.Add(Me.chkWrkEACL)
        Me.Frame6.Controls.Add(Me.chkWrkBAC2E)
        Me.Frame6.Controls.Add(Me.chkWrkBACE)
        Me.Frame6.Controls.Add(Me.chkWrkEACE)
        Me.Frame6.Controls.Add(Me.chkWrkAvg)
        Me.Frame6.Controls.Add(Me.chkWrkBAC2L)
        Me.Frame6.Controls.Add(Me.chkWrkBAC2B)
        Me.Frame6.Controls.Add(Me.chkWrkBACB)
        Me.Frame6.Controls.Add(Me.chkWrkBACL)
        Me.Frame6.Controls.Add(Me.chkWrkSVE)
        Me.Frame6.Controls.Add(Me.chkWrkSVL)
        Me.Frame6.Controls.Add(Me.chkWrkCVE)
        Me.Frame6.Controls.Add(Me.chkWrkCVL)
        Me.Frame6.Controls.Add(Me.chkWrkESIndicesLate)
        Me.Frame6.Controls.Add(Me.ChkWrkEVMIndicesLate)
        Me.Frame6.Controls.Add(Me.chkWrkSPVE)
        Me.Frame6.Controls.Add(Me.chkWrkSPVL)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(166, 19)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(80, 402)
        Me.Frame6.TabIndex = 13
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Work"
        Me.Frame6.UseCompatibleTextRendering = True
        '
        'chkWrkESIndicesEarly
        '
        Me.chkWrkESIndicesEarly.AutoSize = True
        Me.chkWrkESIndicesEarly.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkESIndicesEarly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkESIndicesEarly.Location = New System.Drawing.Point(16, 356)
        Me.chkWrkESIndicesEarly.Name = "chkWrkESIndicesEarly"
        Me.chkWrkESIndicesEarly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkESIndicesEarly.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkESIndicesEarly.TabIndex = 13
        Me.chkWrkESIndicesEarly.UseCompatibleTextRendering = True
        Me.chkWrkESIndicesEarly.UseVisualStyleBackColor = True
        '
        'ChkWrkEVMIndicesEarly
        '
        Me.ChkWrkEVMIndicesEarly.AutoSize = True
        Me.ChkWrkEVMIndicesEarly.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkWrkEVMIndicesEarly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkWrkEVMIndicesEarly.Location = New System.Drawing.Point(16, 316)
        Me.ChkWrkEVMIndicesEarly.Name = "ChkWrkEVMIndicesEarly"
        Me.ChkWrkEVMIndicesEarly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkWrkEVMIndicesEarly.Size = New System.Drawing.Size(15, 14)
        Me.ChkWrkEVMIndicesEarly.TabIndex = 13
        Me.ChkWrkEVMIndicesEarly.UseCompatibleTextRendering = True
        Me.ChkWrkEVMIndicesEarly.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(30, 17)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Early"
        Me.Label6.UseCompatibleTextRendering = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(42, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(26, 17)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Late"
        Me.Label7.UseCompatibleTextRendering = True
        '
        'chkWrkEACL
        '
        Me.chkWrkEACL.AutoSize = True
        Me.chkWrkEACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkEACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkEACL.Location = New System.Drawing.Point(48, 116)
        Me.chkWrkEACL.Name = "chkWrkEACL"
        Me.chkWrkEACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkEACL.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkEACL.TabIndex = 6
        Me.chkWrkEACL.UseCompatibleTextRendering = True
        Me.chkWrkEACL.UseVisualStyleBackColor = True
        '
        'chkWrkBAC2E
        '
        Me.chkWrkBAC2E.AutoSize = True
        Me.chkWrkBAC2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkBAC2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkBAC2E.Location = New System.Drawing.Point(16, 56)
        Me.chkWrkBAC2E.Name = "chkWrkBAC2E"
        Me.chkWrkBAC2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkBAC2E.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkBAC2E.TabIndex = 2
        Me.chkWrkBAC2E.UseCompatibleTextRendering = True
        Me.chkWrkBAC2E.UseVisualStyleBackColor = True
        '
        'chkWrkBACE
        '
        Me.chkWrkBACE.AutoSize = True
        Me.chkWrkBACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkBACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkBACE.Location = New System.Drawing.Point(16, 36)
        Me.chkWrkBACE.Name = "chkWrkBACE"
        Me.chkWrkBACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkBACE.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkBACE.TabIndex = 2
        Me.chkWrkBACE.UseCompatibleTextRendering = True
        Me.chkWrkBACE.UseVisualStyleBackColor = True
        '
        'chkWrkEACE
        '
        Me.chkWrkEACE.AutoSize = True
        Me.chkWrkEACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkEACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkEACE.Location = New System.Drawing.Point(16, 116)
        Me.chkWrkEACE.Name = "chkWrkEACE"
        Me.chkWrkEACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkEACE.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkEACE.TabIndex = 5
        Me.chkWrkEACE.UseCompatibleTextRendering = True
        Me.chkWrkEACE.UseVisualStyleBackColor = True
        '
        'chkWrkAvg
        '
        Me.chkWrkAvg.AutoSize = True
        Me.chkWrkAvg.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkAvg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkAvg.Location = New System.Drawing.Point(34, 376)
        Me.chkWrkAvg.Name = "chkWrkAvg"
        Me.chkWrkAvg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkAvg.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkAvg.TabIndex = 4
        Me.chkWrkAvg.UseCompatibleTextRendering = True
        Me.chkWrkAvg.UseVisualStyleBackColor = True
        '
        'chkWrkBAC2L
        '
        Me.chkWrkBAC2L.AutoSize = True
        Me.chkWrkBAC2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkBAC2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkBAC2L.Location = New System.Drawing.Point(48, 56)
        Me.chkWrkBAC2L.Name = "chkWrkBAC2L"
        Me.chkWrkBAC2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkBAC2L.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkBAC2L.TabIndex = 3
        Me.chkWrkBAC2L.UseCompatibleTextRendering = True
        Me.chkWrkBAC2L.UseVisualStyleBackColor = True
        '
        'chkWrkBAC2B
        '
        Me.chkWrkBAC2B.AutoSize = True
        Me.chkWrkBAC2B.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkBAC2B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkBAC2B.Location = New System.Drawing.Point(34, 96)
        Me.chkWrkBAC2B.Name = "chkWrkBAC2B"
        Me.chkWrkBAC2B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkBAC2B.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkBAC2B.TabIndex = 4
        Me.chkWrkBAC2B.UseCompatibleTextRendering = True
        Me.chkWrkBAC2B.UseVisualStyleBackColor = True
        '
        'chkWrkBACB
        '
        Me.chkWrkBACB.AutoSize = True
        Me.chkWrkBACB.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkBACB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkBACB.Location = New System.Drawing.Point(34, 76)
        Me.chkWrkBACB.Name = "chkWrkBACB"
        Me.chkWrkBACB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkBACB.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkBACB.TabIndex = 4
        Me.chkWrkBACB.UseCompatibleTextRendering = True
        Me.chkWrkBACB.UseVisualStyleBackColor = True
        '
        'chkWrkBACL
        '
        Me.chkWrkBACL.AutoSize = True
        Me.chkWrkBACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkBACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkBACL.Location = New System.Drawing.Point(48, 36)
        Me.chkWrkBACL.Name = "chkWrkBACL"
        Me.chkWrkBACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkBACL.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkBACL.TabIndex = 3
        Me.chkWrkBACL.UseCompatibleTextRendering = True
        Me.chkWrkBACL.UseVisualStyleBackColor = True
        '
        'chkWrkSVE
        '
        Me.chkWrkSVE.AutoSize = True
        Me.chkWrkSVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkSVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkSVE.Location = New System.Drawing.Point(16, 196)
        Me.chkWrkSVE.Name = "chkWrkSVE"
        Me.chkWrkSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkSVE.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkSVE.TabIndex = 7
        Me.chkWrkSVE.UseCompatibleTextRendering = True
        Me.chkWrkSVE.UseVisualStyleBackColor = True
        '
        'chkWrkSVL
        '
        Me.chkWrkSVL.AutoSize = True
        Me.chkWrkSVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkSVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkSVL.Location = New System.Drawing.Point(48, 196)
        Me.chkWrkSVL.Name = "chkWrkSVL"
        Me.chkWrkSVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkSVL.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkSVL.TabIndex = 8
        Me.chkWrkSVL.UseCompatibleTextRendering = True
        Me.chkWrkSVL.UseVisualStyleBackColor = True
        '
        'chkWrkCVE
        '
        Me.chkWrkCVE.AutoSize = True
        Me.chkWrkCVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkCVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkCVE.Location = New System.Drawing.Point(16, 216)
        Me.chkWrkCVE.Name = "chkWrkCVE"
        Me.chkWrkCVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkCVE.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkCVE.TabIndex = 9
        Me.chkWrkCVE.UseCompatibleTextRendering = True
        Me.chkWrkCVE.UseVisualStyleBackColor = True
        '
        'chkWrkCVL
        '
        Me.chkWrkCVL.AutoSize = True
        Me.chkWrkCVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkCVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkCVL.Location = New System.Drawing.Point(48, 216)
        Me.chkWrkCVL.Name = "chkWrkCVL"
        Me.chkWrkCVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkCVL.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkCVL.TabIndex = 10
        Me.chkWrkCVL.UseCompatibleTextRendering = True
        Me.chkWrkCVL.UseVisualStyleBackColor = True
        '
        'chkWrkESIndicesLate
        '
        Me.chkWrkESIndicesLate.AutoSize = True
        Me.chkWrkESIndicesLate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkESIndicesLate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkESIndicesLate.Location = New System.Drawing.Point(48, 356)
        Me.chkWrkESIndicesLate.Name = "chkWrkESIndicesLate"
        Me.chkWrkESIndicesLate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkESIndicesLate.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkESIndicesLate.TabIndex = 14
        Me.chkWrkESIndicesLate.UseCompatibleTextRendering = True
        Me.chkWrkESIndicesLate.UseVisualStyleBackColor = True
        '
        'ChkWrkEVMIndicesLate
        '
        Me.ChkWrkEVMIndicesLate.AutoSize = True
        Me.ChkWrkEVMIndicesLate.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkWrkEVMIndicesLate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkWrkEVMIndicesLate.Location = New System.Drawing.Point(48, 316)
        Me.ChkWrkEVMIndicesLate.Name = "ChkWrkEVMIndicesLate"
        Me.ChkWrkEVMIndicesLate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkWrkEVMIndicesLate.Size = New System.Drawing.Size(15, 14)
        Me.ChkWrkEVMIndicesLate.TabIndex = 14
        Me.ChkWrkEVMIndicesLate.UseCompatibleTextRendering = True
        Me.ChkWrkEVMIndicesLate.UseVisualStyleBackColor = True
        '
        'chkWrkSPVE
        '
        Me.chkWrkSPVE.AutoSize = True
        Me.chkWrkSPVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkSPVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkSPVE.Location = New System.Drawing.Point(16, 236)
        Me.chkWrkSPVE.Name = "chkWrkSPVE"
        Me.chkWrkSPVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkSPVE.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkSPVE.TabIndex = 11
        Me.chkWrkSPVE.UseCompatibleTextRendering = True
        Me.chkWrkSPVE.UseVisualStyleBackColor = True
        '
        'chkWrkSPVL
        '
        Me.chkWrkSPVL.AutoSize = True
        Me.chkWrkSPVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkSPVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkSPVL.Location = New System.Drawing.Point(48, 236)
        Me.chkWrkSPVL.Name = "chkWrkSPVL"
        Me.chkWrkSPVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkSPVL.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkSPVL.TabIndex = 12
        Me.chkWrkSPVL.UseCompatibleTextRendering = True
        Me.chkWrkSPVL.UseVisualStyleBackColor = True
        '
        'Frame7
        '
        Me.Frame7.Controls.Add(Me.Label8)
        Me.Frame7.Controls.Add(Me.Label9)
        Me.Frame7.Controls.Add(Me.chkQtyEACL)
        Me.Frame7.Controls.Add(Me.chkQtyBAC2E)
        Me.Frame7.Controls.Add(Me.chkQtyBACE)
        Me.Frame7.Controls.Add(Me.chkQtyEACE)
        Me.Frame7.Controls.Add(Me.chkQtyAvg)
        Me.Frame7.Controls.Add(Me.chkQtyBAC2B)
        Me.Frame7.Controls.Add(Me.chkQtyBACB)
        Me.Frame7.Controls.Add(Me.chkQtyBAC2L)
        Me.Frame7.Controls.Add(Me.chkQtyBACL)
        Me.Frame7.Controls.Add(Me.ChkQtySVE)
        Me.Frame7.Controls.Add(Me.ChkQtySVL)
        Me.Frame7.Controls.Add(Me.ChkQtyCVE)
        Me.Frame7.Controls.Add(Me.ChkQtyCVL)
        Me.Frame7.Controls.Add(Me.chkQtyESIndicesEarly)
        Me.Frame7.Controls.Add(Me.ChkQtyEVMIndicesEarly)
        Me.Frame7.Controls.Add(Me.chkQtyESIndicesLate)
        Me.Frame7.Controls.Add(Me.ChkQtyEVMIndicesLate)
        Me.Frame7.Controls.Add(Me.ChkQtySPVE)
        Me.Frame7.Controls.Add(Me.ChkQtySPVL)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(252, 19)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(78, 402)
        Me.Frame7.TabIndex = 14
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Quantity"
        Me.Frame7.UseCompatibleTextRendering = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(6, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(30, 17)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Early"
        Me.Label8.UseCompatibleTextRendering = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(42, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(26, 17)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Late"
        Me.Label9.UseCompatibleTextRendering = True
        '
        'chkQtyEACL
        '
        Me.chkQtyEACL.AutoSize = True
        Me.chkQtyEACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyEACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyEACL.Location = New System.Drawing.Point(48, 116)
        Me.chkQtyEACL.Name = "chkQtyEACL"
        Me.chkQtyEACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyEACL.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyEACL.TabIndex = 6
        Me.chkQtyEACL.UseCompatibleTextRendering = True
        Me.chkQtyEACL.UseVisualStyleBackColor = True
        '
        'chkQtyBAC2E
        '
        Me.chkQtyBAC2E.AutoSize = True
        Me.chkQtyBAC2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyBAC2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyBAC2E.Location = New System.Drawing.Point(16, 56)
        Me.chkQtyBAC2E.Name = "chkQtyBAC2E"
        Me.chkQtyBAC2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyBAC2E.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyBAC2E.TabIndex = 2
        Me.chkQtyBAC2E.UseCompatibleTextRendering = True
        Me.chkQtyBAC2E.UseVisualStyleBackColor = True
        '
        'chkQtyBACE
        '
        Me.chkQtyBACE.AutoSize = True
        Me.chkQtyBACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyBACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyBACE.Location = New System.Drawing.Point(16, 36)
        Me.chkQtyBACE.Name = "chkQtyBACE"
        Me.chkQtyBACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyBACE.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyBACE.TabIndex = 2
        Me.chkQtyBACE.UseCompatibleTextRendering = True
        Me.chkQtyBACE.UseVisualStyleBackColor = True
        '
        'chkQtyEACE
        '
        Me.chkQtyEACE.AutoSize = True
        Me.chkQtyEACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyEACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyEACE.Location = New System.Drawing.Point(16, 116)
        Me.chkQtyEACE.Name = "chkQtyEACE"
        Me.chkQtyEACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyEACE.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyEACE.TabIndex = 5
        Me.chkQtyEACE.UseCompatibleTextRendering = True
        Me.chkQtyEACE.UseVisualStyleBackColor = True
        '
        'chkQtyAvg
        '
        Me.chkQtyAvg.AutoSize = True
        Me.chkQtyAvg.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyAvg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyAvg.Location = New System.Drawing.Point(31, 376)
        Me.chkQtyAvg.Name = "chkQtyAvg"
        Me.chkQtyAvg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyAvg.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyAvg.TabIndex = 4
        Me.chkQtyAvg.UseCompatibleTextRendering = True
        Me.chkQtyAvg.UseVisualStyleBackColor = True
        '
        'chkQtyBAC2B
        '
        Me.chkQtyBAC2B.AutoSize = True
        Me.chkQtyBAC2B.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyBAC2B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyBAC2B.Location = New System.Drawing.Point(31, 96)
        Me.chkQtyBAC2B.Name = "chkQtyBAC2B"
        Me.chkQtyBAC2B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyBAC2B.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyBAC2B.TabIndex = 4
        Me.chkQtyBAC2B.UseCompatibleTextRendering = True
        Me.chkQtyBAC2B.UseVisualStyleBackColor = True
        '
        'chkQtyBACB
        '
        Me.chkQtyBACB.AutoSize = True
        Me.chkQtyBACB.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyBACB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyBACB.Location = New System.Drawing.Point(31, 76)
        Me.chkQtyBACB.Name = "chkQtyBACB"
        Me.chkQtyBACB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyBACB.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyBACB.TabIndex = 4
        Me.chkQtyBACB.UseCompatibleTextRendering = True
        Me.chkQtyBACB.UseVisualStyleBackColor = True
        '
        'chkQtyBAC2L
        '
        Me.chkQtyBAC2L.AutoSize = True
        Me.chkQtyBAC2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyBAC2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyBAC2L.Location = New System.Drawing.Point(48, 56)
        Me.chkQtyBAC2L.Name = "chkQtyBAC2L"
        Me.chkQtyBAC2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyBAC2L.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyBAC2L.TabIndex = 3
        Me.chkQtyBAC2L.UseCompatibleTextRendering = True
        Me.chkQtyBAC2L.UseVisualStyleBackColor = True
        '
        'chkQtyBACL
        '
        Me.chkQtyBACL.AutoSize = True
        Me.chkQtyBACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyBACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyBACL.Location = New System.Drawing.Point(48, 36)
        Me.chkQtyBACL.Name = "chkQtyBACL"
        Me.chkQtyBACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyBACL.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyBACL.TabIndex = 3
        Me.chkQtyBACL.UseCompatibleTextRendering = True
        Me.chkQtyBACL.UseVisualStyleBackColor = True
        '
        'ChkQtySVE
        '
        Me.ChkQtySVE.AutoSize = True
        Me.ChkQtySVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkQtySVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkQtySVE.Location = New System.Drawing.Point(16, 196)
        Me.ChkQtySVE.Name = "ChkQtySVE"
        Me.ChkQtySVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkQtySVE.Size = New System.Drawing.Size(15, 14)
        Me.ChkQtySVE.TabIndex = 7
        Me.ChkQtySVE.UseCompatibleTextRendering = True
        Me.ChkQtySVE.UseVisualStyleBackColor = True
        '
        'ChkQtySVL
        '
        Me.ChkQtySVL.AutoSize = True
        Me.ChkQtySVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkQtySVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkQtySVL.Location = New System.Drawing.Point(48, 196)
        Me.ChkQtySVL.Name = "ChkQtySVL"
        Me.ChkQtySVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkQtySVL.Size = New System.Drawing.Size(15, 14)
        Me.ChkQtySVL.TabIndex = 8
        Me.ChkQtySVL.UseCompatibleTextRendering = True
        Me.ChkQtySVL.UseVisualStyleBackColor = True
        '
        'ChkQtyCVE
        '
        Me.ChkQtyCVE.AutoSize = True
        Me.ChkQtyCVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkQtyCVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkQtyCVE.Location = New System.Drawing.Point(16, 216)
        Me.ChkQtyCVE.Name = "ChkQtyCVE"
        Me.ChkQtyCVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkQtyCVE.Size = New System.Drawing.Size(15, 14)
        Me.ChkQtyCVE.TabIndex = 9
        Me.ChkQtyCVE.UseCompatibleTextRendering = True
        Me.ChkQtyCVE.UseVisualStyleBackColor = True
        '
        'ChkQtyCVL
        '
        Me.ChkQtyCVL.AutoSize = True
        Me.ChkQtyCVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkQtyCVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkQtyCVL.Location = New System.Drawing.Point(48, 216)
        Me.ChkQtyCVL.Name = "ChkQtyCVL"
        Me.ChkQtyCVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkQtyCVL.Size = New System.Drawing.Size(15, 14)
        Me.ChkQtyCVL.TabIndex = 10
        Me.ChkQtyCVL.UseCompatibleTextRendering = True
        Me.ChkQtyCVL.UseVisualStyleBackColor = True
        '
        'chkQtyESIndicesEarly
        '
        Me.chkQtyESIndicesEarly.AutoSize = True
        Me.chkQtyESIndicesEarly.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyESIndicesEarly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyESIndicesEarly.Location = New System.Drawing.Point(16, 356)
        Me.chkQtyESIndicesEarly.Name = "chkQtyESIndicesEarly"
        Me.chkQtyESIndicesEarly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyESIndicesEarly.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyESIndicesEarly.TabIndex = 13
        Me.chkQtyESIndicesEarly.UseCompatibleTextRendering = True
        Me.chkQtyESIndicesEarly.UseVisualStyleBackColor = True
        '
        'ChkQtyEVMIndicesEarly
        '
        Me.ChkQtyEVMIndicesEarly.AutoSize = True
        Me.ChkQtyEVMIndicesEarly.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkQtyEVMIndicesEarly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkQtyEVMIndicesEarly.Location = New System.Drawing.Point(16, 316)
        Me.ChkQtyEVMIndicesEarly.Name = "ChkQtyEVMIndicesEarly"
        Me.ChkQtyEVMIndicesEarly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkQtyEVMIndicesEarly.Size = New System.Drawing.Size(15, 14)
        Me.ChkQtyEVMIndicesEarly.TabIndex = 13
        Me.ChkQtyEVMIndicesEarly.UseCompatibleTextRendering = True
        Me.ChkQtyEVMIndicesEarly.UseVisualStyleBackColor = True
        '
        'chkQtyESIndicesLate
        '
        Me.chkQtyESIndicesLate.AutoSize = True
        Me.chkQtyESIndicesLate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyESIndicesLate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyESIndicesLate.Location = New System.Drawing.Point(48, 356)
        Me.chkQtyESIndicesLate.Name = "chkQtyESIndicesLate"
        Me.chkQtyESIndicesLate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyESIndicesLate.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyESIndicesLate.TabIndex = 14
        Me.chkQtyESIndicesLate.UseCompatibleTextRendering = True
        Me.chkQtyESIndicesLate.UseVisualStyleBackColor = True
        '
        'ChkQtyEVMIndicesLate
        '
        Me.ChkQtyEVMIndicesLate.AutoSize = True
        Me.ChkQtyEVMIndicesLate.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkQtyEVMIndicesLate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkQtyEVMIndicesLate.Location = New System.Drawing.Point(48, 316)
        Me.ChkQtyEVMIndicesLate.Name = "ChkQtyEVMIndicesLate"
        Me.ChkQtyEVMIndicesLate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkQtyEVMIndicesLate.Size = New System.Drawing.Size(15, 14)
        Me.ChkQtyEVMIndicesLate.TabIndex = 14
        Me.ChkQtyEVMIndicesLate.UseCompatibleTextRendering = True
        Me.ChkQtyEVMIndicesLate.UseVisualStyleBackColor = True
        '
        'ChkQtySPVE
        '
        Me.ChkQtySPVE.AutoSize = True
        Me.ChkQtySPVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkQtySPVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkQtySPVE.Location = New System.Drawing.Point(16, 236)
        Me.ChkQtySPVE.Name = "ChkQtySPVE"
        Me.ChkQtySPVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkQtySPVE.Size = New System.Drawing.Size(15, 14)
        Me.ChkQtySPVE.TabIndex = 11
        Me.ChkQtySPVE.UseCompatibleTextRendering = True
        Me.ChkQtySPVE.UseVisualStyleBackColor = True
        '
        'ChkQtySPVL
        '
        Me.ChkQtySPVL.AutoSize = True
        Me.ChkQtySPVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkQtySPVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkQtySPVL.Location = New System.Drawing.Point(48, 236)
        Me.ChkQtySPVL.Name = "ChkQtySPVL"
        Me.ChkQtySPVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkQtySPVL.Size = New System.Drawing.Size(15, 14)
        Me.ChkQtySPVL.TabIndex = 12
        Me.ChkQtySPVL.UseCompatibleTextRendering = True
        Me.ChkQtySPVL.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(6, 75)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(26, 17)
        Me.Label49.TabIndex = 0
        Me.Label49.Text = "EV2"
        Me.Label49.UseCompatibleTextRendering = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(6, 55)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(19, 17)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "EV"
        Me.Label10.UseCompatibleTextRendering = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(6, 135)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(46, 17)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "AC/ETC"
        Me.Label19.UseCompatibleTextRendering = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(6, 255)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(27, 17)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "SPV"
        Me.Label23.UseCompatibleTextRendering = True
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label185.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label185.Location = New System.Drawing.Point(6, 155)
        Me.Label185.Name = "Label185"
        Me.Label185.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label185.Size = New System.Drawing.Size(27, 17)
        Me.Label185.TabIndex = 3
        Me.Label185.Text = "PSP"
        Me.Label185.UseCompatibleTextRendering = True
        '
        'Label193
        '
        Me.Label193.AutoSize = True
        Me.Label193.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label193.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label193.Location = New System.Drawing.Point(6, 215)
        Me.Label193.Name = "Label193"
        Me.Label193.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label193.Size = New System.Drawing.Size(19, 17)
        Me.Label193.TabIndex = 5
        Me.Label193.Text = "SV"
        Me.Label193.UseCompatibleTextRendering = True
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(6, 115)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(26, 17)
        Me.Label50.TabIndex = 1
        Me.Label50.Text = "PV2"
        Me.Label50.UseCompatibleTextRendering = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(6, 95)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(19, 17)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "PV"
        Me.Label11.UseCompatibleTextRendering = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(6, 235)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(61, 17)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "CV/WV/QV"
        Me.Label15.UseCompatibleTextRendering = True
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label184.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label184.Location = New System.Drawing.Point(6, 175)
        Me.Label184.Name = "Label184"
        Me.Label184.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label184.Size = New System.Drawing.Size(27, 17)
        Me.Label184.TabIndex = 4
        Me.Label184.Text = "ESP"
        Me.Label184.UseCompatibleTextRendering = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(6, 395)
        Me.Label30.Name = "Label30"
    End Sub

End Class
