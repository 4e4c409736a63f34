Partial Class frmCrossTab
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart12()
        '
        'chkCSTcdrSSL
        '
        Me.chkCSTcdrSSL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSSL.TabIndex = 40
        Me.chkCSTcdrSSL.UseCompatibleTextRendering = True
        Me.chkCSTcdrSSL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSSE
        '
        Me.chkCSTcdrSSE.AutoSize = True
        Me.chkCSTcdrSSE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSSE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSSE.Location = New System.Drawing.Point(14, 36)
        Me.chkCSTcdrSSE.Name = "chkCSTcdrSSE"
        Me.chkCSTcdrSSE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSSE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSSE.TabIndex = 41
        Me.chkCSTcdrSSE.UseCompatibleTextRendering = True
        Me.chkCSTcdrSSE.UseVisualStyleBackColor = True
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label80.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label80.Location = New System.Drawing.Point(6, 16)
        Me.Label80.Name = "Label80"
        Me.Label80.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label80.Size = New System.Drawing.Size(30, 17)
        Me.Label80.TabIndex = 2
        Me.Label80.Text = "Early"
        Me.Label80.UseCompatibleTextRendering = True
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label81.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label81.Location = New System.Drawing.Point(42, 16)
        Me.Label81.Name = "Label81"
        Me.Label81.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label81.Size = New System.Drawing.Size(26, 17)
        Me.Label81.TabIndex = 3
        Me.Label81.Text = "Late"
        Me.Label81.UseCompatibleTextRendering = True
        '
        'chkCSTcdrBS
        '
        Me.chkCSTcdrBS.AutoSize = True
        Me.chkCSTcdrBS.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrBS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrBS.Location = New System.Drawing.Point(30, 96)
        Me.chkCSTcdrBS.Name = "chkCSTcdrBS"
        Me.chkCSTcdrBS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrBS.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrBS.TabIndex = 35
        Me.chkCSTcdrBS.UseCompatibleTextRendering = True
        Me.chkCSTcdrBS.UseVisualStyleBackColor = True
        '
        'chkCSTcdrESE
        '
        Me.chkCSTcdrESE.AutoSize = True
        Me.chkCSTcdrESE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrESE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrESE.Location = New System.Drawing.Point(14, 156)
        Me.chkCSTcdrESE.Name = "chkCSTcdrESE"
        Me.chkCSTcdrESE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrESE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrESE.TabIndex = 35
        Me.chkCSTcdrESE.UseCompatibleTextRendering = True
        Me.chkCSTcdrESE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrESdateE
        '
        Me.chkCSTcdrESdateE.AutoSize = True
        Me.chkCSTcdrESdateE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrESdateE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrESdateE.Location = New System.Drawing.Point(14, 176)
        Me.chkCSTcdrESdateE.Name = "chkCSTcdrESdateE"
        Me.chkCSTcdrESdateE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrESdateE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrESdateE.TabIndex = 35
        Me.chkCSTcdrESdateE.UseCompatibleTextRendering = True
        Me.chkCSTcdrESdateE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSVTE
        '
        Me.chkCSTcdrSVTE.AutoSize = True
        Me.chkCSTcdrSVTE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSVTE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSVTE.Location = New System.Drawing.Point(14, 216)
        Me.chkCSTcdrSVTE.Name = "chkCSTcdrSVTE"
        Me.chkCSTcdrSVTE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSVTE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSVTE.TabIndex = 35
        Me.chkCSTcdrSVTE.UseCompatibleTextRendering = True
        Me.chkCSTcdrSVTE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrAT
        '
        Me.chkCSTcdrAT.AutoSize = True
        Me.chkCSTcdrAT.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrAT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrAT.Location = New System.Drawing.Point(30, 196)
        Me.chkCSTcdrAT.Name = "chkCSTcdrAT"
        Me.chkCSTcdrAT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrAT.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrAT.TabIndex = 35
        Me.chkCSTcdrAT.UseCompatibleTextRendering = True
        Me.chkCSTcdrAT.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSVTpctE
        '
        Me.chkCSTcdrSVTpctE.AutoSize = True
        Me.chkCSTcdrSVTpctE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSVTpctE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSVTpctE.Location = New System.Drawing.Point(14, 236)
        Me.chkCSTcdrSVTpctE.Name = "chkCSTcdrSVTpctE"
        Me.chkCSTcdrSVTpctE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSVTpctE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSVTpctE.TabIndex = 35
        Me.chkCSTcdrSVTpctE.UseCompatibleTextRendering = True
        Me.chkCSTcdrSVTpctE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrBF
        '
        Me.chkCSTcdrBF.AutoSize = True
        Me.chkCSTcdrBF.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrBF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrBF.Location = New System.Drawing.Point(30, 116)
        Me.chkCSTcdrBF.Name = "chkCSTcdrBF"
        Me.chkCSTcdrBF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrBF.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrBF.TabIndex = 35
        Me.chkCSTcdrBF.UseCompatibleTextRendering = True
        Me.chkCSTcdrBF.UseVisualStyleBackColor = True
        '
        'chkCSTcdrPD
        '
        Me.chkCSTcdrPD.AutoSize = True
        Me.chkCSTcdrPD.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrPD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrPD.Location = New System.Drawing.Point(30, 136)
        Me.chkCSTcdrPD.Name = "chkCSTcdrPD"
        Me.chkCSTcdrPD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrPD.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrPD.TabIndex = 35
        Me.chkCSTcdrPD.UseCompatibleTextRendering = True
        Me.chkCSTcdrPD.UseVisualStyleBackColor = True
        '
        'chkCSTcdrESL
        '
        Me.chkCSTcdrESL.AutoSize = True
        Me.chkCSTcdrESL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrESL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrESL.Location = New System.Drawing.Point(48, 156)
        Me.chkCSTcdrESL.Name = "chkCSTcdrESL"
        Me.chkCSTcdrESL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrESL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrESL.TabIndex = 35
        Me.chkCSTcdrESL.UseCompatibleTextRendering = True
        Me.chkCSTcdrESL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrESdateL
        '
        Me.chkCSTcdrESdateL.AutoSize = True
        Me.chkCSTcdrESdateL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrESdateL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrESdateL.Location = New System.Drawing.Point(48, 176)
        Me.chkCSTcdrESdateL.Name = "chkCSTcdrESdateL"
        Me.chkCSTcdrESdateL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrESdateL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrESdateL.TabIndex = 35
        Me.chkCSTcdrESdateL.UseCompatibleTextRendering = True
        Me.chkCSTcdrESdateL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSVTL
        '
        Me.chkCSTcdrSVTL.AutoSize = True
        Me.chkCSTcdrSVTL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSVTL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSVTL.Location = New System.Drawing.Point(48, 216)
        Me.chkCSTcdrSVTL.Name = "chkCSTcdrSVTL"
        Me.chkCSTcdrSVTL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSVTL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSVTL.TabIndex = 35
        Me.chkCSTcdrSVTL.UseCompatibleTextRendering = True
        Me.chkCSTcdrSVTL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSVTpctL
        '
        Me.chkCSTcdrSVTpctL.AutoSize = True
        Me.chkCSTcdrSVTpctL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSVTpctL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSVTpctL.Location = New System.Drawing.Point(48, 236)
        Me.chkCSTcdrSVTpctL.Name = "chkCSTcdrSVTpctL"
        Me.chkCSTcdrSVTpctL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSVTpctL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSVTpctL.TabIndex = 35
        Me.chkCSTcdrSVTpctL.UseCompatibleTextRendering = True
        Me.chkCSTcdrSVTpctL.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(6, 55)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label57.Size = New System.Drawing.Size(19, 17)
        Me.Label57.TabIndex = 16
        Me.Label57.Text = "SS"
        Me.Label57.UseCompatibleTextRendering = True
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(6, 75)
        Me.Label58.Name = "Label58"
        Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label58.Size = New System.Drawing.Size(19, 17)
        Me.Label58.TabIndex = 16
        Me.Label58.Text = "SF"
        Me.Label58.UseCompatibleTextRendering = True
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label59.Location = New System.Drawing.Point(6, 95)
        Me.Label59.Name = "Label59"
        Me.Label59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label59.Size = New System.Drawing.Size(20, 17)
        Me.Label59.TabIndex = 16
        Me.Label59.Text = "ED"
        Me.Label59.UseCompatibleTextRendering = True
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(6, 115)
        Me.Label60.Name = "Label60"
        Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label60.Size = New System.Drawing.Size(19, 17)
        Me.Label60.TabIndex = 16
        Me.Label60.Text = "BS"
        Me.Label60.UseCompatibleTextRendering = True
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label61.Location = New System.Drawing.Point(6, 135)
        Me.Label61.Name = "Label61"
        Me.Label61.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label61.Size = New System.Drawing.Size(19, 17)
        Me.Label61.TabIndex = 16
        Me.Label61.Text = "BF"
        Me.Label61.UseCompatibleTextRendering = True
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label62.Location = New System.Drawing.Point(6, 155)
        Me.Label62.Name = "Label62"
        Me.Label62.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label62.Size = New System.Drawing.Size(20, 17)
        Me.Label62.TabIndex = 16
        Me.Label62.Text = "PD"
        Me.Label62.UseCompatibleTextRendering = True
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label63.Location = New System.Drawing.Point(6, 175)
        Me.Label63.Name = "Label63"
        Me.Label63.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label63.Size = New System.Drawing.Size(19, 17)
        Me.Label63.TabIndex = 16
        Me.Label63.Text = "ES"
        Me.Label63.UseCompatibleTextRendering = True
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label79.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label79.Location = New System.Drawing.Point(6, 195)
        Me.Label79.Name = "Label79"
        Me.Label79.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label79.Size = New System.Drawing.Size(54, 17)
        Me.Label79.TabIndex = 16
        Me.Label79.Text = "ES (Date)"
        Me.Label79.UseCompatibleTextRendering = True
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label64.Location = New System.Drawing.Point(6, 215)
        Me.Label64.Name = "Label64"
        Me.Label64.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label64.Size = New System.Drawing.Size(19, 17)
        Me.Label64.TabIndex = 16
        Me.Label64.Text = "AT"
        Me.Label64.UseCompatibleTextRendering = True
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label65.Location = New System.Drawing.Point(6, 235)
        Me.Label65.Name = "Label65"
        Me.Label65.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label65.Size = New System.Drawing.Size(30, 17)
        Me.Label65.TabIndex = 16
        Me.Label65.Text = "SV(t)"
        Me.Label65.UseCompatibleTextRendering = True
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label66.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label66.Location = New System.Drawing.Point(6, 255)
        Me.Label66.Name = "Label66"
        Me.Label66.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label66.Size = New System.Drawing.Size(40, 17)
        Me.Label66.TabIndex = 16
        Me.Label66.Text = "SV(t)%"
        Me.Label66.UseCompatibleTextRendering = True
        '
        'chkCDRStatusPeriod
        '
        Me.chkCDRStatusPeriod.AutoSize = True
        Me.chkCDRStatusPeriod.Location = New System.Drawing.Point(227, 26)
        Me.chkCDRStatusPeriod.Name = "chkCDRStatusPeriod"
        Me.chkCDRStatusPeriod.Size = New System.Drawing.Size(117, 18)
        Me.chkCDRStatusPeriod.TabIndex = 2
        Me.chkCDRStatusPeriod.Text = "Status Period Only"
        Me.chkCDRStatusPeriod.UseCompatibleTextRendering = True
        Me.chkCDRStatusPeriod.UseVisualStyleBackColor = True
        '
        'chkCDRCumulative
        '
        Me.chkCDRCumulative.AutoSize = True
        Me.chkCDRCumulative.Checked = True
        Me.chkCDRCumulative.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCDRCumulative.Location = New System.Drawing.Point(103, 26)
        Me.chkCDRCumulative.Name = "chkCDRCumulative"
        Me.chkCDRCumulative.Size = New System.Drawing.Size(118, 18)
        Me.chkCDRCumulative.TabIndex = 2
        Me.chkCDRCumulative.Text = "Cumulative Values"
        Me.chkCDRCumulative.UseCompatibleTextRendering = True
        Me.chkCDRCumulative.UseVisualStyleBackColor = True
        '
        'chkCDRPeriod
        '
        Me.chkCDRPeriod.AutoSize = True
        Me.chkCDRPeriod.Checked = True
        Me.chkCDRPeriod.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCDRPeriod.Location = New System.Drawing.Point(3, 26)
        Me.chkCDRPeriod.Name = "chkCDRPeriod"
        Me.chkCDRPeriod.Size = New System.Drawing.Size(94, 18)
        Me.chkCDRPeriod.TabIndex = 1
        Me.chkCDRPeriod.Text = "Period Values"
        Me.chkCDRPeriod.UseCompatibleTextRendering = True
        Me.chkCDRPeriod.UseVisualStyleBackColor = True
        '
        'Frame44
        '
        Me.Frame44.Controls.Add(Me.Label51)
        Me.Frame44.Controls.Add(Me.Label329)
        Me.Frame44.Controls.Add(Me.Label52)
        Me.Frame44.Controls.Add(Me.Label330)
        Me.Frame44.Controls.Add(Me.Label54)
        Me.Frame44.Controls.Add(Me.Label331)
        Me.Frame44.Controls.Add(Me.Label332)
        Me.Frame44.Controls.Add(Me.Label40)
        Me.Frame44.Controls.Add(Me.Label333)
        Me.Frame44.Controls.Add(Me.Frame45)
        Me.Frame44.Controls.Add(Me.Label340)
        Me.Frame44.Controls.Add(Me.Label345)
        Me.Frame44.Controls.Add(Me.Label346)
        Me.Frame44.Controls.Add(Me.Label347)
        Me.Frame44.Controls.Add(Me.Label53)
        Me.Frame44.Controls.Add(Me.Label349)
        Me.Frame44.Controls.Add(Me.Frame46)
        Me.Frame44.Controls.Add(Me.Frame47)
        Me.Frame44.Controls.Add(Me.Label362)
        Me.Frame44.Controls.Add(Me.Label363)
        Me.Frame44.Controls.Add(Me.Label364)
        Me.Frame44.Controls.Add(Me.Label367)
        Me.Frame44.Controls.Add(Me.Label368)
        Me.Frame44.Controls.Add(Me.Label369)
        Me.Frame44.Controls.Add(Me.Label370)
        Me.Frame44.Controls.Add(Me.Label371)
        Me.Frame44.Controls.Add(Me.Label55)
        Me.Frame44.Controls.Add(Me.Label473)
        Me.Frame44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame44.Location = New System.Drawing.Point(3, 50)
        Me.Frame44.Name = "Frame44"
        Me.Frame44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame44.Size = New System.Drawing.Size(341, 572)
        Me.Frame44.TabIndex = 3
        Me.Frame44.TabStop = False
        Me.Frame44.UseCompatibleTextRendering = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(6, 75)
        Me.Label51.Name = "Label51"
        Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label51.Size = New System.Drawing.Size(26, 17)
        Me.Label51.TabIndex = 0
        Me.Label51.Text = "EV2"
        Me.Label51.UseCompatibleTextRendering = True
        '
        'Label329
        '
        Me.Label329.AutoSize = True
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
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(6, 115)
        Me.Label52.Name = "Label52"
        Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label52.Size = New System.Drawing.Size(26, 17)
        Me.Label52.TabIndex = 1
        Me.Label52.Text = "PV2"
        Me.Label52.UseCompatibleTextRendering = True
        '
        'Label330
        '
        Me.Label330.AutoSize = True
        Me.Label330.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label330.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label330.Location = New System.Drawing.Point(6, 95)
        Me.Label330.Name = "Label330"
        Me.Label330.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label330.Size = New System.Drawing.Size(19, 17)
        Me.Label330.TabIndex = 1
        Me.Label330.Text = "PV"
        Me.Label330.UseCompatibleTextRendering = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(6, 275)
        Me.Label54.Name = "Label54"
        Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label54.Size = New System.Drawing.Size(80, 17)
        Me.Label54.TabIndex = 6
        Me.Label54.Text = "CV2/WV2/QV2"
        Me.Label54.UseCompatibleTextRendering = True
        '
        'Label331
        '
        Me.Label331.AutoSize = True
        Me.Label331.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label331.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label331.Location = New System.Drawing.Point(6, 255)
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
        Me.Label332.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label332.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label332.Location = New System.Drawing.Point(6, 175)
        Me.Label332.Name = "Label332"
        Me.Label332.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label332.Size = New System.Drawing.Size(27, 17)
        Me.Label332.TabIndex = 3
        Me.Label332.Text = "PSP"
        Me.Label332.UseCompatibleTextRendering = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(6, 155)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(27, 17)
        Me.Label40.TabIndex = 2
        Me.Label40.Text = "ETC"
        Me.Label40.UseCompatibleTextRendering = True
        '
        'Label333
        '
        Me.Label333.AutoSize = True
        Me.Label333.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label333.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label333.Location = New System.Drawing.Point(6, 135)
        Me.Label333.Name = "Label333"
        Me.Label333.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label333.Size = New System.Drawing.Size(61, 17)
        Me.Label333.TabIndex = 2
        Me.Label333.Text = "AC/AC(TC)"
        Me.Label333.UseCompatibleTextRendering = True
        '
        'Frame45
        '
        Me.Frame45.Controls.Add(Me.Label334)
        Me.Frame45.Controls.Add(Me.chkSPcdrSPSVE)
        Me.Frame45.Controls.Add(Me.chkCSTcdrEV2E)
        Me.Frame45.Controls.Add(Me.chkCSTcdrEVE)
        Me.Frame45.Controls.Add(Me.chkCSTcdrETCL)
        Me.Frame45.Controls.Add(Me.chkCSTcdrACL)
        Me.Frame45.Controls.Add(Me.chkCSTcdrETCE)
        Me.Frame45.Controls.Add(Me.chkCSTcdrACE)
        Me.Frame45.Controls.Add(Me.chkCSTcdrPV2)
        Me.Frame45.Controls.Add(Me.chkCSTcdrPV)
        Me.Frame45.Controls.Add(Me.chkCSTcdrEV2L)
        Me.Frame45.Controls.Add(Me.chkCSTcdrEVL)
        Me.Frame45.Controls.Add(Me.chkSPcdrPSP)
        Me.Frame45.Controls.Add(Me.chkSPcdrESPL)
        Me.Frame45.Controls.Add(Me.chkSPcdrESPE)
        Me.Frame45.Controls.Add(Me.chkCSTcdrSV2E)
        Me.Frame45.Controls.Add(Me.chkCSTcdrSVE)
        Me.Frame45.Controls.Add(Me.chkCSTcdrSV2L)
        Me.Frame45.Controls.Add(Me.chkCSTcdrSVL)
        Me.Frame45.Controls.Add(Me.chkCSTcdrCV2E)
        Me.Frame45.Controls.Add(Me.chkCSTcdrCVE)
        Me.Frame45.Controls.Add(Me.chkCSTcdrCV2L)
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
        Me.Frame45.Controls.Add(Me.chkCSTcdrTCPIEACE)
        Me.Frame45.Controls.Add(Me.chkspcdrPPL)
        Me.Frame45.Controls.Add(Me.chkCSTcdrTCPIBACL)
        Me.Frame45.Controls.Add(Me.chkCSTcdrTCPIEACL)
        Me.Frame45.Controls.Add(Me.chkCSTcdrSPV2E)
        Me.Frame45.Controls.Add(Me.chkCSTcdrSPVE)
        Me.Frame45.Controls.Add(Me.chkCSTcdrSPV2L)
        Me.Frame45.Controls.Add(Me.chkCSTcdrSPVL)
        Me.Frame45.Controls.Add(Me.Label335)
        Me.Frame45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame45.Location = New System.Drawing.Point(92, 19)
        Me.Frame45.Name = "Frame45"
        Me.Frame45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame45.Size = New System.Drawing.Size(80, 543)
        Me.Frame45.TabIndex = 19
        Me.Frame45.TabStop = False
        Me.Frame45.Text = "Cost"
        Me.Frame45.UseCompatibleTextRendering = True
        '
        'Label334
        '
        Me.Label334.AutoSize = True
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
        'chkSPcdrSPSVE
        '
        Me.chkSPcdrSPSVE.AutoSize = True
        Me.chkSPcdrSPSVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrSPSVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrSPSVE.Location = New System.Drawing.Point(14, 356)
        Me.chkSPcdrSPSVE.Name = "chkSPcdrSPSVE"
        Me.chkSPcdrSPSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPcdrSPSVE.Size = New System.Drawing.Size(15, 14)
        Me.chkSPcdrSPSVE.TabIndex = 20
        Me.chkSPcdrSPSVE.UseCompatibleTextRendering = True
        Me.chkSPcdrSPSVE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrEV2E
        '
        Me.chkCSTcdrEV2E.AutoSize = True
        Me.chkCSTcdrEV2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrEV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrEV2E.Location = New System.Drawing.Point(14, 56)
        Me.chkCSTcdrEV2E.Name = "chkCSTcdrEV2E"
        Me.chkCSTcdrEV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrEV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrEV2E.TabIndex = 2
        Me.chkCSTcdrEV2E.UseCompatibleTextRendering = True
        Me.chkCSTcdrEV2E.UseVisualStyleBackColor = True
        '
        'chkCSTcdrEVE
        '
        Me.chkCSTcdrEVE.AutoSize = True
        Me.chkCSTcdrEVE.Checked = True
        Me.chkCSTcdrEVE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTcdrEVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrEVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrEVE.Location = New System.Drawing.Point(14, 36)
        Me.chkCSTcdrEVE.Name = "chkCSTcdrEVE"
        Me.chkCSTcdrEVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrEVE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrEVE.TabIndex = 2
        Me.chkCSTcdrEVE.UseCompatibleTextRendering = True
        Me.chkCSTcdrEVE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrETCL
        '
        Me.chkCSTcdrETCL.AutoSize = True
        Me.chkCSTcdrETCL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrETCL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrETCL.Location = New System.Drawing.Point(48, 136)
        Me.chkCSTcdrETCL.Name = "chkCSTcdrETCL"
        Me.chkCSTcdrETCL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrETCL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrETCL.TabIndex = 6
        Me.chkCSTcdrETCL.UseCompatibleTextRendering = True
        Me.chkCSTcdrETCL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrACL
        '
        Me.chkCSTcdrACL.AutoSize = True
        Me.chkCSTcdrACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrACL.Location = New System.Drawing.Point(48, 116)
        Me.chkCSTcdrACL.Name = "chkCSTcdrACL"
        Me.chkCSTcdrACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrACL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrACL.TabIndex = 6
        Me.chkCSTcdrACL.UseCompatibleTextRendering = True
        Me.chkCSTcdrACL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrETCE
        '
        Me.chkCSTcdrETCE.AutoSize = True
        Me.chkCSTcdrETCE.Checked = True
        Me.chkCSTcdrETCE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTcdrETCE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrETCE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrETCE.Location = New System.Drawing.Point(14, 136)
        Me.chkCSTcdrETCE.Name = "chkCSTcdrETCE"
        Me.chkCSTcdrETCE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrETCE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrETCE.TabIndex = 5
        Me.chkCSTcdrETCE.UseCompatibleTextRendering = True
        Me.chkCSTcdrETCE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrACE
        '
        Me.chkCSTcdrACE.AutoSize = True
        Me.chkCSTcdrACE.Checked = True
        Me.chkCSTcdrACE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTcdrACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrACE.Location = New System.Drawing.Point(14, 116)
        Me.chkCSTcdrACE.Name = "chkCSTcdrACE"
        Me.chkCSTcdrACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrACE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrACE.TabIndex = 5
        Me.chkCSTcdrACE.UseCompatibleTextRendering = True
        Me.chkCSTcdrACE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrPV2
        '
        Me.chkCSTcdrPV2.AutoSize = True
        Me.chkCSTcdrPV2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrPV2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrPV2.Location = New System.Drawing.Point(30, 96)
        Me.chkCSTcdrPV2.Name = "chkCSTcdrPV2"
        Me.chkCSTcdrPV2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrPV2.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrPV2.TabIndex = 4
        Me.chkCSTcdrPV2.UseCompatibleTextRendering = True
        Me.chkCSTcdrPV2.UseVisualStyleBackColor = True
        '
        'chkCSTcdrPV
        '
        Me.chkCSTcdrPV.AutoSize = True
        Me.chkCSTcdrPV.Checked = True
        Me.chkCSTcdrPV.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTcdrPV.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrPV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrPV.Location = New System.Drawing.Point(30, 76)
        Me.chkCSTcdrPV.Name = "chkCSTcdrPV"
        Me.chkCSTcdrPV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrPV.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrPV.TabIndex = 4
        Me.chkCSTcdrPV.UseCompatibleTextRendering = True
        Me.chkCSTcdrPV.UseVisualStyleBackColor = True
        '
        'chkCSTcdrEV2L
        '
        Me.chkCSTcdrEV2L.AutoSize = True
        Me.chkCSTcdrEV2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrEV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrEV2L.Location = New System.Drawing.Point(48, 56)
        Me.chkCSTcdrEV2L.Name = "chkCSTcdrEV2L"
        Me.chkCSTcdrEV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrEV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrEV2L.TabIndex = 3
        Me.chkCSTcdrEV2L.UseCompatibleTextRendering = True
        Me.chkCSTcdrEV2L.UseVisualStyleBackColor = True
        '
        'chkCSTcdrEVL
        '
        Me.chkCSTcdrEVL.AutoSize = True
        Me.chkCSTcdrEVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrEVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrEVL.Location = New System.Drawing.Point(48, 36)
        Me.chkCSTcdrEVL.Name = "chkCSTcdrEVL"
        Me.chkCSTcdrEVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrEVL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrEVL.TabIndex = 3
        Me.chkCSTcdrEVL.UseCompatibleTextRendering = True
        Me.chkCSTcdrEVL.UseVisualStyleBackColor = True
        '
        'chkSPcdrPSP
        '
        Me.chkSPcdrPSP.AutoSize = True
        Me.chkSPcdrPSP.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrPSP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrPSP.Location = New System.Drawing.Point(30, 156)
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
        Me.chkSPcdrESPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrESPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrESPL.Location = New System.Drawing.Point(48, 176)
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
        Me.chkSPcdrESPE.Checked = True
        Me.chkSPcdrESPE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSPcdrESPE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrESPE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrESPE.Location = New System.Drawing.Point(14, 176)
        Me.chkSPcdrESPE.Name = "chkSPcdrESPE"
        Me.chkSPcdrESPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPcdrESPE.Size = New System.Drawing.Size(15, 14)
        Me.chkSPcdrESPE.TabIndex = 8
        Me.chkSPcdrESPE.UseCompatibleTextRendering = True
        Me.chkSPcdrESPE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSV2E
        '
        Me.chkCSTcdrSV2E.AutoSize = True
        Me.chkCSTcdrSV2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSV2E.Location = New System.Drawing.Point(14, 216)
        Me.chkCSTcdrSV2E.Name = "chkCSTcdrSV2E"
        Me.chkCSTcdrSV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSV2E.TabIndex = 10
        Me.chkCSTcdrSV2E.UseCompatibleTextRendering = True
        Me.chkCSTcdrSV2E.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSVE
        '
        Me.chkCSTcdrSVE.AutoSize = True
        Me.chkCSTcdrSVE.Checked = True
        Me.chkCSTcdrSVE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTcdrSVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSVE.Location = New System.Drawing.Point(14, 196)
        Me.chkCSTcdrSVE.Name = "chkCSTcdrSVE"
        Me.chkCSTcdrSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSVE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSVE.TabIndex = 10
        Me.chkCSTcdrSVE.UseCompatibleTextRendering = True
        Me.chkCSTcdrSVE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSV2L
        '
        Me.chkCSTcdrSV2L.AutoSize = True
        Me.chkCSTcdrSV2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSV2L.Location = New System.Drawing.Point(48, 216)
        Me.chkCSTcdrSV2L.Name = "chkCSTcdrSV2L"
        Me.chkCSTcdrSV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSV2L.TabIndex = 11
        Me.chkCSTcdrSV2L.UseCompatibleTextRendering = True
        Me.chkCSTcdrSV2L.UseVisualStyleBackColor = True
        '
        'chkCSTcdrSVL
        '
        Me.chkCSTcdrSVL.AutoSize = True
        Me.chkCSTcdrSVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSVL.Location = New System.Drawing.Point(48, 196)
        Me.chkCSTcdrSVL.Name = "chkCSTcdrSVL"
        Me.chkCSTcdrSVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrSVL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrSVL.TabIndex = 11
        Me.chkCSTcdrSVL.UseCompatibleTextRendering = True
        Me.chkCSTcdrSVL.UseVisualStyleBackColor = True
        '
        'chkCSTcdrCV2E
        '
        Me.chkCSTcdrCV2E.AutoSize = True
        Me.chkCSTcdrCV2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrCV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrCV2E.Location = New System.Drawing.Point(14, 256)
        Me.chkCSTcdrCV2E.Name = "chkCSTcdrCV2E"
        Me.chkCSTcdrCV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrCV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrCV2E.TabIndex = 12
        Me.chkCSTcdrCV2E.UseCompatibleTextRendering = True
        Me.chkCSTcdrCV2E.UseVisualStyleBackColor = True
        '
        'chkCSTcdrCVE
        '
        Me.chkCSTcdrCVE.AutoSize = True
        Me.chkCSTcdrCVE.Checked = True
        Me.chkCSTcdrCVE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTcdrCVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrCVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrCVE.Location = New System.Drawing.Point(14, 236)
        Me.chkCSTcdrCVE.Name = "chkCSTcdrCVE"
        Me.chkCSTcdrCVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrCVE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrCVE.TabIndex = 12
        Me.chkCSTcdrCVE.UseCompatibleTextRendering = True
        Me.chkCSTcdrCVE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrCV2L
        '
        Me.chkCSTcdrCV2L.AutoSize = True
        Me.chkCSTcdrCV2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrCV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrCV2L.Location = New System.Drawing.Point(48, 256)
        Me.chkCSTcdrCV2L.Name = "chkCSTcdrCV2L"
        Me.chkCSTcdrCV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrCV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrCV2L.TabIndex = 13
        Me.chkCSTcdrCV2L.UseCompatibleTextRendering = True
        Me.chkCSTcdrCV2L.UseVisualStyleBackColor = True
        '
        'chkCSTcdrCVL
        '
        Me.chkCSTcdrCVL.AutoSize = True
        Me.chkCSTcdrCVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrCVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrCVL.Location = New System.Drawing.Point(48, 236)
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
        Me.chkspcdrPE.Checked = True
        Me.chkspcdrPE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkspcdrPE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkspcdrPE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkspcdrPE.Location = New System.Drawing.Point(14, 316)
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
        Me.chkspcdrPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkspcdrPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkspcdrPL.Location = New System.Drawing.Point(48, 316)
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
        Me.chkspcdrPPE.Checked = True
        Me.chkspcdrPPE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkspcdrPPE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkspcdrPPE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkspcdrPPE.Location = New System.Drawing.Point(14, 336)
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
        Me.chkSPcdrSPSVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrSPSVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrSPSVL.Location = New System.Drawing.Point(48, 356)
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
        Me.chkSPcdrPVARE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrPVARE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrPVARE.Location = New System.Drawing.Point(14, 376)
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
        Me.chkSPcdrPVARL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrPVARL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrPVARL.Location = New System.Drawing.Point(48, 376)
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
        Me.chkCSTcdrSPIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSPIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSPIE.Location = New System.Drawing.Point(14, 396)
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
        Me.chkCSTcdrSPIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrSPIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrSPIL.Location = New System.Drawing.Point(48, 396)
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
        Me.chkCSTcdrCPIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrCPIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrCPIE.Location = New System.Drawing.Point(14, 416)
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
        Me.chkCSTcdrCPIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrCPIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrCPIL.Location = New System.Drawing.Point(48, 416)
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
    End Sub
End Class
