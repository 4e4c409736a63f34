Partial Class frmCrossTab
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()

        'chkWRKvaiPctSVE
        Me.chkWRKvaiPctSVE.Location = New System.Drawing.Point(15, 36)
        Me.chkWRKvaiPctSVE.Name = "chkWRKvaiPctSVE"
        Me.chkWRKvaiPctSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKvaiPctSVE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKvaiPctSVE.TabIndex = 2
        Me.chkWRKvaiPctSVE.UseCompatibleTextRendering = True
        Me.chkWRKvaiPctSVE.UseVisualStyleBackColor = True
        '
        'chkWRKvaiPctSVL
        '
        Me.chkWRKvaiPctSVL.AutoSize = True
        Me.chkWRKvaiPctSVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKvaiPctSVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKvaiPctSVL.Location = New System.Drawing.Point(48, 36)
        Me.chkWRKvaiPctSVL.Name = "chkWRKvaiPctSVL"
        Me.chkWRKvaiPctSVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKvaiPctSVL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKvaiPctSVL.TabIndex = 3
        Me.chkWRKvaiPctSVL.UseCompatibleTextRendering = True
        Me.chkWRKvaiPctSVL.UseVisualStyleBackColor = True
        '
        'chkWRKvaiPctSVtE
        '
        Me.chkWRKvaiPctSVtE.AutoSize = True
        Me.chkWRKvaiPctSVtE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKvaiPctSVtE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKvaiPctSVtE.Location = New System.Drawing.Point(15, 56)
        Me.chkWRKvaiPctSVtE.Name = "chkWRKvaiPctSVtE"
        Me.chkWRKvaiPctSVtE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKvaiPctSVtE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKvaiPctSVtE.TabIndex = 4
        Me.chkWRKvaiPctSVtE.UseCompatibleTextRendering = True
        Me.chkWRKvaiPctSVtE.UseVisualStyleBackColor = True
        '
        'chkWRKvaiPctCVE
        '
        Me.chkWRKvaiPctCVE.AutoSize = True
        Me.chkWRKvaiPctCVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKvaiPctCVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKvaiPctCVE.Location = New System.Drawing.Point(15, 76)
        Me.chkWRKvaiPctCVE.Name = "chkWRKvaiPctCVE"
        Me.chkWRKvaiPctCVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKvaiPctCVE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKvaiPctCVE.TabIndex = 6
        Me.chkWRKvaiPctCVE.UseCompatibleTextRendering = True
        Me.chkWRKvaiPctCVE.UseVisualStyleBackColor = True
        '
        'chkWRKvaiPctSVtL
        '
        Me.chkWRKvaiPctSVtL.AutoSize = True
        Me.chkWRKvaiPctSVtL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKvaiPctSVtL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKvaiPctSVtL.Location = New System.Drawing.Point(48, 56)
        Me.chkWRKvaiPctSVtL.Name = "chkWRKvaiPctSVtL"
        Me.chkWRKvaiPctSVtL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKvaiPctSVtL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKvaiPctSVtL.TabIndex = 5
        Me.chkWRKvaiPctSVtL.UseCompatibleTextRendering = True
        Me.chkWRKvaiPctSVtL.UseVisualStyleBackColor = True
        '
        'chkWRKvaiPctCVL
        '
        Me.chkWRKvaiPctCVL.AutoSize = True
        Me.chkWRKvaiPctCVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKvaiPctCVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKvaiPctCVL.Location = New System.Drawing.Point(48, 76)
        Me.chkWRKvaiPctCVL.Name = "chkWRKvaiPctCVL"
        Me.chkWRKvaiPctCVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKvaiPctCVL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKvaiPctCVL.TabIndex = 7
        Me.chkWRKvaiPctCVL.UseCompatibleTextRendering = True
        Me.chkWRKvaiPctCVL.UseVisualStyleBackColor = True
        '
        'Frame11
        '
        Me.Frame11.Controls.Add(Me.chkQTYvaiPctSPVE)
        Me.Frame11.Controls.Add(Me.chkQTYvaiPctSPVL)
        Me.Frame11.Controls.Add(Me.Label217)
        Me.Frame11.Controls.Add(Me.Label218)
        Me.Frame11.Controls.Add(Me.chkQTYvaiPctSVE)
        Me.Frame11.Controls.Add(Me.chkQTYvaiPctSVL)
        Me.Frame11.Controls.Add(Me.chkQTYvaiPctSVtL)
        Me.Frame11.Controls.Add(Me.chkQTYvaiPctSVtE)
        Me.Frame11.Controls.Add(Me.chkQTYvaiPctCVL)
        Me.Frame11.Controls.Add(Me.chkQTYvaiPctCVE)
        Me.Frame11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame11.Location = New System.Drawing.Point(269, 19)
        Me.Frame11.Name = "Frame11"
        Me.Frame11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame11.Size = New System.Drawing.Size(74, 209)
        Me.Frame11.TabIndex = 10
        Me.Frame11.TabStop = False
        Me.Frame11.Text = "Quantity"
        Me.Frame11.UseCompatibleTextRendering = True
        '
        'chkQTYvaiPctSPVE
        '
        Me.chkQTYvaiPctSPVE.AutoSize = True
        Me.chkQTYvaiPctSPVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYvaiPctSPVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYvaiPctSPVE.Location = New System.Drawing.Point(13, 96)
        Me.chkQTYvaiPctSPVE.Name = "chkQTYvaiPctSPVE"
        Me.chkQTYvaiPctSPVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYvaiPctSPVE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYvaiPctSPVE.TabIndex = 8
        Me.chkQTYvaiPctSPVE.UseCompatibleTextRendering = True
        Me.chkQTYvaiPctSPVE.UseVisualStyleBackColor = True
        '
        'chkQTYvaiPctSPVL
        '
        Me.chkQTYvaiPctSPVL.AutoSize = True
        Me.chkQTYvaiPctSPVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYvaiPctSPVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYvaiPctSPVL.Location = New System.Drawing.Point(45, 96)
        Me.chkQTYvaiPctSPVL.Name = "chkQTYvaiPctSPVL"
        Me.chkQTYvaiPctSPVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYvaiPctSPVL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYvaiPctSPVL.TabIndex = 9
        Me.chkQTYvaiPctSPVL.UseCompatibleTextRendering = True
        Me.chkQTYvaiPctSPVL.UseVisualStyleBackColor = True
        '
        'Label217
        '
        Me.Label217.AutoSize = True
        Me.Label217.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label217.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label217.Location = New System.Drawing.Point(6, 16)
        Me.Label217.Name = "Label217"
        Me.Label217.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label217.Size = New System.Drawing.Size(30, 17)
        Me.Label217.TabIndex = 0
        Me.Label217.Text = "Early"
        Me.Label217.UseCompatibleTextRendering = True
        '
        'Label218
        '
        Me.Label218.AutoSize = True
        Me.Label218.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label218.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label218.Location = New System.Drawing.Point(42, 16)
        Me.Label218.Name = "Label218"
        Me.Label218.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label218.Size = New System.Drawing.Size(26, 17)
        Me.Label218.TabIndex = 1
        Me.Label218.Text = "Late"
        Me.Label218.UseCompatibleTextRendering = True
        '
        'chkQTYvaiPctSVE
        '
        Me.chkQTYvaiPctSVE.AutoSize = True
        Me.chkQTYvaiPctSVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYvaiPctSVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYvaiPctSVE.Location = New System.Drawing.Point(13, 36)
        Me.chkQTYvaiPctSVE.Name = "chkQTYvaiPctSVE"
        Me.chkQTYvaiPctSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYvaiPctSVE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYvaiPctSVE.TabIndex = 2
        Me.chkQTYvaiPctSVE.UseCompatibleTextRendering = True
        Me.chkQTYvaiPctSVE.UseVisualStyleBackColor = True
        '
        'chkQTYvaiPctSVL
        '
        Me.chkQTYvaiPctSVL.AutoSize = True
        Me.chkQTYvaiPctSVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYvaiPctSVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYvaiPctSVL.Location = New System.Drawing.Point(45, 36)
        Me.chkQTYvaiPctSVL.Name = "chkQTYvaiPctSVL"
        Me.chkQTYvaiPctSVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYvaiPctSVL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYvaiPctSVL.TabIndex = 3
        Me.chkQTYvaiPctSVL.UseCompatibleTextRendering = True
        Me.chkQTYvaiPctSVL.UseVisualStyleBackColor = True
        '
        'chkQTYvaiPctSVtL
        '
        Me.chkQTYvaiPctSVtL.AutoSize = True
        Me.chkQTYvaiPctSVtL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYvaiPctSVtL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYvaiPctSVtL.Location = New System.Drawing.Point(45, 56)
        Me.chkQTYvaiPctSVtL.Name = "chkQTYvaiPctSVtL"
        Me.chkQTYvaiPctSVtL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYvaiPctSVtL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYvaiPctSVtL.TabIndex = 5
        Me.chkQTYvaiPctSVtL.UseCompatibleTextRendering = True
        Me.chkQTYvaiPctSVtL.UseVisualStyleBackColor = True
        '
        'chkQTYvaiPctSVtE
        '
        Me.chkQTYvaiPctSVtE.AutoSize = True
        Me.chkQTYvaiPctSVtE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYvaiPctSVtE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYvaiPctSVtE.Location = New System.Drawing.Point(13, 56)
        Me.chkQTYvaiPctSVtE.Name = "chkQTYvaiPctSVtE"
        Me.chkQTYvaiPctSVtE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYvaiPctSVtE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYvaiPctSVtE.TabIndex = 4
        Me.chkQTYvaiPctSVtE.UseCompatibleTextRendering = True
        Me.chkQTYvaiPctSVtE.UseVisualStyleBackColor = True
        '
        'chkQTYvaiPctCVL
        '
        Me.chkQTYvaiPctCVL.AutoSize = True
        Me.chkQTYvaiPctCVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYvaiPctCVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYvaiPctCVL.Location = New System.Drawing.Point(45, 76)
        Me.chkQTYvaiPctCVL.Name = "chkQTYvaiPctCVL"
        Me.chkQTYvaiPctCVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYvaiPctCVL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYvaiPctCVL.TabIndex = 7
        Me.chkQTYvaiPctCVL.UseCompatibleTextRendering = True
        Me.chkQTYvaiPctCVL.UseVisualStyleBackColor = True
        '
        'chkQTYvaiPctCVE
        '
        Me.chkQTYvaiPctCVE.AutoSize = True
        Me.chkQTYvaiPctCVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYvaiPctCVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYvaiPctCVE.Location = New System.Drawing.Point(13, 76)
        Me.chkQTYvaiPctCVE.Name = "chkQTYvaiPctCVE"
        Me.chkQTYvaiPctCVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYvaiPctCVE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYvaiPctCVE.TabIndex = 6
        Me.chkQTYvaiPctCVE.UseCompatibleTextRendering = True
        Me.chkQTYvaiPctCVE.UseVisualStyleBackColor = True
        '
        'Label245
        '
        Me.Label245.AutoSize = True
        Me.Label245.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label245.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label245.Location = New System.Drawing.Point(6, 194)
        Me.Label245.Name = "Label245"
        Me.Label245.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label245.Size = New System.Drawing.Size(39, 17)
        Me.Label245.TabIndex = 7
        Me.Label245.Text = "%PVar"
        Me.Label245.UseCompatibleTextRendering = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(6, 74)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(40, 17)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "%SV(t)"
        Me.Label26.UseCompatibleTextRendering = True
        '
        'Label246
        '
        Me.Label246.AutoSize = True
        Me.Label246.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label246.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label246.Location = New System.Drawing.Point(6, 55)
        Me.Label246.Name = "Label246"
        Me.Label246.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label246.Size = New System.Drawing.Size(29, 17)
        Me.Label246.TabIndex = 0
        Me.Label246.Text = "%SV"
        Me.Label246.UseCompatibleTextRendering = True
        '
        'Label247
        '
        Me.Label247.AutoSize = True
        Me.Label247.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label247.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label247.Location = New System.Drawing.Point(6, 94)
        Me.Label247.Name = "Label247"
        Me.Label247.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label247.Size = New System.Drawing.Size(81, 17)
        Me.Label247.TabIndex = 2
        Me.Label247.Text = "%CV/WV/%QV"
        Me.Label247.UseCompatibleTextRendering = True
        '
        'Label248
        '
        Me.Label248.AutoSize = True
        Me.Label248.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label248.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label248.Location = New System.Drawing.Point(6, 114)
        Me.Label248.Name = "Label248"
        Me.Label248.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label248.Size = New System.Drawing.Size(37, 17)
        Me.Label248.TabIndex = 3
        Me.Label248.Text = "%SPV"
        Me.Label248.UseCompatibleTextRendering = True
        '
        'Label249
        '
        Me.Label249.AutoSize = True
        Me.Label249.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label249.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label249.Location = New System.Drawing.Point(6, 134)
        Me.Label249.Name = "Label249"
        Me.Label249.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label249.Size = New System.Drawing.Size(22, 17)
        Me.Label249.TabIndex = 4
        Me.Label249.Text = "%P"
        Me.Label249.UseCompatibleTextRendering = True
        '
        'Label250
        '
        Me.Label250.AutoSize = True
        Me.Label250.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label250.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label250.Location = New System.Drawing.Point(6, 154)
        Me.Label250.Name = "Label250"
        Me.Label250.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label250.Size = New System.Drawing.Size(29, 17)
        Me.Label250.TabIndex = 5
        Me.Label250.Text = "%PP"
        Me.Label250.UseCompatibleTextRendering = True
        '
        'Label251
        '
        Me.Label251.AutoSize = True
        Me.Label251.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label251.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label251.Location = New System.Drawing.Point(6, 174)
        Me.Label251.Name = "Label251"
        Me.Label251.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label251.Size = New System.Drawing.Size(44, 17)
        Me.Label251.TabIndex = 6
        Me.Label251.Text = "%SPSV"
        Me.Label251.UseCompatibleTextRendering = True
        '
        'Frame12
        '
        Me.Frame12.Controls.Add(Me.GroupBox23)
        Me.Frame12.Controls.Add(Me.GroupBox22)
        Me.Frame12.Controls.Add(Me.GroupBox21)
        Me.Frame12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame12.Location = New System.Drawing.Point(3, 322)
        Me.Frame12.Name = "Frame12"
        Me.Frame12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame12.Size = New System.Drawing.Size(385, 160)
        Me.Frame12.TabIndex = 4
        Me.Frame12.TabStop = False
        Me.Frame12.Text = "Bulls Eye Charts"
        Me.Frame12.UseCompatibleTextRendering = True
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.GroupBox19)
        Me.GroupBox23.Location = New System.Drawing.Point(285, 19)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(89, 135)
        Me.GroupBox23.TabIndex = 2
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Quantity"
        Me.GroupBox23.UseCompatibleTextRendering = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.chkQTYbecSVt)
        Me.GroupBox19.Controls.Add(Me.optQTYbecSVCVLate)
        Me.GroupBox19.Controls.Add(Me.optQTYbecSVCVEarly)
        Me.GroupBox19.Controls.Add(Me.optQTYbecSVCVDisable)
        Me.GroupBox19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox19.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox19.Size = New System.Drawing.Size(77, 111)
        Me.GroupBox19.TabIndex = 0
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "SV By QV"
        Me.GroupBox19.UseCompatibleTextRendering = True
        '
        'chkQTYbecSVt
        '
        Me.chkQTYbecSVt.AutoSize = True
        Me.chkQTYbecSVt.Location = New System.Drawing.Point(6, 91)
        Me.chkQTYbecSVt.Name = "chkQTYbecSVt"
        Me.chkQTYbecSVt.Size = New System.Drawing.Size(72, 18)
        Me.chkQTYbecSVt.TabIndex = 3
        Me.chkQTYbecSVt.Text = "Use SV(t)"
        Me.chkQTYbecSVt.UseCompatibleTextRendering = True
        Me.chkQTYbecSVt.UseVisualStyleBackColor = True
        '
        'optQTYbecSVCVLate
        '
        Me.optQTYbecSVCVLate.AutoSize = True
        Me.optQTYbecSVCVLate.Location = New System.Drawing.Point(6, 67)
        Me.optQTYbecSVCVLate.Name = "optQTYbecSVCVLate"
        Me.optQTYbecSVCVLate.Size = New System.Drawing.Size(44, 18)
        Me.optQTYbecSVCVLate.TabIndex = 2
        Me.optQTYbecSVCVLate.Text = "Late"
        Me.optQTYbecSVCVLate.UseCompatibleTextRendering = True
        Me.optQTYbecSVCVLate.UseVisualStyleBackColor = True
        '
        'optQTYbecSVCVEarly
        '
        Me.optQTYbecSVCVEarly.AutoSize = True
        Me.optQTYbecSVCVEarly.Location = New System.Drawing.Point(6, 43)
        Me.optQTYbecSVCVEarly.Name = "optQTYbecSVCVEarly"
        Me.optQTYbecSVCVEarly.Size = New System.Drawing.Size(48, 18)
        Me.optQTYbecSVCVEarly.TabIndex = 1
        Me.optQTYbecSVCVEarly.Text = "Early"
        Me.optQTYbecSVCVEarly.UseCompatibleTextRendering = True
        Me.optQTYbecSVCVEarly.UseVisualStyleBackColor = True
        '
        'optQTYbecSVCVDisable
        '
        Me.optQTYbecSVCVDisable.AutoSize = True
        Me.optQTYbecSVCVDisable.Checked = True
        Me.optQTYbecSVCVDisable.Location = New System.Drawing.Point(6, 19)
        Me.optQTYbecSVCVDisable.Name = "optQTYbecSVCVDisable"
        Me.optQTYbecSVCVDisable.Size = New System.Drawing.Size(66, 18)
        Me.optQTYbecSVCVDisable.TabIndex = 0
        Me.optQTYbecSVCVDisable.TabStop = True
        Me.optQTYbecSVCVDisable.Text = "Disabled"
        Me.optQTYbecSVCVDisable.UseCompatibleTextRendering = True
        Me.optQTYbecSVCVDisable.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.GroupBox18)
        Me.GroupBox22.Location = New System.Drawing.Point(189, 19)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(90, 135)
        Me.GroupBox22.TabIndex = 1
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Work"
        Me.GroupBox22.UseCompatibleTextRendering = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.chkWRKbecSVt)
        Me.GroupBox18.Controls.Add(Me.optWRKbecSVCVLate)
        Me.GroupBox18.Controls.Add(Me.optWRKbecSVCVEarly)
        Me.GroupBox18.Controls.Add(Me.optWRKbecSVCVDisable)
        Me.GroupBox18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox18.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox18.Size = New System.Drawing.Size(77, 110)
        Me.GroupBox18.TabIndex = 0
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "SV By WV"
        Me.GroupBox18.UseCompatibleTextRendering = True
        '
        'chkWRKbecSVt
        '
        Me.chkWRKbecSVt.AutoSize = True
        Me.chkWRKbecSVt.Location = New System.Drawing.Point(6, 91)
        Me.chkWRKbecSVt.Name = "chkWRKbecSVt"
        Me.chkWRKbecSVt.Size = New System.Drawing.Size(72, 18)
        Me.chkWRKbecSVt.TabIndex = 3
        Me.chkWRKbecSVt.Text = "Use SV(t)"
        Me.chkWRKbecSVt.UseCompatibleTextRendering = True
        Me.chkWRKbecSVt.UseVisualStyleBackColor = True
        '
        'optWRKbecSVCVLate
        '
        Me.optWRKbecSVCVLate.AutoSize = True
        Me.optWRKbecSVCVLate.Location = New System.Drawing.Point(6, 67)
        Me.optWRKbecSVCVLate.Name = "optWRKbecSVCVLate"
        Me.optWRKbecSVCVLate.Size = New System.Drawing.Size(44, 18)
        Me.optWRKbecSVCVLate.TabIndex = 2
        Me.optWRKbecSVCVLate.Text = "Late"
        Me.optWRKbecSVCVLate.UseCompatibleTextRendering = True
        Me.optWRKbecSVCVLate.UseVisualStyleBackColor = True
        '
        'optWRKbecSVCVEarly
        '
        Me.optWRKbecSVCVEarly.AutoSize = True
        Me.optWRKbecSVCVEarly.Location = New System.Drawing.Point(6, 43)
        Me.optWRKbecSVCVEarly.Name = "optWRKbecSVCVEarly"
        Me.optWRKbecSVCVEarly.Size = New System.Drawing.Size(48, 18)
        Me.optWRKbecSVCVEarly.TabIndex = 1
        Me.optWRKbecSVCVEarly.Text = "Early"
        Me.optWRKbecSVCVEarly.UseCompatibleTextRendering = True
        Me.optWRKbecSVCVEarly.UseVisualStyleBackColor = True
        '
        'optWRKbecSVCVDisable
        '
        Me.optWRKbecSVCVDisable.AutoSize = True
        Me.optWRKbecSVCVDisable.Checked = True
        Me.optWRKbecSVCVDisable.Location = New System.Drawing.Point(6, 19)
        Me.optWRKbecSVCVDisable.Name = "optWRKbecSVCVDisable"
        Me.optWRKbecSVCVDisable.Size = New System.Drawing.Size(66, 18)
        Me.optWRKbecSVCVDisable.TabIndex = 0
        Me.optWRKbecSVCVDisable.TabStop = True
        Me.optWRKbecSVCVDisable.Text = "Disabled"
        Me.optWRKbecSVCVDisable.UseCompatibleTextRendering = True
        Me.optWRKbecSVCVDisable.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Frame13)
        Me.GroupBox21.Controls.Add(Me.GroupBox20)
        Me.GroupBox21.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(177, 135)
        Me.GroupBox21.TabIndex = 0
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Cost"
        Me.GroupBox21.UseCompatibleTextRendering = True
        '
        'Frame13
        '
        Me.Frame13.Controls.Add(Me.chkCSTbecSVt)
        Me.Frame13.Controls.Add(Me.optCSTbecSVCVLate)
        Me.Frame13.Controls.Add(Me.optCSTbecSVCVEarly)
        Me.Frame13.Controls.Add(Me.optCSTbecSVCVDisable)
        Me.Frame13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame13.Location = New System.Drawing.Point(6, 19)
        Me.Frame13.Name = "Frame13"
        Me.Frame13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame13.Size = New System.Drawing.Size(78, 110)
        Me.Frame13.TabIndex = 0
        Me.Frame13.TabStop = False
        Me.Frame13.Text = "SV By CV"
        Me.Frame13.UseCompatibleTextRendering = True
        '
        'chkCSTbecSVt
        '
        Me.chkCSTbecSVt.AutoSize = True
        Me.chkCSTbecSVt.Location = New System.Drawing.Point(6, 91)
        Me.chkCSTbecSVt.Name = "chkCSTbecSVt"
        Me.chkCSTbecSVt.Size = New System.Drawing.Size(72, 18)
        Me.chkCSTbecSVt.TabIndex = 3
        Me.chkCSTbecSVt.Text = "Use SV(t)"
        Me.chkCSTbecSVt.UseCompatibleTextRendering = True
        Me.chkCSTbecSVt.UseVisualStyleBackColor = True
        '
        'optCSTbecSVCVLate
        '
        Me.optCSTbecSVCVLate.AutoSize = True
        Me.optCSTbecSVCVLate.Location = New System.Drawing.Point(6, 67)
        Me.optCSTbecSVCVLate.Name = "optCSTbecSVCVLate"
        Me.optCSTbecSVCVLate.Size = New System.Drawing.Size(44, 18)
        Me.optCSTbecSVCVLate.TabIndex = 2
        Me.optCSTbecSVCVLate.Text = "Late"
        Me.optCSTbecSVCVLate.UseCompatibleTextRendering = True
        Me.optCSTbecSVCVLate.UseVisualStyleBackColor = True
        '
        'optCSTbecSVCVEarly
        '
        Me.optCSTbecSVCVEarly.AutoSize = True
        Me.optCSTbecSVCVEarly.Checked = True
        Me.optCSTbecSVCVEarly.Location = New System.Drawing.Point(6, 43)
        Me.optCSTbecSVCVEarly.Name = "optCSTbecSVCVEarly"
        Me.optCSTbecSVCVEarly.Size = New System.Drawing.Size(48, 18)
        Me.optCSTbecSVCVEarly.TabIndex = 1
        Me.optCSTbecSVCVEarly.TabStop = True
        Me.optCSTbecSVCVEarly.Text = "Early"
        Me.optCSTbecSVCVEarly.UseCompatibleTextRendering = True
        Me.optCSTbecSVCVEarly.UseVisualStyleBackColor = True
        '
        'optCSTbecSVCVDisable
        '
        Me.optCSTbecSVCVDisable.AutoSize = True
        Me.optCSTbecSVCVDisable.Location = New System.Drawing.Point(6, 19)
        Me.optCSTbecSVCVDisable.Name = "optCSTbecSVCVDisable"
        Me.optCSTbecSVCVDisable.Size = New System.Drawing.Size(66, 18)
        Me.optCSTbecSVCVDisable.TabIndex = 0
        Me.optCSTbecSVCVDisable.Text = "Disabled"
        Me.optCSTbecSVCVDisable.UseCompatibleTextRendering = True
        Me.optCSTbecSVCVDisable.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.optSPbecSVCVLate)
        Me.GroupBox20.Controls.Add(Me.optSPbecSVCVEarly)
        Me.GroupBox20.Controls.Add(Me.optSPbecSVCVDisable)
        Me.GroupBox20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox20.Location = New System.Drawing.Point(90, 19)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox20.Size = New System.Drawing.Size(78, 110)
        Me.GroupBox20.TabIndex = 1
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "PP By P"
        Me.GroupBox20.UseCompatibleTextRendering = True
        '
        'optSPbecSVCVLate
        '
        Me.optSPbecSVCVLate.AutoSize = True
        Me.optSPbecSVCVLate.Location = New System.Drawing.Point(6, 67)
        Me.optSPbecSVCVLate.Name = "optSPbecSVCVLate"
        Me.optSPbecSVCVLate.Size = New System.Drawing.Size(44, 18)
        Me.optSPbecSVCVLate.TabIndex = 2
        Me.optSPbecSVCVLate.Text = "Late"
        Me.optSPbecSVCVLate.UseCompatibleTextRendering = True
        Me.optSPbecSVCVLate.UseVisualStyleBackColor = True
        '
        'optSPbecSVCVEarly
        '
        Me.optSPbecSVCVEarly.AutoSize = True
        Me.optSPbecSVCVEarly.Location = New System.Drawing.Point(6, 43)
        Me.optSPbecSVCVEarly.Name = "optSPbecSVCVEarly"
        Me.optSPbecSVCVEarly.Size = New System.Drawing.Size(48, 18)
        Me.optSPbecSVCVEarly.TabIndex = 1
        Me.optSPbecSVCVEarly.Text = "Early"
        Me.optSPbecSVCVEarly.UseCompatibleTextRendering = True
        Me.optSPbecSVCVEarly.UseVisualStyleBackColor = True
        '
        'optSPbecSVCVDisable
        '
        Me.optSPbecSVCVDisable.AutoSize = True
        Me.optSPbecSVCVDisable.Checked = True
        Me.optSPbecSVCVDisable.Location = New System.Drawing.Point(6, 19)
        Me.optSPbecSVCVDisable.Name = "optSPbecSVCVDisable"
        Me.optSPbecSVCVDisable.Size = New System.Drawing.Size(66, 18)
        Me.optSPbecSVCVDisable.TabIndex = 0
        Me.optSPbecSVCVDisable.TabStop = True
        Me.optSPbecSVCVDisable.Text = "Disabled"
        Me.optSPbecSVCVDisable.UseCompatibleTextRendering = True
        Me.optSPbecSVCVDisable.UseVisualStyleBackColor = True
        '
        'Frame20
        '
        Me.Frame20.Controls.Add(Me.Frame21)
        Me.Frame20.Controls.Add(Me.Frame22)
        Me.Frame20.Controls.Add(Me.Frame23)
        Me.Frame20.Controls.Add(Me.Label27)
        Me.Frame20.Controls.Add(Me.Label264)
        Me.Frame20.Controls.Add(Me.Label265)
        Me.Frame20.Controls.Add(Me.Label266)
        Me.Frame20.Controls.Add(Me.Label267)
        Me.Frame20.Controls.Add(Me.Label29)
        Me.Frame20.Controls.Add(Me.Label28)
        Me.Frame20.Controls.Add(Me.Label268)
        Me.Frame20.Controls.Add(Me.Label269)
        Me.Frame20.Controls.Add(Me.Label270)
        Me.Frame20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame20.Location = New System.Drawing.Point(394, 25)
        Me.Frame20.Name = "Frame20"
        Me.Frame20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame20.Size = New System.Drawing.Size(353, 263)
        Me.Frame20.TabIndex = 2
        Me.Frame20.TabStop = False
        Me.Frame20.Text = "Performance Indices Graphs"
        Me.Frame20.UseCompatibleTextRendering = True
        '
        'Frame21
        '
        Me.Frame21.Controls.Add(Me.chkCSTvaiTSPIPDL)
        Me.Frame21.Controls.Add(Me.chkCSTvaiTCPIBACL)
        Me.Frame21.Controls.Add(Me.chkCSTvaiTSPIPDE)
        Me.Frame21.Controls.Add(Me.chkCSTvaiTSPIEDE)
        Me.Frame21.Controls.Add(Me.chkCSTvaiTCPIBACE)
        Me.Frame21.Controls.Add(Me.chkCSTvaiTSPIEDL)
        Me.Frame21.Controls.Add(Me.chkCSTvaiTCPIEACE)
        Me.Frame21.Controls.Add(Me.chkCSTvaiTCPIEACL)
        Me.Frame21.Controls.Add(Me.Label256)
        Me.Frame21.Controls.Add(Me.Label257)
        Me.Frame21.Controls.Add(Me.chkCSTvaiSPIE)
        Me.Frame21.Controls.Add(Me.chkCSTvaiSPIL)
        Me.Frame21.Controls.Add(Me.chkCSTvaiCPIE)
        Me.Frame21.Controls.Add(Me.chkCSTvaiCPIL)
        Me.Frame21.Controls.Add(Me.chkCSTvaiSPItE)
        Me.Frame21.Controls.Add(Me.chkCSTvaiSRIE)
        Me.Frame21.Controls.Add(Me.chkCSTvaiSPItL)
        Me.Frame21.Controls.Add(Me.chkCSTvaiSRIL)
        Me.Frame21.Controls.Add(Me.chkSPvaiPPIE)
        Me.Frame21.Controls.Add(Me.chkspvaiSPSPIE)
        Me.Frame21.Controls.Add(Me.chkSPvaiSPSPIL)
        Me.Frame21.Controls.Add(Me.chkSPvaiPPIL)
        Me.Frame21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame21.Location = New System.Drawing.Point(85, 19)
        Me.Frame21.Name = "Frame21"
        Me.Frame21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame21.Size = New System.Drawing.Size(75, 240)
        Me.Frame21.TabIndex = 10
        Me.Frame21.TabStop = False
        Me.Frame21.Text = "Cost"
        Me.Frame21.UseCompatibleTextRendering = True
        '
        'chkCSTvaiTSPIPDL
        '
        Me.chkCSTvaiTSPIPDL.AutoSize = True
        Me.chkCSTvaiTSPIPDL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiTSPIPDL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiTSPIPDL.Location = New System.Drawing.Point(49, 196)
        Me.chkCSTvaiTSPIPDL.Name = "chkCSTvaiTSPIPDL"
        Me.chkCSTvaiTSPIPDL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiTSPIPDL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiTSPIPDL.TabIndex = 19
        Me.chkCSTvaiTSPIPDL.UseCompatibleTextRendering = True
        '
        'chkCSTvaiTCPIBACL
        '
        Me.chkCSTvaiTCPIBACL.AutoSize = True
        Me.chkCSTvaiTCPIBACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiTCPIBACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiTCPIBACL.Location = New System.Drawing.Point(49, 156)
        Me.chkCSTvaiTCPIBACL.Name = "chkCSTvaiTCPIBACL"
        Me.chkCSTvaiTCPIBACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiTCPIBACL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiTCPIBACL.TabIndex = 15
        Me.chkCSTvaiTCPIBACL.UseCompatibleTextRendering = True
        '
        'chkCSTvaiTSPIPDE
        '
        Me.chkCSTvaiTSPIPDE.AutoSize = True
        Me.chkCSTvaiTSPIPDE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiTSPIPDE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiTSPIPDE.Location = New System.Drawing.Point(17, 196)
        Me.chkCSTvaiTSPIPDE.Name = "chkCSTvaiTSPIPDE"
        Me.chkCSTvaiTSPIPDE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiTSPIPDE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiTSPIPDE.TabIndex = 18
        Me.chkCSTvaiTSPIPDE.UseCompatibleTextRendering = True
        '
        'chkCSTvaiTSPIEDE
        '
        Me.chkCSTvaiTSPIEDE.AutoSize = True
        Me.chkCSTvaiTSPIEDE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiTSPIEDE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiTSPIEDE.Location = New System.Drawing.Point(17, 216)
        Me.chkCSTvaiTSPIEDE.Name = "chkCSTvaiTSPIEDE"
        Me.chkCSTvaiTSPIEDE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiTSPIEDE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiTSPIEDE.TabIndex = 20
        Me.chkCSTvaiTSPIEDE.UseCompatibleTextRendering = True
        '
        'chkCSTvaiTCPIBACE
        '
        Me.chkCSTvaiTCPIBACE.AutoSize = True
        Me.chkCSTvaiTCPIBACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiTCPIBACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiTCPIBACE.Location = New System.Drawing.Point(17, 156)
        Me.chkCSTvaiTCPIBACE.Name = "chkCSTvaiTCPIBACE"
        Me.chkCSTvaiTCPIBACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiTCPIBACE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiTCPIBACE.TabIndex = 14
        Me.chkCSTvaiTCPIBACE.UseCompatibleTextRendering = True
        '
        'chkCSTvaiTSPIEDL
        '
        Me.chkCSTvaiTSPIEDL.AutoSize = True
        Me.chkCSTvaiTSPIEDL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiTSPIEDL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiTSPIEDL.Location = New System.Drawing.Point(49, 216)
        Me.chkCSTvaiTSPIEDL.Name = "chkCSTvaiTSPIEDL"
        Me.chkCSTvaiTSPIEDL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiTSPIEDL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiTSPIEDL.TabIndex = 21
        Me.chkCSTvaiTSPIEDL.UseCompatibleTextRendering = True
        '
        'chkCSTvaiTCPIEACE
        '
        Me.chkCSTvaiTCPIEACE.AutoSize = True
        Me.chkCSTvaiTCPIEACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiTCPIEACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiTCPIEACE.Location = New System.Drawing.Point(17, 176)
        Me.chkCSTvaiTCPIEACE.Name = "chkCSTvaiTCPIEACE"
        Me.chkCSTvaiTCPIEACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiTCPIEACE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiTCPIEACE.TabIndex = 16
        Me.chkCSTvaiTCPIEACE.UseCompatibleTextRendering = True
        '
        'chkCSTvaiTCPIEACL
        '
        Me.chkCSTvaiTCPIEACL.AutoSize = True
        Me.chkCSTvaiTCPIEACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiTCPIEACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiTCPIEACL.Location = New System.Drawing.Point(49, 176)
        Me.chkCSTvaiTCPIEACL.Name = "chkCSTvaiTCPIEACL"
        Me.chkCSTvaiTCPIEACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiTCPIEACL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiTCPIEACL.TabIndex = 17
        Me.chkCSTvaiTCPIEACL.UseCompatibleTextRendering = True
        '
        'Label256
        '
        Me.Label256.AutoSize = True
        Me.Label256.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label256.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label256.Location = New System.Drawing.Point(6, 16)
        Me.Label256.Name = "Label256"
        Me.Label256.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label256.Size = New System.Drawing.Size(30, 17)
        Me.Label256.TabIndex = 0
        Me.Label256.Text = "Early"
        Me.Label256.UseCompatibleTextRendering = True
        '
        'Label257
        '
        Me.Label257.AutoSize = True
        Me.Label257.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label257.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label257.Location = New System.Drawing.Point(42, 16)
        Me.Label257.Name = "Label257"
        Me.Label257.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label257.Size = New System.Drawing.Size(26, 17)
        Me.Label257.TabIndex = 1
        Me.Label257.Text = "Late"
        Me.Label257.UseCompatibleTextRendering = True
        '
        'chkCSTvaiSPIE
        '
        Me.chkCSTvaiSPIE.AutoSize = True
        Me.chkCSTvaiSPIE.Checked = True
        Me.chkCSTvaiSPIE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTvaiSPIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiSPIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiSPIE.Location = New System.Drawing.Point(17, 36)
        Me.chkCSTvaiSPIE.Name = "chkCSTvaiSPIE"
        Me.chkCSTvaiSPIE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiSPIE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiSPIE.TabIndex = 2
        Me.chkCSTvaiSPIE.UseCompatibleTextRendering = True
        '
        'chkCSTvaiSPIL
        '
        Me.chkCSTvaiSPIL.AutoSize = True
        Me.chkCSTvaiSPIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiSPIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiSPIL.Location = New System.Drawing.Point(49, 36)
        Me.chkCSTvaiSPIL.Name = "chkCSTvaiSPIL"
        Me.chkCSTvaiSPIL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiSPIL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiSPIL.TabIndex = 3
        Me.chkCSTvaiSPIL.UseCompatibleTextRendering = True
        '
        'chkCSTvaiCPIE
        '
        Me.chkCSTvaiCPIE.AutoSize = True
        Me.chkCSTvaiCPIE.Checked = True
        Me.chkCSTvaiCPIE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTvaiCPIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiCPIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiCPIE.Location = New System.Drawing.Point(17, 76)
        Me.chkCSTvaiCPIE.Name = "chkCSTvaiCPIE"
        Me.chkCSTvaiCPIE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiCPIE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiCPIE.TabIndex = 6
        Me.chkCSTvaiCPIE.UseCompatibleTextRendering = True
        '
        'chkCSTvaiCPIL
        '
        Me.chkCSTvaiCPIL.AutoSize = True
        Me.chkCSTvaiCPIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiCPIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiCPIL.Location = New System.Drawing.Point(49, 76)
        Me.chkCSTvaiCPIL.Name = "chkCSTvaiCPIL"
        Me.chkCSTvaiCPIL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiCPIL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiCPIL.TabIndex = 7
        Me.chkCSTvaiCPIL.UseCompatibleTextRendering = True
        '
        'chkCSTvaiSPItE
        '
        Me.chkCSTvaiSPItE.AutoSize = True
        Me.chkCSTvaiSPItE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiSPItE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiSPItE.Location = New System.Drawing.Point(17, 56)
        Me.chkCSTvaiSPItE.Name = "chkCSTvaiSPItE"
        Me.chkCSTvaiSPItE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiSPItE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiSPItE.TabIndex = 4
        Me.chkCSTvaiSPItE.UseCompatibleTextRendering = True
        '
        'chkCSTvaiSRIE
        '
        Me.chkCSTvaiSRIE.AutoSize = True
        Me.chkCSTvaiSRIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiSRIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiSRIE.Location = New System.Drawing.Point(17, 96)
        Me.chkCSTvaiSRIE.Name = "chkCSTvaiSRIE"
        Me.chkCSTvaiSRIE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiSRIE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiSRIE.TabIndex = 8
        Me.chkCSTvaiSRIE.UseCompatibleTextRendering = True
        '
        'chkCSTvaiSPItL
        '
        Me.chkCSTvaiSPItL.AutoSize = True
        Me.chkCSTvaiSPItL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiSPItL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiSPItL.Location = New System.Drawing.Point(49, 56)
        Me.chkCSTvaiSPItL.Name = "chkCSTvaiSPItL"
        Me.chkCSTvaiSPItL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiSPItL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiSPItL.TabIndex = 5
        Me.chkCSTvaiSPItL.UseCompatibleTextRendering = True
        '
        'chkCSTvaiSRIL
        '
        Me.chkCSTvaiSRIL.AutoSize = True
        Me.chkCSTvaiSRIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiSRIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiSRIL.Location = New System.Drawing.Point(49, 96)
        Me.chkCSTvaiSRIL.Name = "chkCSTvaiSRIL"
        Me.chkCSTvaiSRIL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiSRIL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiSRIL.TabIndex = 9
        Me.chkCSTvaiSRIL.UseCompatibleTextRendering = True
        '
        'chkSPvaiPPIE
        '
        Me.chkSPvaiPPIE.AutoSize = True
        Me.chkSPvaiPPIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPvaiPPIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPvaiPPIE.Location = New System.Drawing.Point(17, 136)
        Me.chkSPvaiPPIE.Name = "chkSPvaiPPIE"
        Me.chkSPvaiPPIE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPvaiPPIE.Size = New System.Drawing.Size(15, 14)
        Me.chkSPvaiPPIE.TabIndex = 12
        Me.chkSPvaiPPIE.UseCompatibleTextRendering = True
        '
        'chkspvaiSPSPIE
        '
        Me.chkspvaiSPSPIE.AutoSize = True
        Me.chkspvaiSPSPIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkspvaiSPSPIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkspvaiSPSPIE.Location = New System.Drawing.Point(17, 116)
        Me.chkspvaiSPSPIE.Name = "chkspvaiSPSPIE"
        Me.chkspvaiSPSPIE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkspvaiSPSPIE.Size = New System.Drawing.Size(15, 14)
        Me.chkspvaiSPSPIE.TabIndex = 10
        Me.chkspvaiSPSPIE.UseCompatibleTextRendering = True
        '
        'chkSPvaiSPSPIL
        '
        Me.chkSPvaiSPSPIL.AutoSize = True
        Me.chkSPvaiSPSPIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPvaiSPSPIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPvaiSPSPIL.Location = New System.Drawing.Point(49, 116)
        Me.chkSPvaiSPSPIL.Name = "chkSPvaiSPSPIL"
        Me.chkSPvaiSPSPIL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPvaiSPSPIL.Size = New System.Drawing.Size(15, 14)
        Me.chkSPvaiSPSPIL.TabIndex = 11
        Me.chkSPvaiSPSPIL.UseCompatibleTextRendering = True
        '
        'chkSPvaiPPIL
        '
        Me.chkSPvaiPPIL.AutoSize = True
        Me.chkSPvaiPPIL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPvaiPPIL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPvaiPPIL.Location = New System.Drawing.Point(49, 136)
        Me.chkSPvaiPPIL.Name = "chkSPvaiPPIL"
        Me.chkSPvaiPPIL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPvaiPPIL.Size = New System.Drawing.Size(15, 14)
        Me.chkSPvaiPPIL.TabIndex = 13
        Me.chkSPvaiPPIL.UseCompatibleTextRendering = True
        '
        'Frame22
        '
        Me.Frame22.Controls.Add(Me.Label258)
        Me.Frame22.Controls.Add(Me.Label259)
        Me.Frame22.Controls.Add(Me.chkWRKvaiSPItE)
        Me.Frame22.Controls.Add(Me.chkWRKvaiSPIE)
        Me.Frame22.Controls.Add(Me.chkWRKvaiSPItL)
        Me.Frame22.Controls.Add(Me.chkWRKvaiSPIL)
        Me.Frame22.Controls.Add(Me.chkWRKvaiCPIE)
        Me.Frame22.Controls.Add(Me.chkWRKvaiCPIL)
        Me.Frame22.Controls.Add(Me.chkWRKvaiSRIE)
        Me.Frame22.Controls.Add(Me.chkWRKvaiSRIL)
        Me.Frame22.Controls.Add(Me.chkWRKvaiTSPIPDE)
        Me.Frame22.Controls.Add(Me.chkWRKvaiTSPIPDL)
        Me.Frame22.Controls.Add(Me.chkWRKvaiTCPIBACE)
        Me.Frame22.Controls.Add(Me.chkWRKvaiTSPIEDE)
        Me.Frame22.Controls.Add(Me.chkWRKvaiTCPIBACL)
        Me.Frame22.Controls.Add(Me.chkWRKvaiTSPIEDL)
        Me.Frame22.Controls.Add(Me.chkWRKvaiTCPIEACE)
        Me.Frame22.Controls.Add(Me.chkWRKvaiTCPIEACL)
        Me.Frame22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame22.Location = New System.Drawing.Point(166, 19)
        Me.Frame22.Name = "Frame22"
        Me.Frame22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame22.Size = New System.Drawing.Size(75, 240)
        Me.Frame22.TabIndex = 11
        Me.Frame22.TabStop = False
        Me.Frame22.Text = "Work"
        Me.Frame22.UseCompatibleTextRendering = True
        '
        'Label258
        '
        Me.Label258.AutoSize = True
        Me.Label258.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label258.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label258.Location = New System.Drawing.Point(6, 16)
        Me.Label258.Name = "Label258"
        Me.Label258.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label258.Size = New System.Drawing.Size(30, 17)
        Me.Label258.TabIndex = 0
        Me.Label258.Text = "Early"
        Me.Label258.UseCompatibleTextRendering = True
        '
        'Label259
        '
        Me.Label259.AutoSize = True
        Me.Label259.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label259.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label259.Location = New System.Drawing.Point(42, 16)
        Me.Label259.Name = "Label259"
        Me.Label259.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label259.Size = New System.Drawing.Size(26, 17)
        Me.Label259.TabIndex = 1
        Me.Label259.Text = "Late"
        Me.Label259.UseCompatibleTextRendering = True
        '
        'chkWRKvaiSPItE
        '
        Me.chkWRKvaiSPItE.AutoSize = True
        Me.chkWRKvaiSPItE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKvaiSPItE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKvaiSPItE.Location = New System.Drawing.Point(15, 56)
        Me.chkWRKvaiSPItE.Name = "chkWRKvaiSPItE"
        Me.chkWRKvaiSPItE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKvaiSPItE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKvaiSPItE.TabIndex = 4
        Me.chkWRKvaiSPItE.UseCompatibleTextRendering = True
        '
        'chkWRKvaiSPIE
        '
        Me.chkWRKvaiSPIE.AutoSize = True
        Me.chkWRKvaiSPIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKvaiSPIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKvaiSPIE.Location = New System.Drawing.Point(15, 36)
        Me.chkWRKvaiSPIE.Name = "chkWRKvaiSPIE"
        Me.chkWRKvaiSPIE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKvaiSPIE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKvaiSPIE.TabIndex = 2
        Me.chkWRKvaiSPIE.UseCompatibleTextRendering = True
        '
        'chkWRKvaiSPItL
        '
        Me.chkWRKvaiSPItL.AutoSize = True
        Me.chkWRKvaiSPItL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKvaiSPItL.ForeColor = System.Drawing.SystemColors.ControlText
    End Sub

End Class
