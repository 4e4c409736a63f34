Partial Class frmCrossTab
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart17()
        Me.GroupBox25.Text = "Quantity"
        Me.GroupBox25.UseCompatibleTextRendering = True
        Me.optQtyCombPct.AutoSize = True
        Me.optQtyCombPct.Location = New System.Drawing.Point(6, 62)
        Me.optQtyCombPct.Name = "optQtyCombPct"
        Me.optQtyCombPct.Size = New System.Drawing.Size(72, 18)
        Me.optQtyCombPct.TabIndex = 2
        Me.optQtyCombPct.Text = "Percent S"
        Me.optQtyCombPct.UseCompatibleTextRendering = True
        Me.optQtyCombPct.UseVisualStyleBackColor = True
        '
        'optQtyCombCum
        '
        Me.optQtyCombCum.AutoSize = True
        Me.optQtyCombCum.Location = New System.Drawing.Point(6, 40)
        Me.optQtyCombCum.Name = "optQtyCombCum"
        Me.optQtyCombCum.Size = New System.Drawing.Size(90, 18)
        Me.optQtyCombCum.TabIndex = 1
        Me.optQtyCombCum.Text = "Cumulative S"
        Me.optQtyCombCum.UseCompatibleTextRendering = True
        Me.optQtyCombCum.UseVisualStyleBackColor = True
        '
        'optQtyCombNone
        '
        Me.optQtyCombNone.AutoSize = True
        Me.optQtyCombNone.Checked = True
        Me.optQtyCombNone.Location = New System.Drawing.Point(6, 18)
        Me.optQtyCombNone.Name = "optQtyCombNone"
        Me.optQtyCombNone.Size = New System.Drawing.Size(66, 18)
        Me.optQtyCombNone.TabIndex = 0
        Me.optQtyCombNone.TabStop = True
        Me.optQtyCombNone.Text = "Disabled"
        Me.optQtyCombNone.UseCompatibleTextRendering = True
        Me.optQtyCombNone.UseVisualStyleBackColor = True
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.optwrkCombPct)
        Me.GroupBox24.Controls.Add(Me.optwrkCombCum)
        Me.GroupBox24.Controls.Add(Me.optwrkCombNone)
        Me.GroupBox24.Location = New System.Drawing.Point(123, 19)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(104, 93)
        Me.GroupBox24.TabIndex = 1
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Work"
        Me.GroupBox24.UseCompatibleTextRendering = True
        '
        'optwrkCombPct
        '
        Me.optwrkCombPct.AutoSize = True
        Me.optwrkCombPct.Location = New System.Drawing.Point(6, 62)
        Me.optwrkCombPct.Name = "optwrkCombPct"
        Me.optwrkCombPct.Size = New System.Drawing.Size(72, 18)
        Me.optwrkCombPct.TabIndex = 2
        Me.optwrkCombPct.Text = "Percent S"
        Me.optwrkCombPct.UseCompatibleTextRendering = True
        Me.optwrkCombPct.UseVisualStyleBackColor = True
        '
        'optwrkCombCum
        '
        Me.optwrkCombCum.AutoSize = True
        Me.optwrkCombCum.Location = New System.Drawing.Point(6, 40)
        Me.optwrkCombCum.Name = "optwrkCombCum"
        Me.optwrkCombCum.Size = New System.Drawing.Size(90, 18)
        Me.optwrkCombCum.TabIndex = 1
        Me.optwrkCombCum.Text = "Cumulative S"
        Me.optwrkCombCum.UseCompatibleTextRendering = True
        Me.optwrkCombCum.UseVisualStyleBackColor = True
        '
        'optwrkCombNone
        '
        Me.optwrkCombNone.AutoSize = True
        Me.optwrkCombNone.Checked = True
        Me.optwrkCombNone.Location = New System.Drawing.Point(6, 18)
        Me.optwrkCombNone.Name = "optwrkCombNone"
        Me.optwrkCombNone.Size = New System.Drawing.Size(66, 18)
        Me.optwrkCombNone.TabIndex = 0
        Me.optwrkCombNone.TabStop = True
        Me.optwrkCombNone.Text = "Disabled"
        Me.optwrkCombNone.UseCompatibleTextRendering = True
        Me.optwrkCombNone.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.optcstCombpercent)
        Me.GroupBox17.Controls.Add(Me.optcstCombCum)
        Me.GroupBox17.Controls.Add(Me.optcstCombNone)
        Me.GroupBox17.Location = New System.Drawing.Point(13, 18)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(104, 93)
        Me.GroupBox17.TabIndex = 0
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Cost"
        Me.GroupBox17.UseCompatibleTextRendering = True
        '
        'optcstCombpercent
        '
        Me.optcstCombpercent.AutoSize = True
        Me.optcstCombpercent.Location = New System.Drawing.Point(6, 62)
        Me.optcstCombpercent.Name = "optcstCombpercent"
        Me.optcstCombpercent.Size = New System.Drawing.Size(72, 18)
        Me.optcstCombpercent.TabIndex = 2
        Me.optcstCombpercent.Text = "Percent S"
        Me.optcstCombpercent.UseCompatibleTextRendering = True
        Me.optcstCombpercent.UseVisualStyleBackColor = True
        '
        'optcstCombCum
        '
        Me.optcstCombCum.AutoSize = True
        Me.optcstCombCum.Location = New System.Drawing.Point(6, 40)
        Me.optcstCombCum.Name = "optcstCombCum"
        Me.optcstCombCum.Size = New System.Drawing.Size(90, 18)
        Me.optcstCombCum.TabIndex = 1
        Me.optcstCombCum.Text = "Cumulative S"
        Me.optcstCombCum.UseCompatibleTextRendering = True
        Me.optcstCombCum.UseVisualStyleBackColor = True
        '
        'optcstCombNone
        '
        Me.optcstCombNone.AutoSize = True
        Me.optcstCombNone.Checked = True
        Me.optcstCombNone.Location = New System.Drawing.Point(6, 18)
        Me.optcstCombNone.Name = "optcstCombNone"
        Me.optcstCombNone.Size = New System.Drawing.Size(66, 18)
        Me.optcstCombNone.TabIndex = 0
        Me.optcstCombNone.TabStop = True
        Me.optcstCombNone.Text = "Disabled"
        Me.optcstCombNone.UseCompatibleTextRendering = True
        Me.optcstCombNone.UseVisualStyleBackColor = True
        '
        'chkEnablePerfGraphs
        '
        Me.chkEnablePerfGraphs.AutoSize = True
        Me.chkEnablePerfGraphs.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEnablePerfGraphs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnablePerfGraphs.Location = New System.Drawing.Point(3, 3)
        Me.chkEnablePerfGraphs.Name = "chkEnablePerfGraphs"
        Me.chkEnablePerfGraphs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEnablePerfGraphs.Size = New System.Drawing.Size(178, 18)
        Me.chkEnablePerfGraphs.TabIndex = 0
        Me.chkEnablePerfGraphs.Text = "Generate Performance Graphs"
        Me.chkEnablePerfGraphs.UseCompatibleTextRendering = True
        Me.chkEnablePerfGraphs.UseVisualStyleBackColor = True
        '
        'Frame24
        '
        Me.Frame24.Controls.Add(Me.Label39)
        Me.Frame24.Controls.Add(Me.Label17)
        Me.Frame24.Controls.Add(Me.Frame25)
        Me.Frame24.Controls.Add(Me.Frame26)
        Me.Frame24.Controls.Add(Me.Frame27)
        Me.Frame24.Controls.Add(Me.Label34)
        Me.Frame24.Controls.Add(Me.Label279)
        Me.Frame24.Controls.Add(Me.Label280)
        Me.Frame24.Controls.Add(Me.Label282)
        Me.Frame24.Controls.Add(Me.Label283)
        Me.Frame24.Controls.Add(Me.Label35)
        Me.Frame24.Controls.Add(Me.Label285)
        Me.Frame24.Controls.Add(Me.Label21)
        Me.Frame24.Controls.Add(Me.Label22)
        Me.Frame24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame24.Location = New System.Drawing.Point(3, 27)
        Me.Frame24.Name = "Frame24"
        Me.Frame24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame24.Size = New System.Drawing.Size(323, 286)
        Me.Frame24.TabIndex = 1
        Me.Frame24.TabStop = False
        Me.Frame24.Text = "Cumulative S-Curve"
        Me.Frame24.UseCompatibleTextRendering = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(6, 215)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(34, 17)
        Me.Label39.TabIndex = 5
        Me.Label39.Text = "BAC2"
        Me.Label39.UseCompatibleTextRendering = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(6, 195)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(27, 17)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "BAC"
        Me.Label17.UseCompatibleTextRendering = True
        '
        'Frame25
        '
        Me.Frame25.Controls.Add(Me.Label271)
        Me.Frame25.Controls.Add(Me.Label272)
        Me.Frame25.Controls.Add(Me.chkCstPgCSEV2E)
        Me.Frame25.Controls.Add(Me.chkCstPgCSEV2L)
        Me.Frame25.Controls.Add(Me.chkCstPgCSEVE)
        Me.Frame25.Controls.Add(Me.chkCstPgCSEVL)
        Me.Frame25.Controls.Add(Me.chkCstPgCSPV2)
        Me.Frame25.Controls.Add(Me.chkCstPgCSPV)
        Me.Frame25.Controls.Add(Me.chkSpPgCSPSP)
        Me.Frame25.Controls.Add(Me.chkCstPgCSACE)
        Me.Frame25.Controls.Add(Me.chkSpPgCSESPE)
        Me.Frame25.Controls.Add(Me.chkSpPgCSESPL)
        Me.Frame25.Controls.Add(Me.chkCstPgCSACL)
        Me.Frame25.Controls.Add(Me.chkSPPgCSSP)
        Me.Frame25.Controls.Add(Me.chkCstPgCSBAC2)
        Me.Frame25.Controls.Add(Me.chkCstPgCSBAC)
        Me.Frame25.Controls.Add(Me.chkCstPgCSEAC)
        Me.Frame25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame25.Location = New System.Drawing.Point(58, 19)
        Me.Frame25.Name = "Frame25"
        Me.Frame25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame25.Size = New System.Drawing.Size(79, 264)
        Me.Frame25.TabIndex = 8
        Me.Frame25.TabStop = False
        Me.Frame25.Text = "Cost"
        Me.Frame25.UseCompatibleTextRendering = True
        '
        'Label271
        '
        Me.Label271.AutoSize = True
        Me.Label271.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label271.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label271.Location = New System.Drawing.Point(6, 16)
        Me.Label271.Name = "Label271"
        Me.Label271.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label271.Size = New System.Drawing.Size(30, 17)
        Me.Label271.TabIndex = 0
        Me.Label271.Text = "Early"
        Me.Label271.UseCompatibleTextRendering = True
        '
        'Label272
        '
        Me.Label272.AutoSize = True
        Me.Label272.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label272.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label272.Location = New System.Drawing.Point(42, 16)
        Me.Label272.Name = "Label272"
        Me.Label272.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label272.Size = New System.Drawing.Size(26, 17)
        Me.Label272.TabIndex = 1
        Me.Label272.Text = "Late"
        Me.Label272.UseCompatibleTextRendering = True
        '
        'chkCstPgCSEV2E
        '
        Me.chkCstPgCSEV2E.AutoSize = True
        Me.chkCstPgCSEV2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCSEV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCSEV2E.Location = New System.Drawing.Point(16, 56)
        Me.chkCstPgCSEV2E.Name = "chkCstPgCSEV2E"
        Me.chkCstPgCSEV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCSEV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCSEV2E.TabIndex = 2
        Me.chkCstPgCSEV2E.UseCompatibleTextRendering = True
        Me.chkCstPgCSEV2E.UseVisualStyleBackColor = True
        '
        'chkCstPgCSEV2L
        '
        Me.chkCstPgCSEV2L.AutoSize = True
        Me.chkCstPgCSEV2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCSEV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCSEV2L.Location = New System.Drawing.Point(50, 56)
        Me.chkCstPgCSEV2L.Name = "chkCstPgCSEV2L"
        Me.chkCstPgCSEV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCSEV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCSEV2L.TabIndex = 3
        Me.chkCstPgCSEV2L.UseCompatibleTextRendering = True
        Me.chkCstPgCSEV2L.UseVisualStyleBackColor = True
        '
        'chkCstPgCSEVE
        '
        Me.chkCstPgCSEVE.AutoSize = True
        Me.chkCstPgCSEVE.Checked = True
        Me.chkCstPgCSEVE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCstPgCSEVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCSEVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCSEVE.Location = New System.Drawing.Point(16, 36)
        Me.chkCstPgCSEVE.Name = "chkCstPgCSEVE"
        Me.chkCstPgCSEVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCSEVE.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCSEVE.TabIndex = 2
        Me.chkCstPgCSEVE.UseCompatibleTextRendering = True
        Me.chkCstPgCSEVE.UseVisualStyleBackColor = True
        '
        'chkCstPgCSEVL
        '
        Me.chkCstPgCSEVL.AutoSize = True
        Me.chkCstPgCSEVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCSEVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCSEVL.Location = New System.Drawing.Point(50, 36)
        Me.chkCstPgCSEVL.Name = "chkCstPgCSEVL"
        Me.chkCstPgCSEVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCSEVL.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCSEVL.TabIndex = 3
        Me.chkCstPgCSEVL.UseCompatibleTextRendering = True
        Me.chkCstPgCSEVL.UseVisualStyleBackColor = True
        '
        'chkCstPgCSPV2
        '
        Me.chkCstPgCSPV2.AutoSize = True
        Me.chkCstPgCSPV2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCSPV2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCSPV2.Location = New System.Drawing.Point(32, 96)
        Me.chkCstPgCSPV2.Name = "chkCstPgCSPV2"
        Me.chkCstPgCSPV2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCSPV2.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCSPV2.TabIndex = 4
        Me.chkCstPgCSPV2.UseCompatibleTextRendering = True
        Me.chkCstPgCSPV2.UseVisualStyleBackColor = True
        '
        'chkCstPgCSPV
        '
        Me.chkCstPgCSPV.AutoSize = True
        Me.chkCstPgCSPV.Checked = True
        Me.chkCstPgCSPV.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCstPgCSPV.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCSPV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCSPV.Location = New System.Drawing.Point(32, 75)
        Me.chkCstPgCSPV.Name = "chkCstPgCSPV"
        Me.chkCstPgCSPV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCSPV.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCSPV.TabIndex = 4
        Me.chkCstPgCSPV.UseCompatibleTextRendering = True
        Me.chkCstPgCSPV.UseVisualStyleBackColor = True
        '
        'chkSpPgCSPSP
        '
        Me.chkSpPgCSPSP.AutoSize = True
        Me.chkSpPgCSPSP.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpPgCSPSP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpPgCSPSP.Location = New System.Drawing.Point(32, 136)
        Me.chkSpPgCSPSP.Name = "chkSpPgCSPSP"
        Me.chkSpPgCSPSP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpPgCSPSP.Size = New System.Drawing.Size(15, 14)
        Me.chkSpPgCSPSP.TabIndex = 7
        Me.chkSpPgCSPSP.UseCompatibleTextRendering = True
        Me.chkSpPgCSPSP.UseVisualStyleBackColor = True
        '
        'chkCstPgCSACE
        '
        Me.chkCstPgCSACE.AutoSize = True
        Me.chkCstPgCSACE.Checked = True
        Me.chkCstPgCSACE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCstPgCSACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCSACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCSACE.Location = New System.Drawing.Point(16, 116)
        Me.chkCstPgCSACE.Name = "chkCstPgCSACE"
        Me.chkCstPgCSACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCSACE.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCSACE.TabIndex = 5
        Me.chkCstPgCSACE.UseCompatibleTextRendering = True
        Me.chkCstPgCSACE.UseVisualStyleBackColor = True
        '
        'chkSpPgCSESPE
        '
        Me.chkSpPgCSESPE.AutoSize = True
        Me.chkSpPgCSESPE.Checked = True
        Me.chkSpPgCSESPE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSpPgCSESPE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpPgCSESPE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpPgCSESPE.Location = New System.Drawing.Point(16, 156)
        Me.chkSpPgCSESPE.Name = "chkSpPgCSESPE"
        Me.chkSpPgCSESPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpPgCSESPE.Size = New System.Drawing.Size(15, 14)
        Me.chkSpPgCSESPE.TabIndex = 8
        Me.chkSpPgCSESPE.UseCompatibleTextRendering = True
        Me.chkSpPgCSESPE.UseVisualStyleBackColor = True
        '
        'chkSpPgCSESPL
        '
        Me.chkSpPgCSESPL.AutoSize = True
        Me.chkSpPgCSESPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpPgCSESPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpPgCSESPL.Location = New System.Drawing.Point(50, 156)
        Me.chkSpPgCSESPL.Name = "chkSpPgCSESPL"
        Me.chkSpPgCSESPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpPgCSESPL.Size = New System.Drawing.Size(15, 14)
        Me.chkSpPgCSESPL.TabIndex = 9
        Me.chkSpPgCSESPL.UseCompatibleTextRendering = True
        Me.chkSpPgCSESPL.UseVisualStyleBackColor = True
        '
        'chkCstPgCSACL
        '
        Me.chkCstPgCSACL.AutoSize = True
        Me.chkCstPgCSACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCSACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCSACL.Location = New System.Drawing.Point(50, 116)
        Me.chkCstPgCSACL.Name = "chkCstPgCSACL"
        Me.chkCstPgCSACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCSACL.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCSACL.TabIndex = 6
        Me.chkCstPgCSACL.UseCompatibleTextRendering = True
        Me.chkCstPgCSACL.UseVisualStyleBackColor = True
        '
        'chkSPPgCSSP
        '
        Me.chkSPPgCSSP.AutoSize = True
        Me.chkSPPgCSSP.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPPgCSSP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPPgCSSP.Location = New System.Drawing.Point(32, 236)
        Me.chkSPPgCSSP.Name = "chkSPPgCSSP"
        Me.chkSPPgCSSP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPPgCSSP.Size = New System.Drawing.Size(15, 14)
        Me.chkSPPgCSSP.TabIndex = 12
        Me.chkSPPgCSSP.UseCompatibleTextRendering = True
        Me.chkSPPgCSSP.UseVisualStyleBackColor = True
        '
        'chkCstPgCSBAC2
        '
        Me.chkCstPgCSBAC2.AutoSize = True
        Me.chkCstPgCSBAC2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCSBAC2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCSBAC2.Location = New System.Drawing.Point(32, 196)
        Me.chkCstPgCSBAC2.Name = "chkCstPgCSBAC2"
        Me.chkCstPgCSBAC2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCSBAC2.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCSBAC2.TabIndex = 10
        Me.chkCstPgCSBAC2.UseCompatibleTextRendering = True
        Me.chkCstPgCSBAC2.UseVisualStyleBackColor = True
        '
        'chkCstPgCSBAC
        '
        Me.chkCstPgCSBAC.AutoSize = True
        Me.chkCstPgCSBAC.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCSBAC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCSBAC.Location = New System.Drawing.Point(32, 176)
        Me.chkCstPgCSBAC.Name = "chkCstPgCSBAC"
        Me.chkCstPgCSBAC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCSBAC.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCSBAC.TabIndex = 10
        Me.chkCstPgCSBAC.UseCompatibleTextRendering = True
        Me.chkCstPgCSBAC.UseVisualStyleBackColor = True
        '
        'chkCstPgCSEAC
        '
        Me.chkCstPgCSEAC.AutoSize = True
        Me.chkCstPgCSEAC.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCSEAC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCSEAC.Location = New System.Drawing.Point(32, 216)
        Me.chkCstPgCSEAC.Name = "chkCstPgCSEAC"
        Me.chkCstPgCSEAC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCSEAC.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCSEAC.TabIndex = 11
        Me.chkCstPgCSEAC.UseCompatibleTextRendering = True
        Me.chkCstPgCSEAC.UseVisualStyleBackColor = True
        '
        'Frame26
        '
        Me.Frame26.Controls.Add(Me.Label273)
        Me.Frame26.Controls.Add(Me.Label274)
        Me.Frame26.Controls.Add(Me.chkWrkPgCSEV2E)
        Me.Frame26.Controls.Add(Me.chkWrkPgCSEV2L)
        Me.Frame26.Controls.Add(Me.chkWrkPgCSEVE)
        Me.Frame26.Controls.Add(Me.chkWrkPgCSEVL)
        Me.Frame26.Controls.Add(Me.chkWrkPgCSPV2)
        Me.Frame26.Controls.Add(Me.chkWrkPgCSPV)
        Me.Frame26.Controls.Add(Me.chkWrkPgCSACE)
        Me.Frame26.Controls.Add(Me.chkWrkPgCSACL)
        Me.Frame26.Controls.Add(Me.chkWrkPgCSBAC2)
        Me.Frame26.Controls.Add(Me.chkWrkPgCSBAC)
        Me.Frame26.Controls.Add(Me.chkWrkPgCSEAC)
        Me.Frame26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame26.Location = New System.Drawing.Point(143, 19)
        Me.Frame26.Name = "Frame26"
        Me.Frame26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame26.Size = New System.Drawing.Size(79, 264)
        Me.Frame26.TabIndex = 9
        Me.Frame26.TabStop = False
        Me.Frame26.Text = "Work"
        Me.Frame26.UseCompatibleTextRendering = True
        '
        'Label273
        '
        Me.Label273.AutoSize = True
        Me.Label273.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label273.Location = New System.Drawing.Point(6, 16)
        Me.Label273.Name = "Label273"
        Me.Label273.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label273.Size = New System.Drawing.Size(30, 17)
        Me.Label273.TabIndex = 0
        Me.Label273.Text = "Early"
        Me.Label273.UseCompatibleTextRendering = True
        '
        'Label274
        '
        Me.Label274.AutoSize = True
        Me.Label274.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label274.Location = New System.Drawing.Point(42, 16)
        Me.Label274.Name = "Label274"
        Me.Label274.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label274.Size = New System.Drawing.Size(26, 17)
        Me.Label274.TabIndex = 1
        Me.Label274.Text = "Late"
        Me.Label274.UseCompatibleTextRendering = True
        '
        'chkWrkPgCSEV2E
        '
        Me.chkWrkPgCSEV2E.AutoSize = True
        Me.chkWrkPgCSEV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgCSEV2E.Location = New System.Drawing.Point(14, 56)
        Me.chkWrkPgCSEV2E.Name = "chkWrkPgCSEV2E"
        Me.chkWrkPgCSEV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgCSEV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgCSEV2E.TabIndex = 2
        Me.chkWrkPgCSEV2E.UseCompatibleTextRendering = True
        '
        'chkWrkPgCSEV2L
        '
        Me.chkWrkPgCSEV2L.AutoSize = True
        Me.chkWrkPgCSEV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgCSEV2L.Location = New System.Drawing.Point(49, 56)
        Me.chkWrkPgCSEV2L.Name = "chkWrkPgCSEV2L"
        Me.chkWrkPgCSEV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgCSEV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgCSEV2L.TabIndex = 3
        Me.chkWrkPgCSEV2L.UseCompatibleTextRendering = True
        '
        'chkWrkPgCSEVE
        '
        Me.chkWrkPgCSEVE.AutoSize = True
        Me.chkWrkPgCSEVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgCSEVE.Location = New System.Drawing.Point(14, 36)
        Me.chkWrkPgCSEVE.Name = "chkWrkPgCSEVE"
        Me.chkWrkPgCSEVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgCSEVE.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgCSEVE.TabIndex = 2
        Me.chkWrkPgCSEVE.UseCompatibleTextRendering = True
        '
        'chkWrkPgCSEVL
        '
        Me.chkWrkPgCSEVL.AutoSize = True
        Me.chkWrkPgCSEVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgCSEVL.Location = New System.Drawing.Point(49, 36)
        Me.chkWrkPgCSEVL.Name = "chkWrkPgCSEVL"
        Me.chkWrkPgCSEVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgCSEVL.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgCSEVL.TabIndex = 3
        Me.chkWrkPgCSEVL.UseCompatibleTextRendering = True
        '
        'chkWrkPgCSPV2
        '
        Me.chkWrkPgCSPV2.AutoSize = True
        Me.chkWrkPgCSPV2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgCSPV2.Location = New System.Drawing.Point(32, 96)
        Me.chkWrkPgCSPV2.Name = "chkWrkPgCSPV2"
        Me.chkWrkPgCSPV2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgCSPV2.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgCSPV2.TabIndex = 4
        Me.chkWrkPgCSPV2.UseCompatibleTextRendering = True
        '
        'chkWrkPgCSPV
        '
        Me.chkWrkPgCSPV.AutoSize = True
        Me.chkWrkPgCSPV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgCSPV.Location = New System.Drawing.Point(32, 75)
        Me.chkWrkPgCSPV.Name = "chkWrkPgCSPV"
        Me.chkWrkPgCSPV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgCSPV.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgCSPV.TabIndex = 4
        Me.chkWrkPgCSPV.UseCompatibleTextRendering = True
        '
        'chkWrkPgCSACE
        '
        Me.chkWrkPgCSACE.AutoSize = True
        Me.chkWrkPgCSACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgCSACE.Location = New System.Drawing.Point(14, 116)
        Me.chkWrkPgCSACE.Name = "chkWrkPgCSACE"
        Me.chkWrkPgCSACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgCSACE.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgCSACE.TabIndex = 5
        Me.chkWrkPgCSACE.UseCompatibleTextRendering = True
        '
        'chkWrkPgCSACL
        '
        Me.chkWrkPgCSACL.AutoSize = True
        Me.chkWrkPgCSACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgCSACL.Location = New System.Drawing.Point(49, 116)
        Me.chkWrkPgCSACL.Name = "chkWrkPgCSACL"
        Me.chkWrkPgCSACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgCSACL.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgCSACL.TabIndex = 6
        Me.chkWrkPgCSACL.UseCompatibleTextRendering = True
        '
        'chkWrkPgCSBAC2
        '
        Me.chkWrkPgCSBAC2.AutoSize = True
        Me.chkWrkPgCSBAC2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgCSBAC2.Location = New System.Drawing.Point(32, 196)
        Me.chkWrkPgCSBAC2.Name = "chkWrkPgCSBAC2"
        Me.chkWrkPgCSBAC2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgCSBAC2.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgCSBAC2.TabIndex = 7
        Me.chkWrkPgCSBAC2.UseCompatibleTextRendering = True
        '
        'chkWrkPgCSBAC
        '
        Me.chkWrkPgCSBAC.AutoSize = True
        Me.chkWrkPgCSBAC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgCSBAC.Location = New System.Drawing.Point(32, 176)
        Me.chkWrkPgCSBAC.Name = "chkWrkPgCSBAC"
        Me.chkWrkPgCSBAC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgCSBAC.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgCSBAC.TabIndex = 7
        Me.chkWrkPgCSBAC.UseCompatibleTextRendering = True
        '
        'chkWrkPgCSEAC
        '
        Me.chkWrkPgCSEAC.AutoSize = True
        Me.chkWrkPgCSEAC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgCSEAC.Location = New System.Drawing.Point(32, 216)
        Me.chkWrkPgCSEAC.Name = "chkWrkPgCSEAC"
        Me.chkWrkPgCSEAC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgCSEAC.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgCSEAC.TabIndex = 8
        Me.chkWrkPgCSEAC.UseCompatibleTextRendering = True
        '
        'Frame27
        '
        Me.Frame27.Controls.Add(Me.Label275)
        Me.Frame27.Controls.Add(Me.Label276)
        Me.Frame27.Controls.Add(Me.chkQtyPgCSEV2E)
        Me.Frame27.Controls.Add(Me.chkQtyPgCSEV2L)
        Me.Frame27.Controls.Add(Me.chkQtyPgCSEVE)
        Me.Frame27.Controls.Add(Me.chkQtyPgCSEVL)
        Me.Frame27.Controls.Add(Me.chkQtyPgCSPV2)
        Me.Frame27.Controls.Add(Me.chkQtyPgCSPV)
        Me.Frame27.Controls.Add(Me.chkQtyPgCSACE)
        Me.Frame27.Controls.Add(Me.chkQtyPgCSACL)
        Me.Frame27.Controls.Add(Me.chkQtyPgCSEAC)
        Me.Frame27.Controls.Add(Me.chkQtyPgCSBAC2)
        Me.Frame27.Controls.Add(Me.chkQtyPgCSBAC)
        Me.Frame27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame27.Location = New System.Drawing.Point(228, 19)
        Me.Frame27.Name = "Frame27"
        Me.Frame27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame27.Size = New System.Drawing.Size(72, 264)
        Me.Frame27.TabIndex = 10
        Me.Frame27.TabStop = False
        Me.Frame27.Text = "Quantity"
        Me.Frame27.UseCompatibleTextRendering = True
        '
        'Label275
        '
        Me.Label275.AutoSize = True
        Me.Label275.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label275.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label275.Location = New System.Drawing.Point(6, 16)
        Me.Label275.Name = "Label275"
        Me.Label275.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label275.Size = New System.Drawing.Size(30, 17)
        Me.Label275.TabIndex = 0
        Me.Label275.Text = "Early"
        Me.Label275.UseCompatibleTextRendering = True
        '
        'Label276
        '
        Me.Label276.AutoSize = True
        Me.Label276.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label276.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label276.Location = New System.Drawing.Point(41, 16)
        Me.Label276.Name = "Label276"
        Me.Label276.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label276.Size = New System.Drawing.Size(26, 17)
        Me.Label276.TabIndex = 1
        Me.Label276.Text = "Late"
        Me.Label276.UseCompatibleTextRendering = True
        '
        'chkQtyPgCSEV2E
        '
        Me.chkQtyPgCSEV2E.AutoSize = True
        Me.chkQtyPgCSEV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgCSEV2E.Location = New System.Drawing.Point(16, 56)
        Me.chkQtyPgCSEV2E.Name = "chkQtyPgCSEV2E"
        Me.chkQtyPgCSEV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgCSEV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgCSEV2E.TabIndex = 2
        Me.chkQtyPgCSEV2E.UseCompatibleTextRendering = True
        '
        'chkQtyPgCSEV2L
        '
        Me.chkQtyPgCSEV2L.AutoSize = True
        Me.chkQtyPgCSEV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgCSEV2L.Location = New System.Drawing.Point(48, 56)
        Me.chkQtyPgCSEV2L.Name = "chkQtyPgCSEV2L"
        Me.chkQtyPgCSEV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgCSEV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgCSEV2L.TabIndex = 3
        Me.chkQtyPgCSEV2L.UseCompatibleTextRendering = True
        '
        'chkQtyPgCSEVE
        '
        Me.chkQtyPgCSEVE.AutoSize = True
        Me.chkQtyPgCSEVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgCSEVE.Location = New System.Drawing.Point(16, 36)
        Me.chkQtyPgCSEVE.Name = "chkQtyPgCSEVE"
        Me.chkQtyPgCSEVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgCSEVE.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgCSEVE.TabIndex = 2
        Me.chkQtyPgCSEVE.UseCompatibleTextRendering = True
        '
        'chkQtyPgCSEVL
        '
        Me.chkQtyPgCSEVL.AutoSize = True
        Me.chkQtyPgCSEVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgCSEVL.Location = New System.Drawing.Point(48, 36)
        Me.chkQtyPgCSEVL.Name = "chkQtyPgCSEVL"
        Me.chkQtyPgCSEVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgCSEVL.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgCSEVL.TabIndex = 3
        Me.chkQtyPgCSEVL.UseCompatibleTextRendering = True
        '
        'chkQtyPgCSPV2
        '
        Me.chkQtyPgCSPV2.AutoSize = True
        Me.chkQtyPgCSPV2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgCSPV2.Location = New System.Drawing.Point(32, 96)
        Me.chkQtyPgCSPV2.Name = "chkQtyPgCSPV2"
        Me.chkQtyPgCSPV2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgCSPV2.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgCSPV2.TabIndex = 4
        Me.chkQtyPgCSPV2.UseCompatibleTextRendering = True
        '
        'chkQtyPgCSPV
        '
        Me.chkQtyPgCSPV.AutoSize = True
        Me.chkQtyPgCSPV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgCSPV.Location = New System.Drawing.Point(32, 75)
        Me.chkQtyPgCSPV.Name = "chkQtyPgCSPV"
        Me.chkQtyPgCSPV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgCSPV.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgCSPV.TabIndex = 4
        Me.chkQtyPgCSPV.UseCompatibleTextRendering = True
        '
        'chkQtyPgCSACE
        '
        Me.chkQtyPgCSACE.AutoSize = True
        Me.chkQtyPgCSACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgCSACE.Location = New System.Drawing.Point(16, 116)
        Me.chkQtyPgCSACE.Name = "chkQtyPgCSACE"
        Me.chkQtyPgCSACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgCSACE.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgCSACE.TabIndex = 5
        Me.chkQtyPgCSACE.UseCompatibleTextRendering = True
        '
        'chkQtyPgCSACL
        '
        Me.chkQtyPgCSACL.AutoSize = True
        Me.chkQtyPgCSACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgCSACL.Location = New System.Drawing.Point(48, 116)
        Me.chkQtyPgCSACL.Name = "chkQtyPgCSACL"
        Me.chkQtyPgCSACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgCSACL.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgCSACL.TabIndex = 6
        Me.chkQtyPgCSACL.UseCompatibleTextRendering = True
        '
        'chkQtyPgCSEAC
        '
        Me.chkQtyPgCSEAC.AutoSize = True
        Me.chkQtyPgCSEAC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgCSEAC.Location = New System.Drawing.Point(32, 216)
        Me.chkQtyPgCSEAC.Name = "chkQtyPgCSEAC"
        Me.chkQtyPgCSEAC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgCSEAC.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgCSEAC.TabIndex = 8
        Me.chkQtyPgCSEAC.UseCompatibleTextRendering = True
        '
        'chkQtyPgCSBAC2
        '
        Me.chkQtyPgCSBAC2.AutoSize = True
        Me.chkQtyPgCSBAC2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgCSBAC2.Location = New System.Drawing.Point(32, 196)
        Me.chkQtyPgCSBAC2.Name = "chkQtyPgCSBAC2"
        Me.chkQtyPgCSBAC2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgCSBAC2.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgCSBAC2.TabIndex = 7
        Me.chkQtyPgCSBAC2.UseCompatibleTextRendering = True
        '
        'chkQtyPgCSBAC
        '
        Me.chkQtyPgCSBAC.AutoSize = True
        Me.chkQtyPgCSBAC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgCSBAC.Location = New System.Drawing.Point(32, 176)
        Me.chkQtyPgCSBAC.Name = "chkQtyPgCSBAC"
        Me.chkQtyPgCSBAC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgCSBAC.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgCSBAC.TabIndex = 7
        Me.chkQtyPgCSBAC.UseCompatibleTextRendering = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(6, 75)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(26, 17)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "EV2"
        Me.Label34.UseCompatibleTextRendering = True
        '
        'Label279
        '
        Me.Label279.AutoSize = True
        Me.Label279.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label279.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label279.Location = New System.Drawing.Point(6, 55)
        Me.Label279.Name = "Label279"
        Me.Label279.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label279.Size = New System.Drawing.Size(19, 17)
        Me.Label279.TabIndex = 0
        Me.Label279.Text = "EV"
        Me.Label279.UseCompatibleTextRendering = True
        '
        'Label280
        '
        Me.Label280.AutoSize = True
        Me.Label280.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label280.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label280.Location = New System.Drawing.Point(6, 135)
        Me.Label280.Name = "Label280"
        Me.Label280.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label280.Size = New System.Drawing.Size(46, 17)
        Me.Label280.TabIndex = 2
        Me.Label280.Text = "AC/ETC"
        Me.Label280.UseCompatibleTextRendering = True
        '
        'Label282
        '
        Me.Label282.AutoSize = True
        Me.Label282.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label282.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label282.Location = New System.Drawing.Point(6, 155)
        Me.Label282.Name = "Label282"
        Me.Label282.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label282.Size = New System.Drawing.Size(27, 17)
        Me.Label282.TabIndex = 3
        Me.Label282.Text = "PSP"
        Me.Label282.UseCompatibleTextRendering = True
        '
        'Label283
        '
        Me.Label283.AutoSize = True
        Me.Label283.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label283.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label283.Location = New System.Drawing.Point(6, 175)
        Me.Label283.Name = "Label283"
        Me.Label283.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label283.Size = New System.Drawing.Size(27, 17)
        Me.Label283.TabIndex = 4
        Me.Label283.Text = "ESP"
        Me.Label283.UseCompatibleTextRendering = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(6, 115)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(26, 17)
        Me.Label35.TabIndex = 1
        Me.Label35.Text = "PV2"
        Me.Label35.UseCompatibleTextRendering = True
        '
        'Label285
        '
        Me.Label285.AutoSize = True
        Me.Label285.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label285.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label285.Location = New System.Drawing.Point(6, 94)
        Me.Label285.Name = "Label285"
        Me.Label285.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label285.Size = New System.Drawing.Size(19, 17)
        Me.Label285.TabIndex = 1
        Me.Label285.Text = "PV"
        Me.Label285.UseCompatibleTextRendering = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(6, 235)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(27, 17)
        Me.Label21.TabIndex = 6
        Me.Label21.Text = "EAC"
        Me.Label21.UseCompatibleTextRendering = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(6, 255)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(19, 17)
        Me.Label22.TabIndex = 7
        Me.Label22.Text = "SP"
        Me.Label22.UseCompatibleTextRendering = True
        '
        'Frame32
        '
        Me.Frame32.Controls.Add(Me.Label43)
        Me.Frame32.Controls.Add(Me.Label33)
        Me.Frame32.Controls.Add(Me.Label42)
        Me.Frame32.Controls.Add(Me.Label32)
        Me.Frame32.Controls.Add(Me.Label41)
        Me.Frame32.Controls.Add(Me.Label31)
        Me.Frame32.Controls.Add(Me.Frame33)
        Me.Frame32.Controls.Add(Me.Frame34)
        Me.Frame32.Controls.Add(Me.Frame35)
        Me.Frame32.Controls.Add(Me.Label46)
        Me.Frame32.Controls.Add(Me.Label304)
        Me.Frame32.Controls.Add(Me.Label305)
        Me.Frame32.Controls.Add(Me.Label307)
        Me.Frame32.Controls.Add(Me.Label308)
        Me.Frame32.Controls.Add(Me.Label47)
        Me.Frame32.Controls.Add(Me.Label309)
        Me.Frame32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame32.Location = New System.Drawing.Point(332, 27)
        Me.Frame32.Name = "Frame32"
        Me.Frame32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame32.Size = New System.Drawing.Size(346, 361)
        Me.Frame32.TabIndex = 3
        Me.Frame32.TabStop = False
        Me.Frame32.Text = "Histogram"
        Me.Frame32.UseCompatibleTextRendering = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 312)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(55, 17)
        Me.Label43.TabIndex = 8
        Me.Label43.Text = "Avg. Field"
        Me.Label43.UseCompatibleTextRendering = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(6, 242)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(55, 17)
        Me.Label33.TabIndex = 8
        Me.Label33.Text = "Avg. Field"
        Me.Label33.UseCompatibleTextRendering = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(6, 286)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(52, 17)
        Me.Label42.TabIndex = 8
        Me.Label42.Text = "Split Avg."
        Me.Label42.UseCompatibleTextRendering = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(6, 216)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(52, 17)
        Me.Label32.TabIndex = 8
        Me.Label32.Text = "Split Avg."
        Me.Label32.UseCompatibleTextRendering = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 266)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(46, 17)
        Me.Label41.TabIndex = 8
        Me.Label41.Text = "Average"
        Me.Label41.UseCompatibleTextRendering = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 196)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(46, 17)
        Me.Label31.TabIndex = 8
        Me.Label31.Text = "Average"
        Me.Label31.UseCompatibleTextRendering = True
        '
        'Frame33
        '
        Me.Frame33.Controls.Add(Me.cboCstPgHtAvgType2)
        Me.Frame33.Controls.Add(Me.cboCstPgHtAvgType1)
        Me.Frame33.Controls.Add(Me.chkCstPgHtSplitAvg2)
        Me.Frame33.Controls.Add(Me.chkCstPgHtSplitAvg1)
        Me.Frame33.Controls.Add(Me.chkCstPgHtAvg2)
        Me.Frame33.Controls.Add(Me.chkCstPgHtAvg1)
        Me.Frame33.Controls.Add(Me.Label298)
        Me.Frame33.Controls.Add(Me.Label299)
        Me.Frame33.Controls.Add(Me.chkCstPgHtEV2E)
        Me.Frame33.Controls.Add(Me.chkCstPgHtEVE)
        Me.Frame33.Controls.Add(Me.chkCstPgHtEV2L)
        Me.Frame33.Controls.Add(Me.chkCstPgHtEVL)
        Me.Frame33.Controls.Add(Me.chkCstPgHtPV2)
        Me.Frame33.Controls.Add(Me.chkCstPgHtPV)
        Me.Frame33.Controls.Add(Me.chkSpPgHtPSP)
        Me.Frame33.Controls.Add(Me.chkCstPgHtACE)
        Me.Frame33.Controls.Add(Me.chkSpPgHtESPE)
        Me.Frame33.Controls.Add(Me.chkSpPgHtESPL)
        Me.Frame33.Controls.Add(Me.chkCstPgHtACL)
        Me.Frame33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame33.Location = New System.Drawing.Point(67, 19)
        Me.Frame33.Name = "Frame33"
        Me.Frame33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame33.Size = New System.Drawing.Size(71, 324)
        Me.Frame33.TabIndex = 5
        Me.Frame33.TabStop = False
        Me.Frame33.Text = "Cost"
        Me.Frame33.UseCompatibleTextRendering = True
        '
        'cboCstPgHtAvgType2
        '
        Me.cboCstPgHtAvgType2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCstPgHtAvgType2.Enabled = False
        Me.cboCstPgHtAvgType2.FormattingEnabled = True
        Me.cboCstPgHtAvgType2.Items.AddRange(New Object() {"EV", "EV(L)", "EV2", "EV2(L)", "PV", "PV2", "AC", "AC(L)", "PSP", "ESP", "ESP(L)"})
        Me.cboCstPgHtAvgType2.Location = New System.Drawing.Point(5, 290)
        Me.cboCstPgHtAvgType2.Name = "cboCstPgHtAvgType2"
        Me.cboCstPgHtAvgType2.Size = New System.Drawing.Size(61, 21)
        Me.cboCstPgHtAvgType2.TabIndex = 11
        '
        'cboCstPgHtAvgType1
        '
        Me.cboCstPgHtAvgType1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCstPgHtAvgType1.Enabled = False
        Me.cboCstPgHtAvgType1.FormattingEnabled = True
    End Sub

End Class
