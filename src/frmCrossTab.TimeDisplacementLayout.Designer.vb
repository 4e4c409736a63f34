Partial Class frmCrossTab
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Me.chkWRKprsEVME.Location = New System.Drawing.Point(18, 36)
        Me.chkWRKprsEVME.Name = "chkWRKprsEVME"
        Me.chkWRKprsEVME.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKprsEVME.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKprsEVME.TabIndex = 2
        Me.chkWRKprsEVME.UseCompatibleTextRendering = True
        Me.chkWRKprsEVME.UseVisualStyleBackColor = True
        '
        'chkWRKprsESL
        '
        Me.chkWRKprsESL.AutoSize = True
        Me.chkWRKprsESL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKprsESL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKprsESL.Location = New System.Drawing.Point(50, 56)
        Me.chkWRKprsESL.Name = "chkWRKprsESL"
        Me.chkWRKprsESL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKprsESL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKprsESL.TabIndex = 5
        Me.chkWRKprsESL.UseCompatibleTextRendering = True
        Me.chkWRKprsESL.UseVisualStyleBackColor = True
        '
        'chkWRKprsEVML
        '
        Me.chkWRKprsEVML.AutoSize = True
        Me.chkWRKprsEVML.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKprsEVML.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKprsEVML.Location = New System.Drawing.Point(50, 36)
        Me.chkWRKprsEVML.Name = "chkWRKprsEVML"
        Me.chkWRKprsEVML.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKprsEVML.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKprsEVML.TabIndex = 3
        Me.chkWRKprsEVML.UseCompatibleTextRendering = True
        Me.chkWRKprsEVML.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(91, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Earned Schedule"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label1.UseCompatibleTextRendering = True
        '
        'Label429
        '
        Me.Label429.AutoSize = True
        Me.Label429.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label429.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label429.Location = New System.Drawing.Point(6, 55)
        Me.Label429.Name = "Label429"
        Me.Label429.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label429.Size = New System.Drawing.Size(73, 17)
        Me.Label429.TabIndex = 0
        Me.Label429.Text = "Earned Value"
        Me.Label429.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label429.UseCompatibleTextRendering = True
        '
        'Label430
        '
        Me.Label430.AutoSize = True
        Me.Label430.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label430.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label430.Location = New System.Drawing.Point(6, 95)
        Me.Label430.Name = "Label430"
        Me.Label430.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label430.Size = New System.Drawing.Size(50, 17)
        Me.Label430.TabIndex = 2
        Me.Label430.Text = "Financial"
        Me.Label430.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label430.UseCompatibleTextRendering = True
        '
        'Frame55
        '
        Me.Frame55.Controls.Add(Me.Label427)
        Me.Frame55.Controls.Add(Me.Label428)
        Me.Frame55.Controls.Add(Me.chkQTYprsESE)
        Me.Frame55.Controls.Add(Me.chkQTYprsEVME)
        Me.Frame55.Controls.Add(Me.chkQTYprsESL)
        Me.Frame55.Controls.Add(Me.chkQTYprsEVML)
        Me.Frame55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame55.Location = New System.Drawing.Point(269, 19)
        Me.Frame55.Name = "Frame55"
        Me.Frame55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame55.Size = New System.Drawing.Size(76, 102)
        Me.Frame55.TabIndex = 5
        Me.Frame55.TabStop = False
        Me.Frame55.Text = "Quantity"
        Me.Frame55.UseCompatibleTextRendering = True
        '
        'Label427
        '
        Me.Label427.AutoSize = True
        Me.Label427.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label427.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label427.Location = New System.Drawing.Point(6, 16)
        Me.Label427.Name = "Label427"
        Me.Label427.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label427.Size = New System.Drawing.Size(30, 17)
        Me.Label427.TabIndex = 0
        Me.Label427.Text = "Early"
        Me.Label427.UseCompatibleTextRendering = True
        '
        'Label428
        '
        Me.Label428.AutoSize = True
        Me.Label428.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label428.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label428.Location = New System.Drawing.Point(42, 16)
        Me.Label428.Name = "Label428"
        Me.Label428.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label428.Size = New System.Drawing.Size(26, 17)
        Me.Label428.TabIndex = 1
        Me.Label428.Text = "Late"
        Me.Label428.UseCompatibleTextRendering = True
        '
        'chkQTYprsESE
        '
        Me.chkQTYprsESE.AutoSize = True
        Me.chkQTYprsESE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYprsESE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYprsESE.Location = New System.Drawing.Point(18, 56)
        Me.chkQTYprsESE.Name = "chkQTYprsESE"
        Me.chkQTYprsESE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYprsESE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYprsESE.TabIndex = 4
        Me.chkQTYprsESE.UseCompatibleTextRendering = True
        Me.chkQTYprsESE.UseVisualStyleBackColor = True
        '
        'chkQTYprsEVME
        '
        Me.chkQTYprsEVME.AutoSize = True
        Me.chkQTYprsEVME.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYprsEVME.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYprsEVME.Location = New System.Drawing.Point(18, 36)
        Me.chkQTYprsEVME.Name = "chkQTYprsEVME"
        Me.chkQTYprsEVME.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYprsEVME.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYprsEVME.TabIndex = 2
        Me.chkQTYprsEVME.UseCompatibleTextRendering = True
        Me.chkQTYprsEVME.UseVisualStyleBackColor = True
        '
        'chkQTYprsESL
        '
        Me.chkQTYprsESL.AutoSize = True
        Me.chkQTYprsESL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYprsESL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYprsESL.Location = New System.Drawing.Point(50, 56)
        Me.chkQTYprsESL.Name = "chkQTYprsESL"
        Me.chkQTYprsESL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYprsESL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYprsESL.TabIndex = 5
        Me.chkQTYprsESL.UseCompatibleTextRendering = True
        Me.chkQTYprsESL.UseVisualStyleBackColor = True
        '
        'chkQTYprsEVML
        '
        Me.chkQTYprsEVML.AutoSize = True
        Me.chkQTYprsEVML.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYprsEVML.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYprsEVML.Location = New System.Drawing.Point(50, 36)
        Me.chkQTYprsEVML.Name = "chkQTYprsEVML"
        Me.chkQTYprsEVML.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYprsEVML.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYprsEVML.TabIndex = 3
        Me.chkQTYprsEVML.UseCompatibleTextRendering = True
        Me.chkQTYprsEVML.UseVisualStyleBackColor = True
        '
        'TimeDisplacementAnalyzer
        '
        Me.TimeDisplacementAnalyzer.AutoScroll = True
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.chkTDGUseQty)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA1)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label436)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField1)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription1)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label437)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label438)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label439)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label440)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription14)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA14)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label441)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField14)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription2)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA2)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label446)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField2)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription3)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA3)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label447)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField3)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription4)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA4)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label448)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField4)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription5)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA5)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label449)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField5)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription6)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA6)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label450)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField6)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription7)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA7)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label451)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField7)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription8)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA8)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label452)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField8)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription9)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA9)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label453)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField9)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription10)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA10)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label454)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField10)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription11)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA11)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label455)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField11)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription12)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA12)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label456)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField12)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription13)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA13)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label457)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField13)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription15)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA15)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label458)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField15)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.chkEnableTDR)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.chkEnableTDG)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription16)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA16)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label555)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField16)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription17)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA17)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label556)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField17)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription18)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA18)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label557)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField18)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription19)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA19)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label558)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField19)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription20)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA20)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label559)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField20)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription21)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA21)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label560)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField21)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription22)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA22)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label561)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField22)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription23)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA23)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label562)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField23)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription24)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA24)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label563)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField24)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription25)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA25)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label564)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField25)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.txtCADescription26)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCA26)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.Label565)
        Me.TimeDisplacementAnalyzer.Controls.Add(Me.cboCurveField26)
        Me.TimeDisplacementAnalyzer.Location = New System.Drawing.Point(4, 58)
        Me.TimeDisplacementAnalyzer.Name = "TimeDisplacementAnalyzer"
        Me.TimeDisplacementAnalyzer.Size = New System.Drawing.Size(754, 503)
        Me.TimeDisplacementAnalyzer.TabIndex = 5
        Me.TimeDisplacementAnalyzer.Text = "Time Displacement Analyzer"
        Me.TimeDisplacementAnalyzer.UseVisualStyleBackColor = True
        '
        'chkTDGUseQty
        '
        Me.chkTDGUseQty.AutoSize = True
        Me.chkTDGUseQty.Location = New System.Drawing.Point(560, 45)
        Me.chkTDGUseQty.Name = "chkTDGUseQty"
        Me.chkTDGUseQty.Size = New System.Drawing.Size(117, 18)
        Me.chkTDGUseQty.TabIndex = 110
        Me.chkTDGUseQty.Text = "Use Quantity Units"
        Me.chkTDGUseQty.UseCompatibleTextRendering = True
        Me.chkTDGUseQty.UseVisualStyleBackColor = True
        '
        'cboCA1
        '
        Me.cboCA1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCA1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCA1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCA1.Location = New System.Drawing.Point(43, 44)
        Me.cboCA1.Name = "cboCA1"
        Me.cboCA1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCA1.Size = New System.Drawing.Size(129, 21)
        Me.cboCA1.TabIndex = 7
        '
        'Label436
        '
        Me.Label436.AutoSize = True
        Me.Label436.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label436.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label436.Location = New System.Drawing.Point(27, 47)
        Me.Label436.Name = "Label436"
        Me.Label436.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label436.Size = New System.Drawing.Size(10, 17)
        Me.Label436.TabIndex = 6
        Me.Label436.Text = "1"
        Me.Label436.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label436.UseCompatibleTextRendering = True
        '
        'cboCurveField1
        '
        Me.cboCurveField1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCurveField1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurveField1.DropDownWidth = 200
        Me.cboCurveField1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCurveField1.Location = New System.Drawing.Point(179, 44)
        Me.cboCurveField1.Name = "cboCurveField1"
        Me.cboCurveField1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCurveField1.Size = New System.Drawing.Size(185, 21)
        Me.cboCurveField1.TabIndex = 8
        '
        'txtCADescription1
        '
        Me.txtCADescription1.AcceptsReturn = True
        Me.txtCADescription1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCADescription1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCADescription1.Location = New System.Drawing.Point(370, 44)
        Me.txtCADescription1.MaxLength = 0
        Me.txtCADescription1.Name = "txtCADescription1"
        Me.txtCADescription1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCADescription1.Size = New System.Drawing.Size(184, 20)
        Me.txtCADescription1.TabIndex = 9
        '
        'Label437
        '
        Me.Label437.AutoSize = True
        Me.Label437.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label437.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label437.Location = New System.Drawing.Point(43, 24)
        Me.Label437.Name = "Label437"
        Me.Label437.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label437.Size = New System.Drawing.Size(31, 17)
        Me.Label437.TabIndex = 3
        Me.Label437.Text = "Code"
        Me.Label437.UseCompatibleTextRendering = True
        '
        'Label438
        '
        Me.Label438.AutoSize = True
        Me.Label438.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label438.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label438.Location = New System.Drawing.Point(179, 24)
        Me.Label438.Name = "Label438"
        Me.Label438.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label438.Size = New System.Drawing.Size(29, 17)
        Me.Label438.TabIndex = 4
        Me.Label438.Text = "Field"
        Me.Label438.UseCompatibleTextRendering = True
        '
        'Label439
        '
        Me.Label439.AutoSize = True
        Me.Label439.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label439.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label439.Location = New System.Drawing.Point(370, 24)
        Me.Label439.Name = "Label439"
        Me.Label439.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label439.Size = New System.Drawing.Size(61, 17)
        Me.Label439.TabIndex = 5
        Me.Label439.Text = "Description"
        Me.Label439.UseCompatibleTextRendering = True
        '
        'Label440
        '
        Me.Label440.AutoSize = True
        Me.Label440.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label440.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label440.Location = New System.Drawing.Point(3, 24)
        Me.Label440.Name = "Label440"
        Me.Label440.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label440.Size = New System.Drawing.Size(34, 17)
        Me.Label440.TabIndex = 2
        Me.Label440.Text = "Curve"
        Me.Label440.UseCompatibleTextRendering = True
        '
        'txtCADescription14
        '
        Me.txtCADescription14.AcceptsReturn = True
        Me.txtCADescription14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCADescription14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCADescription14.Location = New System.Drawing.Point(370, 395)
        Me.txtCADescription14.MaxLength = 0
        Me.txtCADescription14.Name = "txtCADescription14"
        Me.txtCADescription14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCADescription14.Size = New System.Drawing.Size(184, 20)
        Me.txtCADescription14.TabIndex = 61
        '
        'cboCA14
        '
        Me.cboCA14.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCA14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCA14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCA14.Location = New System.Drawing.Point(43, 395)
        Me.cboCA14.Name = "cboCA14"
        Me.cboCA14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCA14.Size = New System.Drawing.Size(129, 21)
        Me.cboCA14.TabIndex = 59
        '
        'Label441
        '
        Me.Label441.AutoSize = True
        Me.Label441.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label441.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label441.Location = New System.Drawing.Point(20, 398)
        Me.Label441.Name = "Label441"
        Me.Label441.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label441.Size = New System.Drawing.Size(17, 17)
        Me.Label441.TabIndex = 58
        Me.Label441.Text = "14"
        Me.Label441.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label441.UseCompatibleTextRendering = True
        '
        'cboCurveField14
        '
        Me.cboCurveField14.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCurveField14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurveField14.DropDownWidth = 200
        Me.cboCurveField14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCurveField14.Location = New System.Drawing.Point(179, 395)
        Me.cboCurveField14.Name = "cboCurveField14"
        Me.cboCurveField14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCurveField14.Size = New System.Drawing.Size(185, 21)
        Me.cboCurveField14.TabIndex = 60
        '
        'txtCADescription2
        '
        Me.txtCADescription2.AcceptsReturn = True
        Me.txtCADescription2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCADescription2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCADescription2.Location = New System.Drawing.Point(370, 71)
        Me.txtCADescription2.MaxLength = 0
        Me.txtCADescription2.Name = "txtCADescription2"
        Me.txtCADescription2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCADescription2.Size = New System.Drawing.Size(184, 20)
        Me.txtCADescription2.TabIndex = 13
        '
        'cboCA2
        '
        Me.cboCA2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCA2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCA2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCA2.Location = New System.Drawing.Point(43, 71)
        Me.cboCA2.Name = "cboCA2"
        Me.cboCA2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCA2.Size = New System.Drawing.Size(129, 21)
        Me.cboCA2.TabIndex = 11
        '
        'Label446
        '
        Me.Label446.AutoSize = True
        Me.Label446.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label446.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label446.Location = New System.Drawing.Point(27, 74)
        Me.Label446.Name = "Label446"
        Me.Label446.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label446.Size = New System.Drawing.Size(10, 17)
        Me.Label446.TabIndex = 10
        Me.Label446.Text = "2"
        Me.Label446.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label446.UseCompatibleTextRendering = True
        '
        'cboCurveField2
        '
        Me.cboCurveField2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCurveField2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurveField2.DropDownWidth = 200
        Me.cboCurveField2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCurveField2.Location = New System.Drawing.Point(179, 71)
        Me.cboCurveField2.Name = "cboCurveField2"
        Me.cboCurveField2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCurveField2.Size = New System.Drawing.Size(185, 21)
        Me.cboCurveField2.TabIndex = 12
        '
        'txtCADescription3
        '
        Me.txtCADescription3.AcceptsReturn = True
        Me.txtCADescription3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCADescription3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCADescription3.Location = New System.Drawing.Point(370, 97)
        Me.txtCADescription3.MaxLength = 0
        Me.txtCADescription3.Name = "txtCADescription3"
        Me.txtCADescription3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCADescription3.Size = New System.Drawing.Size(184, 20)
        Me.txtCADescription3.TabIndex = 17
        '
        'cboCA3
        '
        Me.cboCA3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCA3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCA3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCA3.Location = New System.Drawing.Point(43, 98)
        Me.cboCA3.Name = "cboCA3"
        Me.cboCA3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCA3.Size = New System.Drawing.Size(129, 21)
        Me.cboCA3.TabIndex = 15
        '
        'Label447
        '
        Me.Label447.AutoSize = True
        Me.Label447.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label447.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label447.Location = New System.Drawing.Point(27, 100)
        Me.Label447.Name = "Label447"
        Me.Label447.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label447.Size = New System.Drawing.Size(10, 17)
        Me.Label447.TabIndex = 14
        Me.Label447.Text = "3"
        Me.Label447.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label447.UseCompatibleTextRendering = True
        '
        'cboCurveField3
        '
        Me.cboCurveField3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCurveField3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurveField3.DropDownWidth = 200
        Me.cboCurveField3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCurveField3.Location = New System.Drawing.Point(179, 98)
        Me.cboCurveField3.Name = "cboCurveField3"
        Me.cboCurveField3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCurveField3.Size = New System.Drawing.Size(185, 21)
        Me.cboCurveField3.TabIndex = 16
        '
        'txtCADescription4
        '
        Me.txtCADescription4.AcceptsReturn = True
        Me.txtCADescription4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCADescription4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCADescription4.Location = New System.Drawing.Point(370, 125)
        Me.txtCADescription4.MaxLength = 0
        Me.txtCADescription4.Name = "txtCADescription4"
        Me.txtCADescription4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCADescription4.Size = New System.Drawing.Size(184, 20)
        Me.txtCADescription4.TabIndex = 21
        '
        'cboCA4
        '
        Me.cboCA4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCA4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCA4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCA4.Location = New System.Drawing.Point(43, 125)
        Me.cboCA4.Name = "cboCA4"
        Me.cboCA4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCA4.Size = New System.Drawing.Size(129, 21)
        Me.cboCA4.TabIndex = 19
        '
        'Label448
        '
        Me.Label448.AutoSize = True
        Me.Label448.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label448.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label448.Location = New System.Drawing.Point(27, 128)
        Me.Label448.Name = "Label448"
        Me.Label448.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label448.Size = New System.Drawing.Size(10, 17)
        Me.Label448.TabIndex = 18
        Me.Label448.Text = "4"
        Me.Label448.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label448.UseCompatibleTextRendering = True
        '
        'cboCurveField4
        '
        Me.cboCurveField4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCurveField4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurveField4.DropDownWidth = 200
        Me.cboCurveField4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCurveField4.Location = New System.Drawing.Point(179, 125)
        Me.cboCurveField4.Name = "cboCurveField4"
        Me.cboCurveField4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCurveField4.Size = New System.Drawing.Size(185, 21)
        Me.cboCurveField4.TabIndex = 20
        '
        'txtCADescription5
        '
        Me.txtCADescription5.AcceptsReturn = True
        Me.txtCADescription5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCADescription5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCADescription5.Location = New System.Drawing.Point(370, 151)
        Me.txtCADescription5.MaxLength = 0
        Me.txtCADescription5.Name = "txtCADescription5"
        Me.txtCADescription5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCADescription5.Size = New System.Drawing.Size(184, 20)
        Me.txtCADescription5.TabIndex = 25
        '
        'cboCA5
        '
        Me.cboCA5.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCA5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCA5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCA5.Location = New System.Drawing.Point(43, 152)
        Me.cboCA5.Name = "cboCA5"
        Me.cboCA5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCA5.Size = New System.Drawing.Size(129, 21)
        Me.cboCA5.TabIndex = 23
        '
        'Label449
        '
        Me.Label449.AutoSize = True
        Me.Label449.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label449.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label449.Location = New System.Drawing.Point(27, 154)
        Me.Label449.Name = "Label449"
        Me.Label449.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label449.Size = New System.Drawing.Size(10, 17)
        Me.Label449.TabIndex = 22
        Me.Label449.Text = "5"
        Me.Label449.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label449.UseCompatibleTextRendering = True
        '
        'cboCurveField5
        '
        Me.cboCurveField5.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCurveField5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurveField5.DropDownWidth = 200
        Me.cboCurveField5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCurveField5.Location = New System.Drawing.Point(179, 152)
        Me.cboCurveField5.Name = "cboCurveField5"
        Me.cboCurveField5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCurveField5.Size = New System.Drawing.Size(185, 21)
        Me.cboCurveField5.TabIndex = 24
        '
        'txtCADescription6
        '
        Me.txtCADescription6.AcceptsReturn = True
        Me.txtCADescription6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCADescription6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCADescription6.Location = New System.Drawing.Point(370, 179)
        Me.txtCADescription6.MaxLength = 0
        Me.txtCADescription6.Name = "txtCADescription6"
        Me.txtCADescription6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCADescription6.Size = New System.Drawing.Size(184, 20)
        Me.txtCADescription6.TabIndex = 29
        '
        'cboCA6
        '
        Me.cboCA6.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCA6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCA6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCA6.Location = New System.Drawing.Point(43, 179)
        Me.cboCA6.Name = "cboCA6"
        Me.cboCA6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCA6.Size = New System.Drawing.Size(129, 21)
        Me.cboCA6.TabIndex = 27
        '
        'Label450
        '
        Me.Label450.AutoSize = True
        Me.Label450.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label450.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label450.Location = New System.Drawing.Point(27, 182)
        Me.Label450.Name = "Label450"
        Me.Label450.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label450.Size = New System.Drawing.Size(10, 17)
        Me.Label450.TabIndex = 26
        Me.Label450.Text = "6"
        Me.Label450.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label450.UseCompatibleTextRendering = True
        '
        'cboCurveField6
        '
        Me.cboCurveField6.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCurveField6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurveField6.DropDownWidth = 200
        Me.cboCurveField6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCurveField6.Location = New System.Drawing.Point(179, 179)
        Me.cboCurveField6.Name = "cboCurveField6"
        Me.cboCurveField6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCurveField6.Size = New System.Drawing.Size(185, 21)
        Me.cboCurveField6.TabIndex = 28
        '
        'txtCADescription7
        '
        Me.txtCADescription7.AcceptsReturn = True
        Me.txtCADescription7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCADescription7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCADescription7.Location = New System.Drawing.Point(370, 206)
        Me.txtCADescription7.MaxLength = 0
        Me.txtCADescription7.Name = "txtCADescription7"
        Me.txtCADescription7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCADescription7.Size = New System.Drawing.Size(184, 20)
        Me.txtCADescription7.TabIndex = 33
        '
        'cboCA7
        '
        Me.cboCA7.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCA7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCA7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCA7.Location = New System.Drawing.Point(43, 206)
        Me.cboCA7.Name = "cboCA7"
        Me.cboCA7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCA7.Size = New System.Drawing.Size(129, 21)
        Me.cboCA7.TabIndex = 31
        '
        'Label451
        '
        Me.Label451.AutoSize = True
        Me.Label451.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label451.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label451.Location = New System.Drawing.Point(27, 209)
        Me.Label451.Name = "Label451"
        Me.Label451.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label451.Size = New System.Drawing.Size(10, 17)
        Me.Label451.TabIndex = 30
        Me.Label451.Text = "7"
        Me.Label451.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label451.UseCompatibleTextRendering = True
        '
        'cboCurveField7
        '
        Me.cboCurveField7.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCurveField7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurveField7.DropDownWidth = 200
        Me.cboCurveField7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCurveField7.Location = New System.Drawing.Point(179, 206)
        Me.cboCurveField7.Name = "cboCurveField7"
        Me.cboCurveField7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCurveField7.Size = New System.Drawing.Size(185, 21)
        Me.cboCurveField7.TabIndex = 32
        '
        'txtCADescription8
        '
        Me.txtCADescription8.AcceptsReturn = True
        Me.txtCADescription8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCADescription8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCADescription8.Location = New System.Drawing.Point(370, 233)
        Me.txtCADescription8.MaxLength = 0
        Me.txtCADescription8.Name = "txtCADescription8"
        Me.txtCADescription8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCADescription8.Size = New System.Drawing.Size(184, 20)
        Me.txtCADescription8.TabIndex = 37
        '
        'cboCA8
        '
        Me.cboCA8.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCA8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCA8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCA8.Location = New System.Drawing.Point(43, 233)
        Me.cboCA8.Name = "cboCA8"
        Me.cboCA8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCA8.Size = New System.Drawing.Size(129, 21)
        Me.cboCA8.TabIndex = 35
        '
        'Label452
        '
        Me.Label452.AutoSize = True
        Me.Label452.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label452.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label452.Location = New System.Drawing.Point(27, 236)
        Me.Label452.Name = "Label452"
        Me.Label452.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label452.Size = New System.Drawing.Size(10, 17)
        Me.Label452.TabIndex = 34
        Me.Label452.Text = "8"
        Me.Label452.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label452.UseCompatibleTextRendering = True
        '
        'cboCurveField8
        '
        Me.cboCurveField8.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCurveField8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurveField8.DropDownWidth = 200
        Me.cboCurveField8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCurveField8.Location = New System.Drawing.Point(179, 233)
        Me.cboCurveField8.Name = "cboCurveField8"
        Me.cboCurveField8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCurveField8.Size = New System.Drawing.Size(185, 21)
        Me.cboCurveField8.TabIndex = 36
        '
        'txtCADescription9
        '
        Me.txtCADescription9.AcceptsReturn = True
        Me.txtCADescription9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCADescription9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCADescription9.Location = New System.Drawing.Point(370, 261)
        Me.txtCADescription9.MaxLength = 0
        Me.txtCADescription9.Name = "txtCADescription9"
        Me.txtCADescription9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCADescription9.Size = New System.Drawing.Size(184, 20)
        Me.txtCADescription9.TabIndex = 41
        '
        'cboCA9
        '
        Me.cboCA9.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCA9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCA9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCA9.Location = New System.Drawing.Point(43, 260)
        Me.cboCA9.Name = "cboCA9"
        Me.cboCA9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCA9.Size = New System.Drawing.Size(129, 21)
        Me.cboCA9.TabIndex = 39
        '
        'Label453
        '
        Me.Label453.AutoSize = True
        Me.Label453.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label453.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label453.Location = New System.Drawing.Point(27, 264)
        Me.Label453.Name = "Label453"
        Me.Label453.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label453.Size = New System.Drawing.Size(10, 17)
        Me.Label453.TabIndex = 38
        Me.Label453.Text = "9"
        Me.Label453.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label453.UseCompatibleTextRendering = True
        '
        'cboCurveField9
        '
        Me.cboCurveField9.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCurveField9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurveField9.DropDownWidth = 200
        Me.cboCurveField9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCurveField9.Location = New System.Drawing.Point(179, 260)
        Me.cboCurveField9.Name = "cboCurveField9"
        Me.cboCurveField9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCurveField9.Size = New System.Drawing.Size(185, 21)
        Me.cboCurveField9.TabIndex = 40
        '
        'txtCADescription10
        '
        Me.txtCADescription10.AcceptsReturn = True
        Me.txtCADescription10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCADescription10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCADescription10.Location = New System.Drawing.Point(370, 287)
        Me.txtCADescription10.MaxLength = 0
        Me.txtCADescription10.Name = "txtCADescription10"
        Me.txtCADescription10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCADescription10.Size = New System.Drawing.Size(184, 20)
        Me.txtCADescription10.TabIndex = 45
        '
        'cboCA10
        '
        Me.cboCA10.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCA10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCA10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCA10.Location = New System.Drawing.Point(43, 287)
        Me.cboCA10.Name = "cboCA10"
        Me.cboCA10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCA10.Size = New System.Drawing.Size(129, 21)
        Me.cboCA10.TabIndex = 43
        '
        'Label454
        '
        Me.Label454.AutoSize = True
        Me.Label454.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label454.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label454.Location = New System.Drawing.Point(20, 290)
        Me.Label454.Name = "Label454"
        Me.Label454.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label454.Size = New System.Drawing.Size(17, 17)
        Me.Label454.TabIndex = 42
        Me.Label454.Text = "10"
        Me.Label454.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label454.UseCompatibleTextRendering = True
        '
        'cboCurveField10
        '
        Me.cboCurveField10.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCurveField10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurveField10.DropDownWidth = 200
        Me.cboCurveField10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCurveField10.Location = New System.Drawing.Point(179, 287)
        Me.cboCurveField10.Name = "cboCurveField10"
        Me.cboCurveField10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCurveField10.Size = New System.Drawing.Size(185, 21)
        Me.cboCurveField10.TabIndex = 44
        '
        'txtCADescription11
        '
        Me.txtCADescription11.AcceptsReturn = True
        Me.txtCADescription11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCADescription11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCADescription11.Location = New System.Drawing.Point(370, 313)
        Me.txtCADescription11.MaxLength = 0
        Me.txtCADescription11.Name = "txtCADescription11"
        Me.txtCADescription11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCADescription11.Size = New System.Drawing.Size(184, 20)
        Me.txtCADescription11.TabIndex = 49
        '
        'cboCA11
        '
        Me.cboCA11.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCA11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCA11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCA11.Location = New System.Drawing.Point(43, 314)
        Me.cboCA11.Name = "cboCA11"
        Me.cboCA11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCA11.Size = New System.Drawing.Size(129, 21)
        Me.cboCA11.TabIndex = 47
        '
        'Label455
        '
        Me.Label455.AutoSize = True
        Me.Label455.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label455.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label455.Location = New System.Drawing.Point(20, 316)
        Me.Label455.Name = "Label455"
        Me.Label455.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label455.Size = New System.Drawing.Size(17, 17)
        Me.Label455.TabIndex = 46
        Me.Label455.Text = "11"
        Me.Label455.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label455.UseCompatibleTextRendering = True
        '
        'cboCurveField11
        '
        Me.cboCurveField11.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCurveField11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurveField11.DropDownWidth = 200
        Me.cboCurveField11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCurveField11.Location = New System.Drawing.Point(179, 314)
        Me.cboCurveField11.Name = "cboCurveField11"
        Me.cboCurveField11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCurveField11.Size = New System.Drawing.Size(185, 21)
        Me.cboCurveField11.TabIndex = 48
        '
        'txtCADescription12
        '
        Me.txtCADescription12.AcceptsReturn = True
        Me.txtCADescription12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCADescription12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCADescription12.Location = New System.Drawing.Point(370, 341)
        Me.txtCADescription12.MaxLength = 0
        Me.txtCADescription12.Name = "txtCADescription12"
        Me.txtCADescription12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCADescription12.Size = New System.Drawing.Size(184, 20)
        Me.txtCADescription12.TabIndex = 53
        '
        'cboCA12
        '
        Me.cboCA12.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCA12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCA12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCA12.Location = New System.Drawing.Point(43, 341)
        Me.cboCA12.Name = "cboCA12"
        Me.cboCA12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCA12.Size = New System.Drawing.Size(129, 21)
        Me.cboCA12.TabIndex = 51
        '
        'Label456
        '
        Me.Label456.AutoSize = True
        Me.Label456.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label456.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label456.Location = New System.Drawing.Point(20, 344)
        Me.Label456.Name = "Label456"
        Me.Label456.RightToLeft = System.Windows.Forms.RightToLeft.No
    End Sub

End Class
