Partial Class frmCrossTab
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart11()
        '
        'chkCSTcdrVACtE
        '
        Me.chkCSTcdrVACtE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrVACtE.TabIndex = 35
        Me.chkCSTcdrVACtE.UseCompatibleTextRendering = True
        Me.chkCSTcdrVACtE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSPItL
        '
        Me.chkCSTcdrSPItL.AutoSize = True
        Me.chkCSTcdrSPItL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSPItL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSPItL.Location = New System.Drawing.Point(48, 36)
        Me.chkCSTcdrSPItL.Name = "chkCSTcdrSPItL"
        Me.chkCSTcdrSPItL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSPItL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSPItL.TabIndex = 35
        Me.chkCSTcdrSPItL.UseCompatibleTextRendering = True
        Me.chkCSTcdrSPItL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrTSPIedL
        '
        Me.chkCSTcdrTSPIedL.AutoSize = True
        Me.chkCSTcdrTSPIedL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrTSPIedL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrTSPIedL.Location = New System.Drawing.Point(48, 76)
        Me.chkCSTcdrTSPIedL.Name = "chkCSTcdrTSPIedL"
        Me.chkCSTcdrTSPIedL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrTSPIedL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrTSPIedL.TabIndex = 35
        Me.chkCSTcdrTSPIedL.UseCompatibleTextRendering = True
        Me.chkCSTcdrTSPIedL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrIEACtL
        '
        Me.chkCSTcdrIEACtL.AutoSize = True
        Me.chkCSTcdrIEACtL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrIEACtL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrIEACtL.Location = New System.Drawing.Point(48, 116)
        Me.chkCSTcdrIEACtL.Name = "chkCSTcdrIEACtL"
        Me.chkCSTcdrIEACtL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrIEACtL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrIEACtL.TabIndex = 35
        Me.chkCSTcdrIEACtL.UseCompatibleTextRendering = True
        Me.chkCSTcdrIEACtL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrTSPIpdL
        '
        Me.chkCSTcdrTSPIpdL.AutoSize = True
        Me.chkCSTcdrTSPIpdL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrTSPIpdL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrTSPIpdL.Location = New System.Drawing.Point(48, 56)
        Me.chkCSTcdrTSPIpdL.Name = "chkCSTcdrTSPIpdL"
        Me.chkCSTcdrTSPIpdL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrTSPIpdL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrTSPIpdL.TabIndex = 35
        Me.chkCSTcdrTSPIpdL.UseCompatibleTextRendering = True
        Me.chkCSTcdrTSPIpdL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrVACtL
        '
        Me.chkCSTcdrVACtL.AutoSize = True
        Me.chkCSTcdrVACtL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrVACtL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrVACtL.Location = New System.Drawing.Point(48, 96)
        Me.chkCSTcdrVACtL.Name = "chkCSTcdrVACtL"
        Me.chkCSTcdrVACtL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrVACtL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrVACtL.TabIndex = 35
        Me.chkCSTcdrVACtL.UseCompatibleTextRendering = True
        Me.chkCSTcdrVACtL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrIEACtDateL
        '
        Me.chkCSTcdrIEACtDateL.AutoSize = True
        Me.chkCSTcdrIEACtDateL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrIEACtDateL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrIEACtDateL.Location = New System.Drawing.Point(48, 136)
        Me.chkCSTcdrIEACtDateL.Name = "chkCSTcdrIEACtDateL"
        Me.chkCSTcdrIEACtDateL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrIEACtDateL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrIEACtDateL.TabIndex = 35
        Me.chkCSTcdrIEACtDateL.UseCompatibleTextRendering = True
        Me.chkCSTcdrIEACtDateL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrIEAC2tE
        '
        Me.chkCSTcdrIEAC2tE.AutoSize = True
        Me.chkCSTcdrIEAC2tE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrIEAC2tE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrIEAC2tE.Location = New System.Drawing.Point(14, 176)
        Me.chkCSTcdrIEAC2tE.Name = "chkCSTcdrIEAC2tE"
        Me.chkCSTcdrIEAC2tE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrIEAC2tE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrIEAC2tE.TabIndex = 35
        Me.chkCSTcdrIEAC2tE.UseCompatibleTextRendering = True
        Me.chkCSTcdrIEAC2tE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrIEACtDateE
        '
        Me.chkCSTcdrIEACtDateE.AutoSize = True
        Me.chkCSTcdrIEACtDateE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrIEACtDateE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrIEACtDateE.Location = New System.Drawing.Point(14, 136)
        Me.chkCSTcdrIEACtDateE.Name = "chkCSTcdrIEACtDateE"
        Me.chkCSTcdrIEACtDateE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrIEACtDateE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrIEACtDateE.TabIndex = 35
        Me.chkCSTcdrIEACtDateE.UseCompatibleTextRendering = True
        Me.chkCSTcdrIEACtDateE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrIEAC4tE
        '
        Me.chkCSTcdrIEAC4tE.AutoSize = True
        Me.chkCSTcdrIEAC4tE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrIEAC4tE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrIEAC4tE.Location = New System.Drawing.Point(14, 216)
        Me.chkCSTcdrIEAC4tE.Name = "chkCSTcdrIEAC4tE"
        Me.chkCSTcdrIEAC4tE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrIEAC4tE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrIEAC4tE.TabIndex = 35
        Me.chkCSTcdrIEAC4tE.UseCompatibleTextRendering = True
        Me.chkCSTcdrIEAC4tE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrIEAC3tE
        '
        Me.chkCSTcdrIEAC3tE.AutoSize = True
        Me.chkCSTcdrIEAC3tE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrIEAC3tE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrIEAC3tE.Location = New System.Drawing.Point(14, 196)
        Me.chkCSTcdrIEAC3tE.Name = "chkCSTcdrIEAC3tE"
        Me.chkCSTcdrIEAC3tE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrIEAC3tE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrIEAC3tE.TabIndex = 35
        Me.chkCSTcdrIEAC3tE.UseCompatibleTextRendering = True
        Me.chkCSTcdrIEAC3tE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrIEAC1tE
        '
        Me.chkCSTcdrIEAC1tE.AutoSize = True
        Me.chkCSTcdrIEAC1tE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrIEAC1tE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrIEAC1tE.Location = New System.Drawing.Point(14, 156)
        Me.chkCSTcdrIEAC1tE.Name = "chkCSTcdrIEAC1tE"
        Me.chkCSTcdrIEAC1tE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrIEAC1tE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrIEAC1tE.TabIndex = 35
        Me.chkCSTcdrIEAC1tE.UseCompatibleTextRendering = True
        Me.chkCSTcdrIEAC1tE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrIEAC2tL
        '
        Me.chkCSTcdrIEAC2tL.AutoSize = True
        Me.chkCSTcdrIEAC2tL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrIEAC2tL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrIEAC2tL.Location = New System.Drawing.Point(48, 176)
        Me.chkCSTcdrIEAC2tL.Name = "chkCSTcdrIEAC2tL"
        Me.chkCSTcdrIEAC2tL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrIEAC2tL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrIEAC2tL.TabIndex = 35
        Me.chkCSTcdrIEAC2tL.UseCompatibleTextRendering = True
        Me.chkCSTcdrIEAC2tL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrIEAC4tL
        '
        Me.chkCSTcdrIEAC4tL.AutoSize = True
        Me.chkCSTcdrIEAC4tL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrIEAC4tL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrIEAC4tL.Location = New System.Drawing.Point(48, 216)
        Me.chkCSTcdrIEAC4tL.Name = "chkCSTcdrIEAC4tL"
        Me.chkCSTcdrIEAC4tL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrIEAC4tL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrIEAC4tL.TabIndex = 35
        Me.chkCSTcdrIEAC4tL.UseCompatibleTextRendering = True
        Me.chkCSTcdrIEAC4tL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrIEAC3tL
        '
        Me.chkCSTcdrIEAC3tL.AutoSize = True
        Me.chkCSTcdrIEAC3tL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrIEAC3tL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrIEAC3tL.Location = New System.Drawing.Point(48, 196)
        Me.chkCSTcdrIEAC3tL.Name = "chkCSTcdrIEAC3tL"
        Me.chkCSTcdrIEAC3tL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrIEAC3tL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrIEAC3tL.TabIndex = 35
        Me.chkCSTcdrIEAC3tL.UseCompatibleTextRendering = True
        Me.chkCSTcdrIEAC3tL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrIEAC1tL
        '
        Me.chkCSTcdrIEAC1tL.AutoSize = True
        Me.chkCSTcdrIEAC1tL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrIEAC1tL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrIEAC1tL.Location = New System.Drawing.Point(48, 156)
        Me.chkCSTcdrIEAC1tL.Name = "chkCSTcdrIEAC1tL"
        Me.chkCSTcdrIEAC1tL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrIEAC1tL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrIEAC1tL.TabIndex = 35
        Me.chkCSTcdrIEAC1tL.UseCompatibleTextRendering = True
        Me.chkCSTcdrIEAC1tL.UseVisualStyleBackColor = True
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label67.Location = New System.Drawing.Point(6, 55)
        Me.Label67.Name = "Label67"
        Me.Label67.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label67.Size = New System.Drawing.Size(33, 17)
        Me.Label67.TabIndex = 16
        Me.Label67.Text = "SPI(t)"
        Me.Label67.UseCompatibleTextRendering = True
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label68.Location = New System.Drawing.Point(6, 75)
        Me.Label68.Name = "Label68"
        Me.Label68.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label68.Size = New System.Drawing.Size(53, 17)
        Me.Label68.TabIndex = 16
        Me.Label68.Text = "TSPI(PD)"
        Me.Label68.UseCompatibleTextRendering = True
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label69.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label69.Location = New System.Drawing.Point(6, 95)
        Me.Label69.Name = "Label69"
        Me.Label69.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label69.Size = New System.Drawing.Size(53, 17)
        Me.Label69.TabIndex = 16
        Me.Label69.Text = "TSPI(ED)"
        Me.Label69.UseCompatibleTextRendering = True
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label70.Location = New System.Drawing.Point(6, 115)
        Me.Label70.Name = "Label70"
        Me.Label70.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label70.Size = New System.Drawing.Size(38, 17)
        Me.Label70.TabIndex = 16
        Me.Label70.Text = "VAC(t)"
        Me.Label70.UseCompatibleTextRendering = True
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label71.Location = New System.Drawing.Point(6, 135)
        Me.Label71.Name = "Label71"
        Me.Label71.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label71.Size = New System.Drawing.Size(41, 17)
        Me.Label71.TabIndex = 16
        Me.Label71.Text = "IEAC(t)"
        Me.Label71.UseCompatibleTextRendering = True
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label72.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label72.Location = New System.Drawing.Point(6, 155)
        Me.Label72.Name = "Label72"
        Me.Label72.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label72.Size = New System.Drawing.Size(73, 17)
        Me.Label72.TabIndex = 16
        Me.Label72.Text = "IEAC(t)(Date)"
        Me.Label72.UseCompatibleTextRendering = True
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label73.Location = New System.Drawing.Point(6, 175)
        Me.Label73.Name = "Label73"
        Me.Label73.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label73.Size = New System.Drawing.Size(48, 17)
        Me.Label73.TabIndex = 16
        Me.Label73.Text = "IEAC1(t)"
        Me.Label73.UseCompatibleTextRendering = True
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label74.Location = New System.Drawing.Point(6, 195)
        Me.Label74.Name = "Label74"
        Me.Label74.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label74.Size = New System.Drawing.Size(48, 17)
        Me.Label74.TabIndex = 16
        Me.Label74.Text = "IEAC2(t)"
        Me.Label74.UseCompatibleTextRendering = True
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label75.Location = New System.Drawing.Point(6, 215)
        Me.Label75.Name = "Label75"
        Me.Label75.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label75.Size = New System.Drawing.Size(48, 17)
        Me.Label75.TabIndex = 16
        Me.Label75.Text = "IEAC3(t)"
        Me.Label75.UseCompatibleTextRendering = True
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label76.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label76.Location = New System.Drawing.Point(6, 235)
        Me.Label76.Name = "Label76"
        Me.Label76.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label76.Size = New System.Drawing.Size(48, 17)
        Me.Label76.TabIndex = 16
        Me.Label76.Text = "IEAC4(t)"
        Me.Label76.UseCompatibleTextRendering = True
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.GroupBox29)
        Me.GroupBox26.Controls.Add(Me.GroupBox28)
        Me.GroupBox26.Controls.Add(Me.GroupBox27)
        Me.GroupBox26.Controls.Add(Me.Label57)
        Me.GroupBox26.Controls.Add(Me.Label58)
        Me.GroupBox26.Controls.Add(Me.Label59)
        Me.GroupBox26.Controls.Add(Me.Label60)
        Me.GroupBox26.Controls.Add(Me.Label61)
        Me.GroupBox26.Controls.Add(Me.Label62)
        Me.GroupBox26.Controls.Add(Me.Label63)
        Me.GroupBox26.Controls.Add(Me.Label79)
        Me.GroupBox26.Controls.Add(Me.Label64)
        Me.GroupBox26.Controls.Add(Me.Label65)
        Me.GroupBox26.Controls.Add(Me.Label66)
        Me.GroupBox26.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(335, 289)
        Me.GroupBox26.TabIndex = 0
        Me.GroupBox26.TabStop = False
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.Label84)
        Me.GroupBox29.Controls.Add(Me.Label85)
        Me.GroupBox29.Controls.Add(Me.chkQTYcdrSSE)
        Me.GroupBox29.Controls.Add(Me.chkQTYcdrSVTL)
        Me.GroupBox29.Controls.Add(Me.chkQTYcdrSVTE)
        Me.GroupBox29.Controls.Add(Me.chkQTYcdrBS)
        Me.GroupBox29.Controls.Add(Me.chkQTYcdrESL)
        Me.GroupBox29.Controls.Add(Me.chkqtycdrESdateL)
        Me.GroupBox29.Controls.Add(Me.chkQTYcdrEDL)
        Me.GroupBox29.Controls.Add(Me.chkQTYcdrESE)
        Me.GroupBox29.Controls.Add(Me.chkqtycdrESdateE)
        Me.GroupBox29.Controls.Add(Me.chkQTYcdrAT)
        Me.GroupBox29.Controls.Add(Me.chkQTYcdrSFL)
        Me.GroupBox29.Controls.Add(Me.chkQTYcdrEDE)
        Me.GroupBox29.Controls.Add(Me.chkQTYcdrPD)
        Me.GroupBox29.Controls.Add(Me.chkQTYcdrSFE)
        Me.GroupBox29.Controls.Add(Me.chkQTYcdrBF)
        Me.GroupBox29.Controls.Add(Me.chkQTYcdrSSL)
        Me.GroupBox29.Controls.Add(Me.chkQTYcdrSVTpctE)
        Me.GroupBox29.Controls.Add(Me.chkQTYcdrSVTpctL)
        Me.GroupBox29.Location = New System.Drawing.Point(251, 19)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(78, 264)
        Me.GroupBox29.TabIndex = 0
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "Quantity"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label84.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label84.Location = New System.Drawing.Point(6, 16)
        Me.Label84.Name = "Label84"
        Me.Label84.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label84.Size = New System.Drawing.Size(30, 17)
        Me.Label84.TabIndex = 2
        Me.Label84.Text = "Early"
        Me.Label84.UseCompatibleTextRendering = True
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label85.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label85.Location = New System.Drawing.Point(42, 16)
        Me.Label85.Name = "Label85"
        Me.Label85.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label85.Size = New System.Drawing.Size(26, 17)
        Me.Label85.TabIndex = 3
        Me.Label85.Text = "Late"
        Me.Label85.UseCompatibleTextRendering = True
        '
        'chkQTYcdrSSE
        '
        Me.chkQTYcdrSSE.AutoSize = True
        Me.chkQTYcdrSSE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSSE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSSE.Location = New System.Drawing.Point(14, 36)
        Me.chkQTYcdrSSE.Name = "chkQTYcdrSSE"
        Me.chkQTYcdrSSE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSSE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSSE.TabIndex = 35
        Me.chkQTYcdrSSE.UseCompatibleTextRendering = True
        Me.chkQTYcdrSSE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrSVTL
        '
        Me.chkQTYcdrSVTL.AutoSize = True
        Me.chkQTYcdrSVTL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSVTL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSVTL.Location = New System.Drawing.Point(48, 216)
        Me.chkQTYcdrSVTL.Name = "chkQTYcdrSVTL"
        Me.chkQTYcdrSVTL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSVTL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSVTL.TabIndex = 35
        Me.chkQTYcdrSVTL.UseCompatibleTextRendering = True
        Me.chkQTYcdrSVTL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrSVTE
        '
        Me.chkQTYcdrSVTE.AutoSize = True
        Me.chkQTYcdrSVTE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSVTE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSVTE.Location = New System.Drawing.Point(14, 216)
        Me.chkQTYcdrSVTE.Name = "chkQTYcdrSVTE"
        Me.chkQTYcdrSVTE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSVTE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSVTE.TabIndex = 35
        Me.chkQTYcdrSVTE.UseCompatibleTextRendering = True
        Me.chkQTYcdrSVTE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrBS
        '
        Me.chkQTYcdrBS.AutoSize = True
        Me.chkQTYcdrBS.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrBS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrBS.Location = New System.Drawing.Point(30, 96)
        Me.chkQTYcdrBS.Name = "chkQTYcdrBS"
        Me.chkQTYcdrBS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrBS.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrBS.TabIndex = 35
        Me.chkQTYcdrBS.UseCompatibleTextRendering = True
        Me.chkQTYcdrBS.UseVisualStyleBackColor = True
        '
        'chkQTYcdrESL
        '
        Me.chkQTYcdrESL.AutoSize = True
        Me.chkQTYcdrESL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrESL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrESL.Location = New System.Drawing.Point(48, 156)
        Me.chkQTYcdrESL.Name = "chkQTYcdrESL"
        Me.chkQTYcdrESL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrESL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrESL.TabIndex = 35
        Me.chkQTYcdrESL.UseCompatibleTextRendering = True
        Me.chkQTYcdrESL.UseVisualStyleBackColor = True
        '
        'chkqtycdrESdateL
        '
        Me.chkqtycdrESdateL.AutoSize = True
        Me.chkqtycdrESdateL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkqtycdrESdateL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkqtycdrESdateL.Location = New System.Drawing.Point(48, 176)
        Me.chkqtycdrESdateL.Name = "chkqtycdrESdateL"
        Me.chkqtycdrESdateL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkqtycdrESdateL.Size = New System.Drawing.Size(15, 14)
        Me.chkqtycdrESdateL.TabIndex = 35
        Me.chkqtycdrESdateL.UseCompatibleTextRendering = True
        Me.chkqtycdrESdateL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrEDL
        '
        Me.chkQTYcdrEDL.AutoSize = True
        Me.chkQTYcdrEDL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrEDL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrEDL.Location = New System.Drawing.Point(48, 76)
        Me.chkQTYcdrEDL.Name = "chkQTYcdrEDL"
        Me.chkQTYcdrEDL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrEDL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrEDL.TabIndex = 35
        Me.chkQTYcdrEDL.UseCompatibleTextRendering = True
        Me.chkQTYcdrEDL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrESE
        '
        Me.chkQTYcdrESE.AutoSize = True
        Me.chkQTYcdrESE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrESE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrESE.Location = New System.Drawing.Point(14, 156)
        Me.chkQTYcdrESE.Name = "chkQTYcdrESE"
        Me.chkQTYcdrESE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrESE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrESE.TabIndex = 35
        Me.chkQTYcdrESE.UseCompatibleTextRendering = True
        Me.chkQTYcdrESE.UseVisualStyleBackColor = True
        '
        'chkqtycdrESdateE
        '
        Me.chkqtycdrESdateE.AutoSize = True
        Me.chkqtycdrESdateE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkqtycdrESdateE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkqtycdrESdateE.Location = New System.Drawing.Point(14, 176)
        Me.chkqtycdrESdateE.Name = "chkqtycdrESdateE"
        Me.chkqtycdrESdateE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkqtycdrESdateE.Size = New System.Drawing.Size(15, 14)
        Me.chkqtycdrESdateE.TabIndex = 35
        Me.chkqtycdrESdateE.UseCompatibleTextRendering = True
        Me.chkqtycdrESdateE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrAT
        '
        Me.chkQTYcdrAT.AutoSize = True
        Me.chkQTYcdrAT.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrAT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrAT.Location = New System.Drawing.Point(30, 196)
        Me.chkQTYcdrAT.Name = "chkQTYcdrAT"
        Me.chkQTYcdrAT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrAT.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrAT.TabIndex = 35
        Me.chkQTYcdrAT.UseCompatibleTextRendering = True
        Me.chkQTYcdrAT.UseVisualStyleBackColor = True
        '
        'chkQTYcdrSFL
        '
        Me.chkQTYcdrSFL.AutoSize = True
        Me.chkQTYcdrSFL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSFL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSFL.Location = New System.Drawing.Point(48, 56)
        Me.chkQTYcdrSFL.Name = "chkQTYcdrSFL"
        Me.chkQTYcdrSFL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSFL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSFL.TabIndex = 35
        Me.chkQTYcdrSFL.UseCompatibleTextRendering = True
        Me.chkQTYcdrSFL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrEDE
        '
        Me.chkQTYcdrEDE.AutoSize = True
        Me.chkQTYcdrEDE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrEDE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrEDE.Location = New System.Drawing.Point(14, 76)
        Me.chkQTYcdrEDE.Name = "chkQTYcdrEDE"
        Me.chkQTYcdrEDE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrEDE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrEDE.TabIndex = 35
        Me.chkQTYcdrEDE.UseCompatibleTextRendering = True
        Me.chkQTYcdrEDE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrPD
        '
        Me.chkQTYcdrPD.AutoSize = True
        Me.chkQTYcdrPD.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrPD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrPD.Location = New System.Drawing.Point(30, 136)
        Me.chkQTYcdrPD.Name = "chkQTYcdrPD"
        Me.chkQTYcdrPD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrPD.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrPD.TabIndex = 35
        Me.chkQTYcdrPD.UseCompatibleTextRendering = True
        Me.chkQTYcdrPD.UseVisualStyleBackColor = True
        '
        'chkQTYcdrSFE
        '
        Me.chkQTYcdrSFE.AutoSize = True
        Me.chkQTYcdrSFE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSFE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSFE.Location = New System.Drawing.Point(14, 56)
        Me.chkQTYcdrSFE.Name = "chkQTYcdrSFE"
        Me.chkQTYcdrSFE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSFE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSFE.TabIndex = 35
        Me.chkQTYcdrSFE.UseCompatibleTextRendering = True
        Me.chkQTYcdrSFE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrBF
        '
        Me.chkQTYcdrBF.AutoSize = True
        Me.chkQTYcdrBF.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrBF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrBF.Location = New System.Drawing.Point(30, 116)
        Me.chkQTYcdrBF.Name = "chkQTYcdrBF"
        Me.chkQTYcdrBF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrBF.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrBF.TabIndex = 35
        Me.chkQTYcdrBF.UseCompatibleTextRendering = True
        Me.chkQTYcdrBF.UseVisualStyleBackColor = True
        '
        'chkQTYcdrSSL
        '
        Me.chkQTYcdrSSL.AutoSize = True
        Me.chkQTYcdrSSL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSSL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSSL.Location = New System.Drawing.Point(48, 36)
        Me.chkQTYcdrSSL.Name = "chkQTYcdrSSL"
        Me.chkQTYcdrSSL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSSL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSSL.TabIndex = 35
        Me.chkQTYcdrSSL.UseCompatibleTextRendering = True
        Me.chkQTYcdrSSL.UseVisualStyleBackColor = True
        '
        'chkQTYcdrSVTpctE
        '
        Me.chkQTYcdrSVTpctE.AutoSize = True
        Me.chkQTYcdrSVTpctE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSVTpctE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSVTpctE.Location = New System.Drawing.Point(14, 236)
        Me.chkQTYcdrSVTpctE.Name = "chkQTYcdrSVTpctE"
        Me.chkQTYcdrSVTpctE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSVTpctE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSVTpctE.TabIndex = 35
        Me.chkQTYcdrSVTpctE.UseCompatibleTextRendering = True
        Me.chkQTYcdrSVTpctE.UseVisualStyleBackColor = True
        '
        'chkQTYcdrSVTpctL
        '
        Me.chkQTYcdrSVTpctL.AutoSize = True
        Me.chkQTYcdrSVTpctL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYcdrSVTpctL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYcdrSVTpctL.Location = New System.Drawing.Point(48, 236)
        Me.chkQTYcdrSVTpctL.Name = "chkQTYcdrSVTpctL"
        Me.chkQTYcdrSVTpctL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYcdrSVTpctL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYcdrSVTpctL.TabIndex = 35
        Me.chkQTYcdrSVTpctL.UseCompatibleTextRendering = True
        Me.chkQTYcdrSVTpctL.UseVisualStyleBackColor = True
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.Label82)
        Me.GroupBox28.Controls.Add(Me.Label83)
        Me.GroupBox28.Controls.Add(Me.chkWRKcdrSSE)
        Me.GroupBox28.Controls.Add(Me.chkWRKcdrSVTpctE)
        Me.GroupBox28.Controls.Add(Me.chkWRKcdrBF)
        Me.GroupBox28.Controls.Add(Me.chkWRKcdrPD)
        Me.GroupBox28.Controls.Add(Me.chkWRKcdrSFL)
        Me.GroupBox28.Controls.Add(Me.chkWRKcdrAT)
        Me.GroupBox28.Controls.Add(Me.chkWRKcdrEDL)
        Me.GroupBox28.Controls.Add(Me.chkWRKcdrESL)
        Me.GroupBox28.Controls.Add(Me.chkWRKcdrESdateL)
        Me.GroupBox28.Controls.Add(Me.chkWRKcdrBS)
        Me.GroupBox28.Controls.Add(Me.chkWRKcdrSVTL)
        Me.GroupBox28.Controls.Add(Me.chkWRKcdrSVTE)
        Me.GroupBox28.Controls.Add(Me.chkWRKcdrESE)
        Me.GroupBox28.Controls.Add(Me.chkWRKcdrESdateE)
        Me.GroupBox28.Controls.Add(Me.chkWRKcdrEDE)
        Me.GroupBox28.Controls.Add(Me.chkWRKcdrSFE)
        Me.GroupBox28.Controls.Add(Me.chkWRKcdrSSL)
        Me.GroupBox28.Controls.Add(Me.chkWRKcdrSVTpctL)
        Me.GroupBox28.Location = New System.Drawing.Point(172, 19)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(73, 264)
        Me.GroupBox28.TabIndex = 0
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "Work"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label82.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label82.Location = New System.Drawing.Point(6, 16)
        Me.Label82.Name = "Label82"
        Me.Label82.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label82.Size = New System.Drawing.Size(30, 17)
        Me.Label82.TabIndex = 2
        Me.Label82.Text = "Early"
        Me.Label82.UseCompatibleTextRendering = True
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label83.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label83.Location = New System.Drawing.Point(42, 16)
        Me.Label83.Name = "Label83"
        Me.Label83.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label83.Size = New System.Drawing.Size(26, 17)
        Me.Label83.TabIndex = 3
        Me.Label83.Text = "Late"
        Me.Label83.UseCompatibleTextRendering = True
        '
        'chkWRKcdrSSE
        '
        Me.chkWRKcdrSSE.AutoSize = True
        Me.chkWRKcdrSSE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSSE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSSE.Location = New System.Drawing.Point(14, 36)
        Me.chkWRKcdrSSE.Name = "chkWRKcdrSSE"
        Me.chkWRKcdrSSE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSSE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSSE.TabIndex = 35
        Me.chkWRKcdrSSE.UseCompatibleTextRendering = True
        Me.chkWRKcdrSSE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSVTpctE
        '
        Me.chkWRKcdrSVTpctE.AutoSize = True
        Me.chkWRKcdrSVTpctE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSVTpctE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSVTpctE.Location = New System.Drawing.Point(14, 236)
        Me.chkWRKcdrSVTpctE.Name = "chkWRKcdrSVTpctE"
        Me.chkWRKcdrSVTpctE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSVTpctE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSVTpctE.TabIndex = 35
        Me.chkWRKcdrSVTpctE.UseCompatibleTextRendering = True
        Me.chkWRKcdrSVTpctE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrBF
        '
        Me.chkWRKcdrBF.AutoSize = True
        Me.chkWRKcdrBF.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrBF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrBF.Location = New System.Drawing.Point(30, 116)
        Me.chkWRKcdrBF.Name = "chkWRKcdrBF"
        Me.chkWRKcdrBF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrBF.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrBF.TabIndex = 35
        Me.chkWRKcdrBF.UseCompatibleTextRendering = True
        Me.chkWRKcdrBF.UseVisualStyleBackColor = True
        '
        'chkWRKcdrPD
        '
        Me.chkWRKcdrPD.AutoSize = True
        Me.chkWRKcdrPD.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrPD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrPD.Location = New System.Drawing.Point(30, 136)
        Me.chkWRKcdrPD.Name = "chkWRKcdrPD"
        Me.chkWRKcdrPD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrPD.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrPD.TabIndex = 35
        Me.chkWRKcdrPD.UseCompatibleTextRendering = True
        Me.chkWRKcdrPD.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSFL
        '
        Me.chkWRKcdrSFL.AutoSize = True
        Me.chkWRKcdrSFL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSFL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSFL.Location = New System.Drawing.Point(48, 56)
        Me.chkWRKcdrSFL.Name = "chkWRKcdrSFL"
        Me.chkWRKcdrSFL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSFL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSFL.TabIndex = 35
        Me.chkWRKcdrSFL.UseCompatibleTextRendering = True
        Me.chkWRKcdrSFL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrAT
        '
        Me.chkWRKcdrAT.AutoSize = True
        Me.chkWRKcdrAT.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrAT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrAT.Location = New System.Drawing.Point(30, 196)
        Me.chkWRKcdrAT.Name = "chkWRKcdrAT"
        Me.chkWRKcdrAT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrAT.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrAT.TabIndex = 35
        Me.chkWRKcdrAT.UseCompatibleTextRendering = True
        Me.chkWRKcdrAT.UseVisualStyleBackColor = True
        '
        'chkWRKcdrEDL
        '
        Me.chkWRKcdrEDL.AutoSize = True
        Me.chkWRKcdrEDL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrEDL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrEDL.Location = New System.Drawing.Point(48, 76)
        Me.chkWRKcdrEDL.Name = "chkWRKcdrEDL"
        Me.chkWRKcdrEDL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrEDL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrEDL.TabIndex = 35
        Me.chkWRKcdrEDL.UseCompatibleTextRendering = True
        Me.chkWRKcdrEDL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrESL
        '
        Me.chkWRKcdrESL.AutoSize = True
        Me.chkWRKcdrESL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrESL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrESL.Location = New System.Drawing.Point(48, 156)
        Me.chkWRKcdrESL.Name = "chkWRKcdrESL"
        Me.chkWRKcdrESL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrESL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrESL.TabIndex = 35
        Me.chkWRKcdrESL.UseCompatibleTextRendering = True
        Me.chkWRKcdrESL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrESdateL
        '
        Me.chkWRKcdrESdateL.AutoSize = True
        Me.chkWRKcdrESdateL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrESdateL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrESdateL.Location = New System.Drawing.Point(48, 176)
        Me.chkWRKcdrESdateL.Name = "chkWRKcdrESdateL"
        Me.chkWRKcdrESdateL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrESdateL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrESdateL.TabIndex = 35
        Me.chkWRKcdrESdateL.UseCompatibleTextRendering = True
        Me.chkWRKcdrESdateL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrBS
        '
        Me.chkWRKcdrBS.AutoSize = True
        Me.chkWRKcdrBS.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrBS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrBS.Location = New System.Drawing.Point(30, 96)
        Me.chkWRKcdrBS.Name = "chkWRKcdrBS"
        Me.chkWRKcdrBS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrBS.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrBS.TabIndex = 35
        Me.chkWRKcdrBS.UseCompatibleTextRendering = True
        Me.chkWRKcdrBS.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSVTL
        '
        Me.chkWRKcdrSVTL.AutoSize = True
        Me.chkWRKcdrSVTL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSVTL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSVTL.Location = New System.Drawing.Point(48, 216)
        Me.chkWRKcdrSVTL.Name = "chkWRKcdrSVTL"
        Me.chkWRKcdrSVTL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSVTL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSVTL.TabIndex = 35
        Me.chkWRKcdrSVTL.UseCompatibleTextRendering = True
        Me.chkWRKcdrSVTL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSVTE
        '
        Me.chkWRKcdrSVTE.AutoSize = True
        Me.chkWRKcdrSVTE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSVTE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSVTE.Location = New System.Drawing.Point(14, 216)
        Me.chkWRKcdrSVTE.Name = "chkWRKcdrSVTE"
        Me.chkWRKcdrSVTE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSVTE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSVTE.TabIndex = 35
        Me.chkWRKcdrSVTE.UseCompatibleTextRendering = True
        Me.chkWRKcdrSVTE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrESE
        '
        Me.chkWRKcdrESE.AutoSize = True
        Me.chkWRKcdrESE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrESE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrESE.Location = New System.Drawing.Point(14, 156)
        Me.chkWRKcdrESE.Name = "chkWRKcdrESE"
        Me.chkWRKcdrESE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrESE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrESE.TabIndex = 35
        Me.chkWRKcdrESE.UseCompatibleTextRendering = True
        Me.chkWRKcdrESE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrESdateE
        '
        Me.chkWRKcdrESdateE.AutoSize = True
        Me.chkWRKcdrESdateE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrESdateE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrESdateE.Location = New System.Drawing.Point(14, 176)
        Me.chkWRKcdrESdateE.Name = "chkWRKcdrESdateE"
        Me.chkWRKcdrESdateE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrESdateE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrESdateE.TabIndex = 35
        Me.chkWRKcdrESdateE.UseCompatibleTextRendering = True
        Me.chkWRKcdrESdateE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrEDE
        '
        Me.chkWRKcdrEDE.AutoSize = True
        Me.chkWRKcdrEDE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrEDE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrEDE.Location = New System.Drawing.Point(14, 76)
        Me.chkWRKcdrEDE.Name = "chkWRKcdrEDE"
        Me.chkWRKcdrEDE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrEDE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrEDE.TabIndex = 35
        Me.chkWRKcdrEDE.UseCompatibleTextRendering = True
        Me.chkWRKcdrEDE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSFE
        '
        Me.chkWRKcdrSFE.AutoSize = True
        Me.chkWRKcdrSFE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSFE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSFE.Location = New System.Drawing.Point(14, 56)
        Me.chkWRKcdrSFE.Name = "chkWRKcdrSFE"
        Me.chkWRKcdrSFE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSFE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSFE.TabIndex = 35
        Me.chkWRKcdrSFE.UseCompatibleTextRendering = True
        Me.chkWRKcdrSFE.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSSL
        '
        Me.chkWRKcdrSSL.AutoSize = True
        Me.chkWRKcdrSSL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSSL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSSL.Location = New System.Drawing.Point(48, 36)
        Me.chkWRKcdrSSL.Name = "chkWRKcdrSSL"
        Me.chkWRKcdrSSL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSSL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSSL.TabIndex = 35
        Me.chkWRKcdrSSL.UseCompatibleTextRendering = True
        Me.chkWRKcdrSSL.UseVisualStyleBackColor = True
        '
        'chkWRKcdrSVTpctL
        '
        Me.chkWRKcdrSVTpctL.AutoSize = True
        Me.chkWRKcdrSVTpctL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKcdrSVTpctL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKcdrSVTpctL.Location = New System.Drawing.Point(48, 236)
        Me.chkWRKcdrSVTpctL.Name = "chkWRKcdrSVTpctL"
        Me.chkWRKcdrSVTpctL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKcdrSVTpctL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKcdrSVTpctL.TabIndex = 35
        Me.chkWRKcdrSVTpctL.UseCompatibleTextRendering = True
        Me.chkWRKcdrSVTpctL.UseVisualStyleBackColor = True
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.chkCSTcdrEDL)
        Me.GroupBox27.Controls.Add(Me.chkCSTcdrSFL)
        Me.GroupBox27.Controls.Add(Me.chkCSTcdrEDE)
        Me.GroupBox27.Controls.Add(Me.chkCSTcdrSFE)
        Me.GroupBox27.Controls.Add(Me.chkCSTcdrSSL)
        Me.GroupBox27.Controls.Add(Me.chkCSTcdrSSE)
        Me.GroupBox27.Controls.Add(Me.Label80)
        Me.GroupBox27.Controls.Add(Me.Label81)
        Me.GroupBox27.Controls.Add(Me.chkCSTcdrBS)
        Me.GroupBox27.Controls.Add(Me.chkCSTcdrESE)
        Me.GroupBox27.Controls.Add(Me.chkCSTcdrESdateE)
        Me.GroupBox27.Controls.Add(Me.chkCSTcdrSVTE)
        Me.GroupBox27.Controls.Add(Me.chkCSTcdrAT)
        Me.GroupBox27.Controls.Add(Me.chkCSTcdrSVTpctE)
        Me.GroupBox27.Controls.Add(Me.chkCSTcdrBF)
        Me.GroupBox27.Controls.Add(Me.chkCSTcdrPD)
        Me.GroupBox27.Controls.Add(Me.chkCSTcdrESL)
        Me.GroupBox27.Controls.Add(Me.chkCSTcdrESdateL)
        Me.GroupBox27.Controls.Add(Me.chkCSTcdrSVTL)
        Me.GroupBox27.Controls.Add(Me.chkCSTcdrSVTpctL)
        Me.GroupBox27.Location = New System.Drawing.Point(86, 19)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(80, 264)
        Me.GroupBox27.TabIndex = 0
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Cost"
        '
        'chkCSTcdrEDL
        '
        Me.chkCSTcdrEDL.AutoSize = True
        Me.chkCSTcdrEDL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrEDL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrEDL.Location = New System.Drawing.Point(48, 76)
        Me.chkCSTcdrEDL.Name = "chkCSTcdrEDL"
        Me.chkCSTcdrEDL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrEDL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrEDL.TabIndex = 36
        Me.chkCSTcdrEDL.UseCompatibleTextRendering = True
        Me.chkCSTcdrEDL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSFL
        '
        Me.chkCSTcdrSFL.AutoSize = True
        Me.chkCSTcdrSFL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSFL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSFL.Location = New System.Drawing.Point(48, 56)
        Me.chkCSTcdrSFL.Name = "chkCSTcdrSFL"
        Me.chkCSTcdrSFL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSFL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSFL.TabIndex = 37
        Me.chkCSTcdrSFL.UseCompatibleTextRendering = True
        Me.chkCSTcdrSFL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrEDE
        '
        Me.chkCSTcdrEDE.AutoSize = True
        Me.chkCSTcdrEDE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrEDE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrEDE.Location = New System.Drawing.Point(14, 76)
        Me.chkCSTcdrEDE.Name = "chkCSTcdrEDE"
        Me.chkCSTcdrEDE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrEDE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrEDE.TabIndex = 38
        Me.chkCSTcdrEDE.UseCompatibleTextRendering = True
        Me.chkCSTcdrEDE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSFE
        '
        Me.chkCSTcdrSFE.AutoSize = True
        Me.chkCSTcdrSFE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSFE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSFE.Location = New System.Drawing.Point(14, 56)
        Me.chkCSTcdrSFE.Name = "chkCSTcdrSFE"
        Me.chkCSTcdrSFE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSFE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSFE.TabIndex = 39
        Me.chkCSTcdrSFE.UseCompatibleTextRendering = True
        Me.chkCSTcdrSFE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSSL
        '
        Me.chkCSTcdrSSL.AutoSize = True
        Me.chkCSTcdrSSL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSSL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSSL.Location = New System.Drawing.Point(48, 36)
        Me.chkCSTcdrSSL.Name = "chkCSTcdrSSL"
        Me.chkCSTcdrSSL.RightToLeft = System.Windows.Forms.RightToLeft.No
    End Sub

End Class
