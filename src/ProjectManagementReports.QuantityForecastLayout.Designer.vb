Partial Class ProjectManagementReports
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'chkQTYcdrIEAC4E
        '
        Me.chkQTYcdrIEAC4E.UseCompatibleTextRendering = True
        Me.chkQTYcdrIEAC4E.UseVisualStyleBackColor = True
        '
        'chkQTYcdrIEAC4L
        '
        Me.chkQTYcdrIEAC4L.AutoSize = True
        Me.chkQTYcdrIEAC4L.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrIEAC4L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrIEAC4L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrIEAC4L.Location = New System.Drawing.Point(50, 336)
        Me.chkQTYcdrIEAC4L.Name = "chkQTYcdrIEAC4L"
        Me.chkQTYcdrIEAC4L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrIEAC4L.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrIEAC4L.TabIndex = 20
        Me.chkQTYcdrIEAC4L.UseCompatibleTextRendering = True
        Me.chkQTYcdrIEAC4L.UseVisualStyleBackColor = True
        '
        'Label398
        '
        Me.Label398.AutoSize = True
        Me.Label398.BackColor = System.Drawing.Color.Transparent
        Me.Label398.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label398.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label398.Location = New System.Drawing.Point(6, 16)
        Me.Label398.Name = "Label398"
        Me.Label398.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label398.Size = New System.Drawing.Size(30, 17)
        Me.Label398.TabIndex = 0
        Me.Label398.Text = "Early"
        Me.Label398.UseCompatibleTextRendering = True
        '
        'Label399
        '
        Me.Label399.AutoSize = True
        Me.Label399.BackColor = System.Drawing.Color.Transparent
        Me.Label399.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label399.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label399.Location = New System.Drawing.Point(42, 16)
        Me.Label399.Name = "Label399"
        Me.Label399.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label399.Size = New System.Drawing.Size(26, 17)
        Me.Label399.TabIndex = 1
        Me.Label399.Text = "Late"
        Me.Label399.UseCompatibleTextRendering = True
        '
        'chkQTYcdrPctSpentEACL
        '
        Me.chkQTYcdrPctSpentEACL.AutoSize = True
        Me.chkQTYcdrPctSpentEACL.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrPctSpentEACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrPctSpentEACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrPctSpentEACL.Location = New System.Drawing.Point(50, 76)
        Me.chkQTYcdrPctSpentEACL.Name = "chkQTYcdrPctSpentEACL"
        Me.chkQTYcdrPctSpentEACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrPctSpentEACL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrPctSpentEACL.TabIndex = 7
        Me.chkQTYcdrPctSpentEACL.UseCompatibleTextRendering = True
        Me.chkQTYcdrPctSpentEACL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrPctCompE
        '
        Me.chkQTYcdrPctCompE.AutoSize = True
        Me.chkQTYcdrPctCompE.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrPctCompE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrPctCompE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrPctCompE.Location = New System.Drawing.Point(13, 36)
        Me.chkQTYcdrPctCompE.Name = "chkQTYcdrPctCompE"
        Me.chkQTYcdrPctCompE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrPctCompE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrPctCompE.TabIndex = 2
        Me.chkQTYcdrPctCompE.UseCompatibleTextRendering = True
        Me.chkQTYcdrPctCompE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrPctSpentEACE
        '
        Me.chkQTYcdrPctSpentEACE.AutoSize = True
        Me.chkQTYcdrPctSpentEACE.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrPctSpentEACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrPctSpentEACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrPctSpentEACE.Location = New System.Drawing.Point(13, 76)
        Me.chkQTYcdrPctSpentEACE.Name = "chkQTYcdrPctSpentEACE"
        Me.chkQTYcdrPctSpentEACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrPctSpentEACE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrPctSpentEACE.TabIndex = 6
        Me.chkQTYcdrPctSpentEACE.UseCompatibleTextRendering = True
        Me.chkQTYcdrPctSpentEACE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrPctSpentBACE
        '
        Me.chkQTYcdrPctSpentBACE.AutoSize = True
        Me.chkQTYcdrPctSpentBACE.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrPctSpentBACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrPctSpentBACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrPctSpentBACE.Location = New System.Drawing.Point(13, 56)
        Me.chkQTYcdrPctSpentBACE.Name = "chkQTYcdrPctSpentBACE"
        Me.chkQTYcdrPctSpentBACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrPctSpentBACE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrPctSpentBACE.TabIndex = 4
        Me.chkQTYcdrPctSpentBACE.UseCompatibleTextRendering = True
        Me.chkQTYcdrPctSpentBACE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrPctCompL
        '
        Me.chkQTYcdrPctCompL.AutoSize = True
        Me.chkQTYcdrPctCompL.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrPctCompL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrPctCompL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrPctCompL.Location = New System.Drawing.Point(50, 36)
        Me.chkQTYcdrPctCompL.Name = "chkQTYcdrPctCompL"
        Me.chkQTYcdrPctCompL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrPctCompL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrPctCompL.TabIndex = 3
        Me.chkQTYcdrPctCompL.UseCompatibleTextRendering = True
        Me.chkQTYcdrPctCompL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrPctPV
        '
        Me.chkQTYcdrPctPV.AutoSize = True
        Me.chkQTYcdrPctPV.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrPctPV.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrPctPV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrPctPV.Location = New System.Drawing.Point(30, 96)
        Me.chkQTYcdrPctPV.Name = "chkQTYcdrPctPV"
        Me.chkQTYcdrPctPV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrPctPV.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrPctPV.TabIndex = 8
        Me.chkQTYcdrPctPV.UseCompatibleTextRendering = True
        Me.chkQTYcdrPctPV.UseVisualStyleBackColor = True
        '
        'chkQTYcdrPctSVE
        '
        Me.chkQTYcdrPctSVE.AutoSize = True
        Me.chkQTYcdrPctSVE.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrPctSVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrPctSVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrPctSVE.Location = New System.Drawing.Point(13, 116)
        Me.chkQTYcdrPctSVE.Name = "chkQTYcdrPctSVE"
        Me.chkQTYcdrPctSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrPctSVE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrPctSVE.TabIndex = 9
        Me.chkQTYcdrPctSVE.UseCompatibleTextRendering = True
        Me.chkQTYcdrPctSVE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrPctSVL
        '
        Me.chkQTYcdrPctSVL.AutoSize = True
        Me.chkQTYcdrPctSVL.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrPctSVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrPctSVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrPctSVL.Location = New System.Drawing.Point(50, 116)
        Me.chkQTYcdrPctSVL.Name = "chkQTYcdrPctSVL"
        Me.chkQTYcdrPctSVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrPctSVL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrPctSVL.TabIndex = 10
        Me.chkQTYcdrPctSVL.UseCompatibleTextRendering = True
        Me.chkQTYcdrPctSVL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrPctCVE
        '
        Me.chkQTYcdrPctCVE.AutoSize = True
        Me.chkQTYcdrPctCVE.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrPctCVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrPctCVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrPctCVE.Location = New System.Drawing.Point(13, 136)
        Me.chkQTYcdrPctCVE.Name = "chkQTYcdrPctCVE"
        Me.chkQTYcdrPctCVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrPctCVE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrPctCVE.TabIndex = 11
        Me.chkQTYcdrPctCVE.UseCompatibleTextRendering = True
        Me.chkQTYcdrPctCVE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrPctCVL
        '
        Me.chkQTYcdrPctCVL.AutoSize = True
        Me.chkQTYcdrPctCVL.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrPctCVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrPctCVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrPctCVL.Location = New System.Drawing.Point(50, 136)
        Me.chkQTYcdrPctCVL.Name = "chkQTYcdrPctCVL"
        Me.chkQTYcdrPctCVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrPctCVL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrPctCVL.TabIndex = 12
        Me.chkQTYcdrPctCVL.UseCompatibleTextRendering = True
        Me.chkQTYcdrPctCVL.UseVisualStyleBackColor = True
        '
        'chkqtycdrPfactorE
        '
        Me.chkqtycdrPfactorE.AutoSize = True
        Me.chkqtycdrPfactorE.BackColor = System.Drawing.Color.Transparent
        Me.chkqtycdrPfactorE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkqtycdrPfactorE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkqtycdrPfactorE.Location = New System.Drawing.Point(13, 256)
        Me.chkqtycdrPfactorE.Name = "chkqtycdrPfactorE"
        Me.chkqtycdrPfactorE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkqtycdrPfactorE.Size = New System.Drawing.Size(15, 14)
        Me.chkqtycdrPfactorE.TabIndex = 13
        Me.chkqtycdrPfactorE.UseCompatibleTextRendering = True
        Me.chkqtycdrPfactorE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrIEAC1E
        '
        Me.chkQTYcdrIEAC1E.AutoSize = True
        Me.chkQTYcdrIEAC1E.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrIEAC1E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrIEAC1E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrIEAC1E.Location = New System.Drawing.Point(13, 276)
        Me.chkQTYcdrIEAC1E.Name = "chkQTYcdrIEAC1E"
        Me.chkQTYcdrIEAC1E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrIEAC1E.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrIEAC1E.TabIndex = 13
        Me.chkQTYcdrIEAC1E.UseCompatibleTextRendering = True
        Me.chkQTYcdrIEAC1E.UseVisualStyleBackColor = True
        '
        'chkQTYcdrIEAC2E
        '
        Me.chkQTYcdrIEAC2E.AutoSize = True
        Me.chkQTYcdrIEAC2E.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrIEAC2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrIEAC2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrIEAC2E.Location = New System.Drawing.Point(13, 296)
        Me.chkQTYcdrIEAC2E.Name = "chkQTYcdrIEAC2E"
        Me.chkQTYcdrIEAC2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrIEAC2E.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrIEAC2E.TabIndex = 15
        Me.chkQTYcdrIEAC2E.UseCompatibleTextRendering = True
        Me.chkQTYcdrIEAC2E.UseVisualStyleBackColor = True
        '
        'chkQTYcdrIEAC3E
        '
        Me.chkQTYcdrIEAC3E.AutoSize = True
        Me.chkQTYcdrIEAC3E.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrIEAC3E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrIEAC3E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrIEAC3E.Location = New System.Drawing.Point(13, 316)
        Me.chkQTYcdrIEAC3E.Name = "chkQTYcdrIEAC3E"
        Me.chkQTYcdrIEAC3E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrIEAC3E.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrIEAC3E.TabIndex = 17
        Me.chkQTYcdrIEAC3E.UseCompatibleTextRendering = True
        Me.chkQTYcdrIEAC3E.UseVisualStyleBackColor = True
        '
        'chkQTYcdrEAC
        '
        Me.chkQTYcdrEAC.AutoSize = True
        Me.chkQTYcdrEAC.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrEAC.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrEAC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrEAC.Location = New System.Drawing.Point(30, 416)
        Me.chkQTYcdrEAC.Name = "chkQTYcdrEAC"
        Me.chkQTYcdrEAC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrEAC.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrEAC.TabIndex = 25
        Me.chkQTYcdrEAC.UseCompatibleTextRendering = True
        Me.chkQTYcdrEAC.UseVisualStyleBackColor = True
        '
        'chkQTYcdrBACdelta
        '
        Me.chkQTYcdrBACdelta.AutoSize = True
        Me.chkQTYcdrBACdelta.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrBACdelta.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrBACdelta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrBACdelta.Location = New System.Drawing.Point(30, 456)
        Me.chkQTYcdrBACdelta.Name = "chkQTYcdrBACdelta"
        Me.chkQTYcdrBACdelta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrBACdelta.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrBACdelta.TabIndex = 26
        Me.chkQTYcdrBACdelta.UseCompatibleTextRendering = True
        Me.chkQTYcdrBACdelta.UseVisualStyleBackColor = True
        '
        'chkQTYcdrEACvarPct
        '
        Me.chkQTYcdrEACvarPct.AutoSize = True
        Me.chkQTYcdrEACvarPct.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrEACvarPct.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrEACvarPct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrEACvarPct.Location = New System.Drawing.Point(30, 556)
        Me.chkQTYcdrEACvarPct.Name = "chkQTYcdrEACvarPct"
        Me.chkQTYcdrEACvarPct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrEACvarPct.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrEACvarPct.TabIndex = 30
        Me.chkQTYcdrEACvarPct.UseCompatibleTextRendering = True
        Me.chkQTYcdrEACvarPct.UseVisualStyleBackColor = True
        '
        'chkQTYcdrEACvar
        '
        Me.chkQTYcdrEACvar.AutoSize = True
        Me.chkQTYcdrEACvar.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrEACvar.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrEACvar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrEACvar.Location = New System.Drawing.Point(30, 496)
        Me.chkQTYcdrEACvar.Name = "chkQTYcdrEACvar"
        Me.chkQTYcdrEACvar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrEACvar.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrEACvar.TabIndex = 28
        Me.chkQTYcdrEACvar.UseCompatibleTextRendering = True
        Me.chkQTYcdrEACvar.UseVisualStyleBackColor = True
        '
        'chkQTYcdrBAC2
        '
        Me.chkQTYcdrBAC2.AutoSize = True
        Me.chkQTYcdrBAC2.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrBAC2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrBAC2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrBAC2.Location = New System.Drawing.Point(30, 396)
        Me.chkQTYcdrBAC2.Name = "chkQTYcdrBAC2"
        Me.chkQTYcdrBAC2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrBAC2.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrBAC2.TabIndex = 24
        Me.chkQTYcdrBAC2.UseCompatibleTextRendering = True
        Me.chkQTYcdrBAC2.UseVisualStyleBackColor = True
        '
        'chkQTYcdrBACvarPct
        '
        Me.chkQTYcdrBACvarPct.AutoSize = True
        Me.chkQTYcdrBACvarPct.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrBACvarPct.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrBACvarPct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrBACvarPct.Location = New System.Drawing.Point(30, 536)
        Me.chkQTYcdrBACvarPct.Name = "chkQTYcdrBACvarPct"
        Me.chkQTYcdrBACvarPct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrBACvarPct.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrBACvarPct.TabIndex = 29
        Me.chkQTYcdrBACvarPct.UseCompatibleTextRendering = True
        Me.chkQTYcdrBACvarPct.UseVisualStyleBackColor = True
        '
        'chkQTYcdrBACvar
        '
        Me.chkQTYcdrBACvar.AutoSize = True
        Me.chkQTYcdrBACvar.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrBACvar.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrBACvar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrBACvar.Location = New System.Drawing.Point(30, 476)
        Me.chkQTYcdrBACvar.Name = "chkQTYcdrBACvar"
        Me.chkQTYcdrBACvar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrBACvar.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrBACvar.TabIndex = 27
        Me.chkQTYcdrBACvar.UseCompatibleTextRendering = True
        Me.chkQTYcdrBACvar.UseVisualStyleBackColor = True
        '
        'chkQTYcdrBAC
        '
        Me.chkQTYcdrBAC.AutoSize = True
        Me.chkQTYcdrBAC.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrBAC.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrBAC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrBAC.Location = New System.Drawing.Point(30, 376)
        Me.chkQTYcdrBAC.Name = "chkQTYcdrBAC"
        Me.chkQTYcdrBAC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrBAC.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrBAC.TabIndex = 23
        Me.chkQTYcdrBAC.UseCompatibleTextRendering = True
        Me.chkQTYcdrBAC.UseVisualStyleBackColor = True
        '
        'chkQTYcdrMEACE
        '
        Me.chkQTYcdrMEACE.AutoSize = True
        Me.chkQTYcdrMEACE.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrMEACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrMEACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrMEACE.Location = New System.Drawing.Point(13, 356)
        Me.chkQTYcdrMEACE.Name = "chkQTYcdrMEACE"
        Me.chkQTYcdrMEACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrMEACE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrMEACE.TabIndex = 21
        Me.chkQTYcdrMEACE.UseCompatibleTextRendering = True
        Me.chkQTYcdrMEACE.UseVisualStyleBackColor = True
        '
        'chkqtycdrPfactorL
        '
        Me.chkqtycdrPfactorL.AutoSize = True
        Me.chkqtycdrPfactorL.BackColor = System.Drawing.Color.Transparent
        Me.chkqtycdrPfactorL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkqtycdrPfactorL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkqtycdrPfactorL.Location = New System.Drawing.Point(50, 256)
        Me.chkqtycdrPfactorL.Name = "chkqtycdrPfactorL"
        Me.chkqtycdrPfactorL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkqtycdrPfactorL.Size = New System.Drawing.Size(15, 14)
        Me.chkqtycdrPfactorL.TabIndex = 14
        Me.chkqtycdrPfactorL.UseCompatibleTextRendering = True
        Me.chkqtycdrPfactorL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrIEAC1L
        '
        Me.chkQTYcdrIEAC1L.AutoSize = True
        Me.chkQTYcdrIEAC1L.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrIEAC1L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrIEAC1L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrIEAC1L.Location = New System.Drawing.Point(50, 276)
        Me.chkQTYcdrIEAC1L.Name = "chkQTYcdrIEAC1L"
        Me.chkQTYcdrIEAC1L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrIEAC1L.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrIEAC1L.TabIndex = 14
        Me.chkQTYcdrIEAC1L.UseCompatibleTextRendering = True
        Me.chkQTYcdrIEAC1L.UseVisualStyleBackColor = True
        '
        'chkQTYcdrIEAC2L
        '
        Me.chkQTYcdrIEAC2L.AutoSize = True
        Me.chkQTYcdrIEAC2L.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrIEAC2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrIEAC2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrIEAC2L.Location = New System.Drawing.Point(50, 296)
        Me.chkQTYcdrIEAC2L.Name = "chkQTYcdrIEAC2L"
        Me.chkQTYcdrIEAC2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrIEAC2L.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrIEAC2L.TabIndex = 16
        Me.chkQTYcdrIEAC2L.UseCompatibleTextRendering = True
        Me.chkQTYcdrIEAC2L.UseVisualStyleBackColor = True
        '
        'chkQTYcdrIEAC3L
        '
        Me.chkQTYcdrIEAC3L.AutoSize = True
        Me.chkQTYcdrIEAC3L.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrIEAC3L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrIEAC3L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrIEAC3L.Location = New System.Drawing.Point(50, 316)
        Me.chkQTYcdrIEAC3L.Name = "chkQTYcdrIEAC3L"
        Me.chkQTYcdrIEAC3L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrIEAC3L.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrIEAC3L.TabIndex = 18
        Me.chkQTYcdrIEAC3L.UseCompatibleTextRendering = True
        Me.chkQTYcdrIEAC3L.UseVisualStyleBackColor = True
        '
        'chkQTYcdrMEACL
        '
        Me.chkQTYcdrMEACL.AutoSize = True
        Me.chkQTYcdrMEACL.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrMEACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrMEACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrMEACL.Location = New System.Drawing.Point(50, 356)
        Me.chkQTYcdrMEACL.Name = "chkQTYcdrMEACL"
        Me.chkQTYcdrMEACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrMEACL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrMEACL.TabIndex = 22
        Me.chkQTYcdrMEACL.UseCompatibleTextRendering = True
        Me.chkQTYcdrMEACL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrPctSpentBACL
        '
        Me.chkQTYcdrPctSpentBACL.AutoSize = True
        Me.chkQTYcdrPctSpentBACL.BackColor = System.Drawing.Color.Transparent
        Me.chkQTYcdrPctSpentBACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrPctSpentBACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrPctSpentBACL.Location = New System.Drawing.Point(50, 56)
        Me.chkQTYcdrPctSpentBACL.Name = "chkQTYcdrPctSpentBACL"
        Me.chkQTYcdrPctSpentBACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrPctSpentBACL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrPctSpentBACL.TabIndex = 5
        Me.chkQTYcdrPctSpentBACL.UseCompatibleTextRendering = True
        Me.chkQTYcdrPctSpentBACL.UseVisualStyleBackColor = True
        '
        'Label404
        '
        Me.Label404.AutoSize = True
        Me.Label404.BackColor = System.Drawing.Color.Transparent
        Me.Label404.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label404.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label404.Location = New System.Drawing.Point(370, 195)
        Me.Label404.Name = "Label404"
        Me.Label404.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label404.Size = New System.Drawing.Size(22, 17)
        Me.Label404.TabIndex = 34
        Me.Label404.Text = "%P"
        Me.Label404.UseCompatibleTextRendering = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(370, 275)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(47, 17)
        Me.Label43.TabIndex = 37
        Me.Label43.Text = "P Factor"
        Me.Label43.UseCompatibleTextRendering = True
        '
        'Label405
        '
        Me.Label405.AutoSize = True
        Me.Label405.BackColor = System.Drawing.Color.Transparent
        Me.Label405.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label405.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label405.Location = New System.Drawing.Point(370, 255)
        Me.Label405.Name = "Label405"
        Me.Label405.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label405.Size = New System.Drawing.Size(39, 17)
        Me.Label405.TabIndex = 37
        Me.Label405.Text = "%PVar"
        Me.Label405.UseCompatibleTextRendering = True
        '
        'Label415
        '
        Me.Label415.AutoSize = True
        Me.Label415.BackColor = System.Drawing.Color.Transparent
        Me.Label415.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label415.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label415.Location = New System.Drawing.Point(370, 115)
        Me.Label415.Name = "Label415"
        Me.Label415.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label415.Size = New System.Drawing.Size(29, 17)
        Me.Label415.TabIndex = 30
        Me.Label415.Text = "%PV"
        Me.Label415.UseCompatibleTextRendering = True
        '
        'Label416
        '
        Me.Label416.AutoSize = True
        Me.Label416.BackColor = System.Drawing.Color.Transparent
        Me.Label416.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label416.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label416.Location = New System.Drawing.Point(370, 295)
        Me.Label416.Name = "Label416"
        Me.Label416.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label416.Size = New System.Drawing.Size(44, 17)
        Me.Label416.TabIndex = 38
        Me.Label416.Text = "IEAC(1)"
        Me.Label416.UseCompatibleTextRendering = True
        '
        'Label417
        '
        Me.Label417.AutoSize = True
        Me.Label417.BackColor = System.Drawing.Color.Transparent
        Me.Label417.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label417.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label417.Location = New System.Drawing.Point(370, 315)
        Me.Label417.Name = "Label417"
        Me.Label417.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label417.Size = New System.Drawing.Size(44, 17)
        Me.Label417.TabIndex = 39
        Me.Label417.Text = "IEAC(2)"
        Me.Label417.UseCompatibleTextRendering = True
        '
        'Label418
        '
        Me.Label418.AutoSize = True
        Me.Label418.BackColor = System.Drawing.Color.Transparent
        Me.Label418.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label418.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label418.Location = New System.Drawing.Point(370, 335)
        Me.Label418.Name = "Label418"
        Me.Label418.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label418.Size = New System.Drawing.Size(44, 17)
        Me.Label418.TabIndex = 40
        Me.Label418.Text = "IEAC(3)"
        Me.Label418.UseCompatibleTextRendering = True
        '
        'Label419
        '
        Me.Label419.AutoSize = True
        Me.Label419.BackColor = System.Drawing.Color.Transparent
        Me.Label419.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label419.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label419.Location = New System.Drawing.Point(370, 375)
        Me.Label419.Name = "Label419"
        Me.Label419.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label419.Size = New System.Drawing.Size(37, 17)
        Me.Label419.TabIndex = 42
        Me.Label419.Text = "MEAC"
        Me.Label419.UseCompatibleTextRendering = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(370, 555)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(56, 17)
        Me.Label7.TabIndex = 50
        Me.Label7.Text = "BAC var%"
        Me.Label7.UseCompatibleTextRendering = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(6, 475)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(38, 17)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "ACOM"
        Me.Label11.UseCompatibleTextRendering = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(6, 435)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(27, 17)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "VAC"
        Me.Label9.UseCompatibleTextRendering = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(370, 495)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(46, 17)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "BAC var"
        Me.Label5.UseCompatibleTextRendering = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(370, 415)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(34, 17)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "BAC2"
        Me.Label1.UseCompatibleTextRendering = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(370, 475)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(57, 17)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "BAC Delta"
        Me.Label2.UseCompatibleTextRendering = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(370, 595)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(48, 17)
        Me.Label45.TabIndex = 51
        Me.Label45.Text = "SP var%"
        Me.Label45.UseCompatibleTextRendering = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(370, 575)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(56, 17)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "EAC var%"
        Me.Label6.UseCompatibleTextRendering = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(6, 595)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(59, 17)
        Me.Label47.TabIndex = 23
        Me.Label47.Text = "BAC (Orig)"
        Me.Label47.UseCompatibleTextRendering = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(6, 575)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(19, 17)
        Me.Label46.TabIndex = 23
        Me.Label46.Text = "AV"
        Me.Label46.UseCompatibleTextRendering = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(6, 555)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(63, 17)
        Me.Label17.TabIndex = 23
        Me.Label17.Text = "MR-AV+CV"
        Me.Label17.UseCompatibleTextRendering = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(6, 535)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(59, 17)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "Mgmt Res."
        Me.Label16.UseCompatibleTextRendering = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(6, 515)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(38, 17)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "SCOM"
        Me.Label12.UseCompatibleTextRendering = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(6, 495)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(38, 17)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "PCOM"
        Me.Label10.UseCompatibleTextRendering = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(6, 455)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(38, 17)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "VAC%"
        Me.Label8.UseCompatibleTextRendering = True
        '
        'Label420
        '
        Me.Label420.AutoSize = True
        Me.Label420.BackColor = System.Drawing.Color.Transparent
        Me.Label420.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label420.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label420.Location = New System.Drawing.Point(370, 395)
        Me.Label420.Name = "Label420"
        Me.Label420.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label420.Size = New System.Drawing.Size(27, 17)
        Me.Label420.TabIndex = 43
        Me.Label420.Text = "BAC"
        Me.Label420.UseCompatibleTextRendering = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(370, 535)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(38, 17)
        Me.Label44.TabIndex = 49
        Me.Label44.Text = "SP var"
        Me.Label44.UseCompatibleTextRendering = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(370, 515)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(46, 17)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "EAC var"
        Me.Label4.UseCompatibleTextRendering = True
        '
        'Label421
        '
        Me.Label421.AutoSize = True
        Me.Label421.BackColor = System.Drawing.Color.Transparent
        Me.Label421.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label421.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label421.Location = New System.Drawing.Point(370, 435)
        Me.Label421.Name = "Label421"
        Me.Label421.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label421.Size = New System.Drawing.Size(27, 17)
        Me.Label421.TabIndex = 45
        Me.Label421.Text = "EAC"
        Me.Label421.UseCompatibleTextRendering = True
        '
        'Label422
        '
        Me.Label422.AutoSize = True
        Me.Label422.BackColor = System.Drawing.Color.Transparent
        Me.Label422.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label422.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label422.Location = New System.Drawing.Point(370, 455)
        Me.Label422.Name = "Label422"
        Me.Label422.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label422.Size = New System.Drawing.Size(19, 17)
        Me.Label422.TabIndex = 46
        Me.Label422.Text = "SP"
        Me.Label422.UseCompatibleTextRendering = True
        '
        'Label329
        '
        Me.Label329.AutoSize = True
        Me.Label329.BackColor = System.Drawing.Color.Transparent
        Me.Label329.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label329.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label329.Location = New System.Drawing.Point(6, 55)
        Me.Label329.Name = "Label329"
        Me.Label329.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label329.Size = New System.Drawing.Size(19, 17)
        Me.Label329.TabIndex = 0
        Me.Label329.Text = "EV"
        Me.Label329.UseCompatibleTextRendering = True
        '
        'Label330
        '
        Me.Label330.AutoSize = True
        Me.Label330.BackColor = System.Drawing.Color.Transparent
        Me.Label330.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label330.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label330.Location = New System.Drawing.Point(6, 75)
        Me.Label330.Name = "Label330"
        Me.Label330.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label330.Size = New System.Drawing.Size(19, 17)
        Me.Label330.TabIndex = 1
        Me.Label330.Text = "PV"
        Me.Label330.UseCompatibleTextRendering = True
        '
        'Label331
        '
        Me.Label331.AutoSize = True
        Me.Label331.BackColor = System.Drawing.Color.Transparent
        Me.Label331.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label331.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label331.Location = New System.Drawing.Point(6, 175)
        Me.Label331.Name = "Label331"
        Me.Label331.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label331.Size = New System.Drawing.Size(61, 17)
        Me.Label331.TabIndex = 6
        Me.Label331.Text = "CV/WV/QV"
        Me.Label331.UseCompatibleTextRendering = True
        '
        'Label332
        '
        Me.Label332.AutoSize = True
        Me.Label332.BackColor = System.Drawing.Color.Transparent
        Me.Label332.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label332.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label332.Location = New System.Drawing.Point(6, 115)
        Me.Label332.Name = "Label332"
        Me.Label332.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label332.Size = New System.Drawing.Size(27, 17)
        Me.Label332.TabIndex = 3
        Me.Label332.Text = "PSP"
        Me.Label332.UseCompatibleTextRendering = True
        '
        'Label333
        '
        Me.Label333.AutoSize = True
        Me.Label333.BackColor = System.Drawing.Color.Transparent
        Me.Label333.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label333.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label333.Location = New System.Drawing.Point(6, 95)
        Me.Label333.Name = "Label333"
        Me.Label333.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label333.Size = New System.Drawing.Size(46, 17)
        Me.Label333.TabIndex = 2
        Me.Label333.Text = "AC/ETC"
        Me.Label333.UseCompatibleTextRendering = True
        '
        'Frame45
        '
        Me.Frame45.BackColor = System.Drawing.Color.Transparent
        Me.Frame45.Controls.Add(Me.chkSPcdrSPSVE)
        Me.Frame45.Controls.Add(Me.chkCSTcdrEVE)
        Me.Frame45.Controls.Add(Me.chkCSTcdrACL)
        Me.Frame45.Controls.Add(Me.chkCSTcdrACE)
        Me.Frame45.Controls.Add(Me.chkCSTcdrPV)
        Me.Frame45.Controls.Add(Me.chkCSTcdrEVL)
        Me.Frame45.Controls.Add(Me.chkCSTcdrMres)
        Me.Frame45.Controls.Add(Me.chkCSTcdrPCOM)
        Me.Frame45.Controls.Add(Me.chkCSTcdrPctVAC)
        Me.Frame45.Controls.Add(Me.chkCSTcdrACOM)
        Me.Frame45.Controls.Add(Me.chkCSTcdrVAC)
        Me.Frame45.Controls.Add(Me.chkSPcdrPSP)
        Me.Frame45.Controls.Add(Me.chkSPcdrESPL)
        Me.Frame45.Controls.Add(Me.chkSPcdrESPE)
        Me.Frame45.Controls.Add(Me.chkCSTcdrSVE)
        Me.Frame45.Controls.Add(Me.chkCSTcdrSVL)
        Me.Frame45.Controls.Add(Me.chkCSTcdrCVE)
        Me.Frame45.Controls.Add(Me.chkCSTcdrCVL)
        Me.Frame45.Controls.Add(Me.chkspcdrPE)
        Me.Frame45.Controls.Add(Me.chkspcdrPL)
        Me.Frame45.Controls.Add(Me.chkspcdrPPE)
        Me.Frame45.Controls.Add(Me.chkSPcdrSPSVL)
        Me.Frame45.Controls.Add(Me.chkSPcdrPVARE)
        Me.Frame45.Controls.Add(Me.chkSPcdrPVARL)
        Me.Frame45.Controls.Add(Me.chkCSTcdrSPIE)
        Me.Frame45.Controls.Add(Me.chkCSTcdrSPIL)
        Me.Frame45.Controls.Add(Me.chkCSTcdrCPIE)
        Me.Frame45.Controls.Add(Me.chkCSTcdrCPIL)
        Me.Frame45.Controls.Add(Me.chkCSTcdrSRIE)
        Me.Frame45.Controls.Add(Me.chkCSTcdrSRIL)
        Me.Frame45.Controls.Add(Me.chkSPcdrSPSPIE)
        Me.Frame45.Controls.Add(Me.chkSPcdrSPSPIL)
        Me.Frame45.Controls.Add(Me.chkSPcdrPPIE)
        Me.Frame45.Controls.Add(Me.chkSPcdrPPIL)
        Me.Frame45.Controls.Add(Me.chkCSTcdrTCPIBACE)
        Me.Frame45.Controls.Add(Me.chkCSTcdrBACorig)
        Me.Frame45.Controls.Add(Me.chkCSTcdrAV)
        Me.Frame45.Controls.Add(Me.chkCSTcdrRMR3E)
        Me.Frame45.Controls.Add(Me.chkCSTcdrSCOM_E)
        Me.Frame45.Controls.Add(Me.chkCSTcdrTCPIEACE)
        Me.Frame45.Controls.Add(Me.chkspcdrPPL)
        Me.Frame45.Controls.Add(Me.chkCSTcdrTCPIBACL)
        Me.Frame45.Controls.Add(Me.chkCSTcdrRMR3L)
        Me.Frame45.Controls.Add(Me.chkCSTcdrSCOM_L)
        Me.Frame45.Controls.Add(Me.chkCSTcdrTCPIEACL)
        Me.Frame45.Controls.Add(Me.chkCSTcdrSPVE)
        Me.Frame45.Controls.Add(Me.chkCSTcdrSPVL)
        Me.Frame45.Controls.Add(Me.Label334)
        Me.Frame45.Controls.Add(Me.Label335)
        Me.Frame45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame45.Location = New System.Drawing.Point(82, 19)
        Me.Frame45.Name = "Frame45"
        Me.Frame45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame45.Size = New System.Drawing.Size(80, 601)
        Me.Frame45.TabIndex = 24
        Me.Frame45.TabStop = False
        Me.Frame45.Text = "Cost"
        Me.Frame45.UseCompatibleTextRendering = True
        '
        'chkSPcdrSPSVE
        '
        Me.chkSPcdrSPSVE.AutoSize = True
        Me.chkSPcdrSPSVE.BackColor = System.Drawing.Color.Transparent
        Me.chkSPcdrSPSVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrSPSVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrSPSVE.Location = New System.Drawing.Point(12, 236)
        Me.chkSPcdrSPSVE.Name = "chkSPcdrSPSVE"
        Me.chkSPcdrSPSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPcdrSPSVE.Size = New System.Drawing.Size(15, 14)
        Me.chkSPcdrSPSVE.TabIndex = 20
        Me.chkSPcdrSPSVE.UseCompatibleTextRendering = True
        Me.chkSPcdrSPSVE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrEVE
        '
        Me.chkCSTcdrEVE.AutoSize = True
        Me.chkCSTcdrEVE.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrEVE.Checked = True
        Me.chkCSTcdrEVE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTcdrEVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrEVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrEVE.Location = New System.Drawing.Point(12, 36)
        Me.chkCSTcdrEVE.Name = "chkCSTcdrEVE"
        Me.chkCSTcdrEVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrEVE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrEVE.TabIndex = 2
        Me.chkCSTcdrEVE.UseCompatibleTextRendering = True
        Me.chkCSTcdrEVE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrACL
        '
        Me.chkCSTcdrACL.AutoSize = True
        Me.chkCSTcdrACL.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrACL.Location = New System.Drawing.Point(52, 76)
        Me.chkCSTcdrACL.Name = "chkCSTcdrACL"
        Me.chkCSTcdrACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrACL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrACL.TabIndex = 6
        Me.chkCSTcdrACL.UseCompatibleTextRendering = True
        Me.chkCSTcdrACL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrACE
        '
        Me.chkCSTcdrACE.AutoSize = True
        Me.chkCSTcdrACE.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrACE.Checked = True
        Me.chkCSTcdrACE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTcdrACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrACE.Location = New System.Drawing.Point(12, 76)
        Me.chkCSTcdrACE.Name = "chkCSTcdrACE"
        Me.chkCSTcdrACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrACE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrACE.TabIndex = 5
        Me.chkCSTcdrACE.UseCompatibleTextRendering = True
        Me.chkCSTcdrACE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrPV
        '
        Me.chkCSTcdrPV.AutoSize = True
        Me.chkCSTcdrPV.BackColor = System.Drawing.Color.Transparent
        Me.chkCSTcdrPV.Checked = True
        Me.chkCSTcdrPV.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTcdrPV.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrPV.ForeColor = System.Drawing.SystemColors.ControlText
    End Sub
End Class
