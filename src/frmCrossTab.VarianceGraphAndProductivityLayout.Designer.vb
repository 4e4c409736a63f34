Partial Class frmCrossTab
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        Me.chkWRKvaiSVtE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKvaiSVtE.Location = New System.Drawing.Point(12, 76)
        Me.chkWRKvaiSVtE.Name = "chkWRKvaiSVtE"
        Me.chkWRKvaiSVtE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKvaiSVtE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKvaiSVtE.TabIndex = 4
        Me.chkWRKvaiSVtE.UseCompatibleTextRendering = True
        Me.chkWRKvaiSVtE.UseVisualStyleBackColor = True
        '
        'chkWRKvaiSVtL
        '
        Me.chkWRKvaiSVtL.AutoSize = True
        Me.chkWRKvaiSVtL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKvaiSVtL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKvaiSVtL.Location = New System.Drawing.Point(44, 76)
        Me.chkWRKvaiSVtL.Name = "chkWRKvaiSVtL"
        Me.chkWRKvaiSVtL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKvaiSVtL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKvaiSVtL.TabIndex = 5
        Me.chkWRKvaiSVtL.UseCompatibleTextRendering = True
        Me.chkWRKvaiSVtL.UseVisualStyleBackColor = True
        '
        'chkWRKvaiSV2E
        '
        Me.chkWRKvaiSV2E.AutoSize = True
        Me.chkWRKvaiSV2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKvaiSV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKvaiSV2E.Location = New System.Drawing.Point(12, 55)
        Me.chkWRKvaiSV2E.Name = "chkWRKvaiSV2E"
        Me.chkWRKvaiSV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKvaiSV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKvaiSV2E.TabIndex = 2
        Me.chkWRKvaiSV2E.UseCompatibleTextRendering = True
        Me.chkWRKvaiSV2E.UseVisualStyleBackColor = True
        '
        'chkWRKvaiSV2L
        '
        Me.chkWRKvaiSV2L.AutoSize = True
        Me.chkWRKvaiSV2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKvaiSV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKvaiSV2L.Location = New System.Drawing.Point(44, 55)
        Me.chkWRKvaiSV2L.Name = "chkWRKvaiSV2L"
        Me.chkWRKvaiSV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKvaiSV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKvaiSV2L.TabIndex = 3
        Me.chkWRKvaiSV2L.UseCompatibleTextRendering = True
        Me.chkWRKvaiSV2L.UseVisualStyleBackColor = True
        '
        'chkWRKvaiSVE
        '
        Me.chkWRKvaiSVE.AutoSize = True
        Me.chkWRKvaiSVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKvaiSVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKvaiSVE.Location = New System.Drawing.Point(12, 36)
        Me.chkWRKvaiSVE.Name = "chkWRKvaiSVE"
        Me.chkWRKvaiSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKvaiSVE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKvaiSVE.TabIndex = 2
        Me.chkWRKvaiSVE.UseCompatibleTextRendering = True
        Me.chkWRKvaiSVE.UseVisualStyleBackColor = True
        '
        'chkWRKvaiSVL
        '
        Me.chkWRKvaiSVL.AutoSize = True
        Me.chkWRKvaiSVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKvaiSVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKvaiSVL.Location = New System.Drawing.Point(44, 36)
        Me.chkWRKvaiSVL.Name = "chkWRKvaiSVL"
        Me.chkWRKvaiSVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKvaiSVL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKvaiSVL.TabIndex = 3
        Me.chkWRKvaiSVL.UseCompatibleTextRendering = True
        Me.chkWRKvaiSVL.UseVisualStyleBackColor = True
        '
        'chkWRKvaiCV2E
        '
        Me.chkWRKvaiCV2E.AutoSize = True
        Me.chkWRKvaiCV2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKvaiCV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKvaiCV2E.Location = New System.Drawing.Point(12, 116)
        Me.chkWRKvaiCV2E.Name = "chkWRKvaiCV2E"
        Me.chkWRKvaiCV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKvaiCV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKvaiCV2E.TabIndex = 6
        Me.chkWRKvaiCV2E.UseCompatibleTextRendering = True
        Me.chkWRKvaiCV2E.UseVisualStyleBackColor = True
        '
        'chkWRKvaiCV2L
        '
        Me.chkWRKvaiCV2L.AutoSize = True
        Me.chkWRKvaiCV2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKvaiCV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKvaiCV2L.Location = New System.Drawing.Point(44, 116)
        Me.chkWRKvaiCV2L.Name = "chkWRKvaiCV2L"
        Me.chkWRKvaiCV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKvaiCV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKvaiCV2L.TabIndex = 7
        Me.chkWRKvaiCV2L.UseCompatibleTextRendering = True
        Me.chkWRKvaiCV2L.UseVisualStyleBackColor = True
        '
        'chkWRKvaiCVE
        '
        Me.chkWRKvaiCVE.AutoSize = True
        Me.chkWRKvaiCVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKvaiCVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKvaiCVE.Location = New System.Drawing.Point(12, 96)
        Me.chkWRKvaiCVE.Name = "chkWRKvaiCVE"
        Me.chkWRKvaiCVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKvaiCVE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKvaiCVE.TabIndex = 6
        Me.chkWRKvaiCVE.UseCompatibleTextRendering = True
        Me.chkWRKvaiCVE.UseVisualStyleBackColor = True
        '
        'chkWRKvaiCVL
        '
        Me.chkWRKvaiCVL.AutoSize = True
        Me.chkWRKvaiCVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKvaiCVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKvaiCVL.Location = New System.Drawing.Point(44, 96)
        Me.chkWRKvaiCVL.Name = "chkWRKvaiCVL"
        Me.chkWRKvaiCVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKvaiCVL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKvaiCVL.TabIndex = 7
        Me.chkWRKvaiCVL.UseCompatibleTextRendering = True
        Me.chkWRKvaiCVL.UseVisualStyleBackColor = True
        '
        'Frame19
        '
        Me.Frame19.Controls.Add(Me.chkQTYvaiSPV2E)
        Me.Frame19.Controls.Add(Me.chkQTYvaiSPVE)
        Me.Frame19.Controls.Add(Me.chkQTYvaiSPV2L)
        Me.Frame19.Controls.Add(Me.chkQTYvaiSPVL)
        Me.Frame19.Controls.Add(Me.Label232)
        Me.Frame19.Controls.Add(Me.Label233)
        Me.Frame19.Controls.Add(Me.chkQTYvaiSVtE)
        Me.Frame19.Controls.Add(Me.chkQTYvaiSVtL)
        Me.Frame19.Controls.Add(Me.chkQTYvaiSV2E)
        Me.Frame19.Controls.Add(Me.chkQTYvaiSV2L)
        Me.Frame19.Controls.Add(Me.chkQTYvaiSVE)
        Me.Frame19.Controls.Add(Me.chkQTYvaiSVL)
        Me.Frame19.Controls.Add(Me.chkQTYvaiCV2L)
        Me.Frame19.Controls.Add(Me.chkQTYvaiCVL)
        Me.Frame19.Controls.Add(Me.chkQTYvaiCV2E)
        Me.Frame19.Controls.Add(Me.chkQTYvaiCVE)
        Me.Frame19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame19.Location = New System.Drawing.Point(280, 19)
        Me.Frame19.Name = "Frame19"
        Me.Frame19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame19.Size = New System.Drawing.Size(76, 262)
        Me.Frame19.TabIndex = 10
        Me.Frame19.TabStop = False
        Me.Frame19.Text = "Quantity"
        Me.Frame19.UseCompatibleTextRendering = True
        '
        'chkQTYvaiSPV2E
        '
        Me.chkQTYvaiSPV2E.AutoSize = True
        Me.chkQTYvaiSPV2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYvaiSPV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYvaiSPV2E.Location = New System.Drawing.Point(15, 156)
        Me.chkQTYvaiSPV2E.Name = "chkQTYvaiSPV2E"
        Me.chkQTYvaiSPV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYvaiSPV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYvaiSPV2E.TabIndex = 8
        Me.chkQTYvaiSPV2E.UseCompatibleTextRendering = True
        Me.chkQTYvaiSPV2E.UseVisualStyleBackColor = True
        '
        'chkQTYvaiSPVE
        '
        Me.chkQTYvaiSPVE.AutoSize = True
        Me.chkQTYvaiSPVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYvaiSPVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYvaiSPVE.Location = New System.Drawing.Point(15, 136)
        Me.chkQTYvaiSPVE.Name = "chkQTYvaiSPVE"
        Me.chkQTYvaiSPVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYvaiSPVE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYvaiSPVE.TabIndex = 8
        Me.chkQTYvaiSPVE.UseCompatibleTextRendering = True
        Me.chkQTYvaiSPVE.UseVisualStyleBackColor = True
        '
        'chkQTYvaiSPV2L
        '
        Me.chkQTYvaiSPV2L.AutoSize = True
        Me.chkQTYvaiSPV2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYvaiSPV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYvaiSPV2L.Location = New System.Drawing.Point(48, 156)
        Me.chkQTYvaiSPV2L.Name = "chkQTYvaiSPV2L"
        Me.chkQTYvaiSPV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYvaiSPV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYvaiSPV2L.TabIndex = 9
        Me.chkQTYvaiSPV2L.UseCompatibleTextRendering = True
        Me.chkQTYvaiSPV2L.UseVisualStyleBackColor = True
        '
        'chkQTYvaiSPVL
        '
        Me.chkQTYvaiSPVL.AutoSize = True
        Me.chkQTYvaiSPVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYvaiSPVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYvaiSPVL.Location = New System.Drawing.Point(48, 136)
        Me.chkQTYvaiSPVL.Name = "chkQTYvaiSPVL"
        Me.chkQTYvaiSPVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYvaiSPVL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYvaiSPVL.TabIndex = 9
        Me.chkQTYvaiSPVL.UseCompatibleTextRendering = True
        Me.chkQTYvaiSPVL.UseVisualStyleBackColor = True
        '
        'Label232
        '
        Me.Label232.AutoSize = True
        Me.Label232.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label232.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label232.Location = New System.Drawing.Point(6, 16)
        Me.Label232.Name = "Label232"
        Me.Label232.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label232.Size = New System.Drawing.Size(30, 17)
        Me.Label232.TabIndex = 0
        Me.Label232.Text = "Early"
        Me.Label232.UseCompatibleTextRendering = True
        '
        'Label233
        '
        Me.Label233.AutoSize = True
        Me.Label233.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label233.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label233.Location = New System.Drawing.Point(42, 16)
        Me.Label233.Name = "Label233"
        Me.Label233.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label233.Size = New System.Drawing.Size(26, 17)
        Me.Label233.TabIndex = 1
        Me.Label233.Text = "Late"
        Me.Label233.UseCompatibleTextRendering = True
        '
        'chkQTYvaiSVtE
        '
        Me.chkQTYvaiSVtE.AutoSize = True
        Me.chkQTYvaiSVtE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYvaiSVtE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYvaiSVtE.Location = New System.Drawing.Point(15, 76)
        Me.chkQTYvaiSVtE.Name = "chkQTYvaiSVtE"
        Me.chkQTYvaiSVtE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYvaiSVtE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYvaiSVtE.TabIndex = 4
        Me.chkQTYvaiSVtE.UseCompatibleTextRendering = True
        Me.chkQTYvaiSVtE.UseVisualStyleBackColor = True
        '
        'chkQTYvaiSVtL
        '
        Me.chkQTYvaiSVtL.AutoSize = True
        Me.chkQTYvaiSVtL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYvaiSVtL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYvaiSVtL.Location = New System.Drawing.Point(48, 76)
        Me.chkQTYvaiSVtL.Name = "chkQTYvaiSVtL"
        Me.chkQTYvaiSVtL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYvaiSVtL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYvaiSVtL.TabIndex = 5
        Me.chkQTYvaiSVtL.UseCompatibleTextRendering = True
        Me.chkQTYvaiSVtL.UseVisualStyleBackColor = True
        '
        'chkQTYvaiSV2E
        '
        Me.chkQTYvaiSV2E.AutoSize = True
        Me.chkQTYvaiSV2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYvaiSV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYvaiSV2E.Location = New System.Drawing.Point(15, 56)
        Me.chkQTYvaiSV2E.Name = "chkQTYvaiSV2E"
        Me.chkQTYvaiSV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYvaiSV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYvaiSV2E.TabIndex = 2
        Me.chkQTYvaiSV2E.UseCompatibleTextRendering = True
        Me.chkQTYvaiSV2E.UseVisualStyleBackColor = True
        '
        'chkQTYvaiSV2L
        '
        Me.chkQTYvaiSV2L.AutoSize = True
        Me.chkQTYvaiSV2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYvaiSV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYvaiSV2L.Location = New System.Drawing.Point(48, 56)
        Me.chkQTYvaiSV2L.Name = "chkQTYvaiSV2L"
        Me.chkQTYvaiSV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYvaiSV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYvaiSV2L.TabIndex = 3
        Me.chkQTYvaiSV2L.UseCompatibleTextRendering = True
        Me.chkQTYvaiSV2L.UseVisualStyleBackColor = True
        '
        'chkQTYvaiSVE
        '
        Me.chkQTYvaiSVE.AutoSize = True
        Me.chkQTYvaiSVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYvaiSVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYvaiSVE.Location = New System.Drawing.Point(15, 36)
        Me.chkQTYvaiSVE.Name = "chkQTYvaiSVE"
        Me.chkQTYvaiSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYvaiSVE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYvaiSVE.TabIndex = 2
        Me.chkQTYvaiSVE.UseCompatibleTextRendering = True
        Me.chkQTYvaiSVE.UseVisualStyleBackColor = True
        '
        'chkQTYvaiSVL
        '
        Me.chkQTYvaiSVL.AutoSize = True
        Me.chkQTYvaiSVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYvaiSVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYvaiSVL.Location = New System.Drawing.Point(48, 36)
        Me.chkQTYvaiSVL.Name = "chkQTYvaiSVL"
        Me.chkQTYvaiSVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYvaiSVL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYvaiSVL.TabIndex = 3
        Me.chkQTYvaiSVL.UseCompatibleTextRendering = True
        Me.chkQTYvaiSVL.UseVisualStyleBackColor = True
        '
        'chkQTYvaiCV2L
        '
        Me.chkQTYvaiCV2L.AutoSize = True
        Me.chkQTYvaiCV2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYvaiCV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYvaiCV2L.Location = New System.Drawing.Point(48, 116)
        Me.chkQTYvaiCV2L.Name = "chkQTYvaiCV2L"
        Me.chkQTYvaiCV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYvaiCV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYvaiCV2L.TabIndex = 7
        Me.chkQTYvaiCV2L.UseCompatibleTextRendering = True
        Me.chkQTYvaiCV2L.UseVisualStyleBackColor = True
        '
        'chkQTYvaiCVL
        '
        Me.chkQTYvaiCVL.AutoSize = True
        Me.chkQTYvaiCVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYvaiCVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYvaiCVL.Location = New System.Drawing.Point(48, 96)
        Me.chkQTYvaiCVL.Name = "chkQTYvaiCVL"
        Me.chkQTYvaiCVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYvaiCVL.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYvaiCVL.TabIndex = 7
        Me.chkQTYvaiCVL.UseCompatibleTextRendering = True
        Me.chkQTYvaiCVL.UseVisualStyleBackColor = True
        '
        'chkQTYvaiCV2E
        '
        Me.chkQTYvaiCV2E.AutoSize = True
        Me.chkQTYvaiCV2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYvaiCV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYvaiCV2E.Location = New System.Drawing.Point(15, 116)
        Me.chkQTYvaiCV2E.Name = "chkQTYvaiCV2E"
        Me.chkQTYvaiCV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYvaiCV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYvaiCV2E.TabIndex = 6
        Me.chkQTYvaiCV2E.UseCompatibleTextRendering = True
        Me.chkQTYvaiCV2E.UseVisualStyleBackColor = True
        '
        'chkQTYvaiCVE
        '
        Me.chkQTYvaiCVE.AutoSize = True
        Me.chkQTYvaiCVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQTYvaiCVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQTYvaiCVE.Location = New System.Drawing.Point(15, 96)
        Me.chkQTYvaiCVE.Name = "chkQTYvaiCVE"
        Me.chkQTYvaiCVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQTYvaiCVE.Size = New System.Drawing.Size(15, 14)
        Me.chkQTYvaiCVE.TabIndex = 6
        Me.chkQTYvaiCVE.UseCompatibleTextRendering = True
        Me.chkQTYvaiCVE.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(6, 95)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(30, 17)
        Me.Label25.TabIndex = 1
        Me.Label25.Text = "SV(t)"
        Me.Label25.UseCompatibleTextRendering = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(6, 75)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(26, 17)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "SV2"
        Me.Label36.UseCompatibleTextRendering = True
        '
        'Label238
        '
        Me.Label238.AutoSize = True
        Me.Label238.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label238.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label238.Location = New System.Drawing.Point(6, 55)
        Me.Label238.Name = "Label238"
        Me.Label238.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label238.Size = New System.Drawing.Size(19, 17)
        Me.Label238.TabIndex = 0
        Me.Label238.Text = "SV"
        Me.Label238.UseCompatibleTextRendering = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(6, 175)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(33, 17)
        Me.Label38.TabIndex = 3
        Me.Label38.Text = "SPV2"
        Me.Label38.UseCompatibleTextRendering = True
        '
        'Label239
        '
        Me.Label239.AutoSize = True
        Me.Label239.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label239.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label239.Location = New System.Drawing.Point(6, 155)
        Me.Label239.Name = "Label239"
        Me.Label239.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label239.Size = New System.Drawing.Size(27, 17)
        Me.Label239.TabIndex = 3
        Me.Label239.Text = "SPV"
        Me.Label239.UseCompatibleTextRendering = True
        '
        'Label240
        '
        Me.Label240.AutoSize = True
        Me.Label240.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label240.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label240.Location = New System.Drawing.Point(6, 195)
        Me.Label240.Name = "Label240"
        Me.Label240.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label240.Size = New System.Drawing.Size(12, 17)
        Me.Label240.TabIndex = 4
        Me.Label240.Text = "P"
        Me.Label240.UseCompatibleTextRendering = True
        '
        'Label241
        '
        Me.Label241.AutoSize = True
        Me.Label241.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label241.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label241.Location = New System.Drawing.Point(6, 215)
        Me.Label241.Name = "Label241"
        Me.Label241.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label241.Size = New System.Drawing.Size(19, 17)
        Me.Label241.TabIndex = 5
        Me.Label241.Text = "PP"
        Me.Label241.UseCompatibleTextRendering = True
        '
        'Label242
        '
        Me.Label242.AutoSize = True
        Me.Label242.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label242.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label242.Location = New System.Drawing.Point(6, 235)
        Me.Label242.Name = "Label242"
        Me.Label242.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label242.Size = New System.Drawing.Size(34, 17)
        Me.Label242.TabIndex = 6
        Me.Label242.Text = "SPSV"
        Me.Label242.UseCompatibleTextRendering = True
        '
        'Label243
        '
        Me.Label243.AutoSize = True
        Me.Label243.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label243.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label243.Location = New System.Drawing.Point(6, 255)
        Me.Label243.Name = "Label243"
        Me.Label243.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label243.Size = New System.Drawing.Size(29, 17)
        Me.Label243.TabIndex = 7
        Me.Label243.Text = "PVar"
        Me.Label243.UseCompatibleTextRendering = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(6, 135)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(80, 17)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "CV2/WV2/QV2"
        Me.Label37.UseCompatibleTextRendering = True
        '
        'Label244
        '
        Me.Label244.AutoSize = True
        Me.Label244.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label244.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label244.Location = New System.Drawing.Point(6, 115)
        Me.Label244.Name = "Label244"
        Me.Label244.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label244.Size = New System.Drawing.Size(61, 17)
        Me.Label244.TabIndex = 2
        Me.Label244.Text = "CV/WV/QV"
        Me.Label244.UseCompatibleTextRendering = True
        '
        'ChkEnableVarAndInd
        '
        Me.ChkEnableVarAndInd.AutoSize = True
        Me.ChkEnableVarAndInd.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkEnableVarAndInd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkEnableVarAndInd.Location = New System.Drawing.Point(3, 3)
        Me.ChkEnableVarAndInd.Name = "ChkEnableVarAndInd"
        Me.ChkEnableVarAndInd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkEnableVarAndInd.Size = New System.Drawing.Size(207, 18)
        Me.ChkEnableVarAndInd.TabIndex = 0
        Me.ChkEnableVarAndInd.Text = "Enable Variance and Indices Graphs"
        Me.ChkEnableVarAndInd.UseCompatibleTextRendering = True
        Me.ChkEnableVarAndInd.UseVisualStyleBackColor = True
        '
        'ProductivityReportsAndGraphs
        '
        Me.ProductivityReportsAndGraphs.Controls.Add(Me.Frame56)
        Me.ProductivityReportsAndGraphs.Controls.Add(Me.Frame57)
        Me.ProductivityReportsAndGraphs.Controls.Add(Me.Frame59)
        Me.ProductivityReportsAndGraphs.Controls.Add(Me.Frame58)
        Me.ProductivityReportsAndGraphs.Controls.Add(Me.chkEnableProductivityReport)
        Me.ProductivityReportsAndGraphs.Controls.Add(Me.chkEnableProductivityGraph)
        Me.ProductivityReportsAndGraphs.Location = New System.Drawing.Point(4, 58)
        Me.ProductivityReportsAndGraphs.Name = "ProductivityReportsAndGraphs"
        Me.ProductivityReportsAndGraphs.Size = New System.Drawing.Size(754, 503)
        Me.ProductivityReportsAndGraphs.TabIndex = 7
        Me.ProductivityReportsAndGraphs.Text = "Productivity Reports and Graphs"
        Me.ProductivityReportsAndGraphs.UseVisualStyleBackColor = True
        '
        'Frame56
        '
        Me.Frame56.Controls.Add(Me.chkCAWparIA)
        Me.Frame56.Controls.Add(Me.chkCAWparEVoverEVW)
        Me.Frame56.Controls.Add(Me.chkCAWparACoverEVW)
        Me.Frame56.Controls.Add(Me.chkCAWparACoverAW)
        Me.Frame56.Controls.Add(Me.chkCAWparESPoverEVW)
        Me.Frame56.Controls.Add(Me.chkCAWparESPoverAW)
        Me.Frame56.Controls.Add(Me.chkCAWparPI)
        Me.Frame56.Controls.Add(Me.optCAWparPeriod)
        Me.Frame56.Controls.Add(Me.optCAWparCumulative)
        Me.Frame56.Controls.Add(Me.optCAWparBoth)
        Me.Frame56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame56.Location = New System.Drawing.Point(6, 27)
        Me.Frame56.Name = "Frame56"
        Me.Frame56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame56.Size = New System.Drawing.Size(135, 277)
        Me.Frame56.TabIndex = 2
        Me.Frame56.TabStop = False
        Me.Frame56.Text = "Cost Per Work"
        Me.Frame56.UseCompatibleTextRendering = True
        '
        'chkCAWparIA
        '
        Me.chkCAWparIA.AutoSize = True
        Me.chkCAWparIA.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCAWparIA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCAWparIA.Location = New System.Drawing.Point(6, 139)
        Me.chkCAWparIA.Name = "chkCAWparIA"
        Me.chkCAWparIA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCAWparIA.Size = New System.Drawing.Size(112, 18)
        Me.chkCAWparIA.TabIndex = 5
        Me.chkCAWparIA.Text = " Industry Average"
        Me.chkCAWparIA.UseCompatibleTextRendering = True
        Me.chkCAWparIA.UseVisualStyleBackColor = True
        '
        'chkCAWparEVoverEVW
        '
        Me.chkCAWparEVoverEVW.AutoSize = True
        Me.chkCAWparEVoverEVW.Checked = True
        Me.chkCAWparEVoverEVW.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCAWparEVoverEVW.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCAWparEVoverEVW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCAWparEVoverEVW.Location = New System.Drawing.Point(6, 19)
        Me.chkCAWparEVoverEVW.Name = "chkCAWparEVoverEVW"
        Me.chkCAWparEVoverEVW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCAWparEVoverEVW.Size = New System.Drawing.Size(67, 18)
        Me.chkCAWparEVoverEVW.TabIndex = 0
        Me.chkCAWparEVoverEVW.Text = "EV/EVW"
        Me.chkCAWparEVoverEVW.UseCompatibleTextRendering = True
        Me.chkCAWparEVoverEVW.UseVisualStyleBackColor = True
        '
        'chkCAWparACoverEVW
        '
        Me.chkCAWparACoverEVW.AutoSize = True
        Me.chkCAWparACoverEVW.Checked = True
        Me.chkCAWparACoverEVW.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCAWparACoverEVW.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCAWparACoverEVW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCAWparACoverEVW.Location = New System.Drawing.Point(6, 67)
        Me.chkCAWparACoverEVW.Name = "chkCAWparACoverEVW"
        Me.chkCAWparACoverEVW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCAWparACoverEVW.Size = New System.Drawing.Size(68, 18)
        Me.chkCAWparACoverEVW.TabIndex = 2
        Me.chkCAWparACoverEVW.Text = "AC/EVW"
        Me.chkCAWparACoverEVW.UseCompatibleTextRendering = True
        Me.chkCAWparACoverEVW.UseVisualStyleBackColor = True
        '
        'chkCAWparACoverAW
        '
        Me.chkCAWparACoverAW.AutoSize = True
        Me.chkCAWparACoverAW.Checked = True
        Me.chkCAWparACoverAW.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCAWparACoverAW.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCAWparACoverAW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCAWparACoverAW.Location = New System.Drawing.Point(6, 43)
        Me.chkCAWparACoverAW.Name = "chkCAWparACoverAW"
        Me.chkCAWparACoverAW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCAWparACoverAW.Size = New System.Drawing.Size(60, 18)
        Me.chkCAWparACoverAW.TabIndex = 1
        Me.chkCAWparACoverAW.Text = "AC/AW"
        Me.chkCAWparACoverAW.UseCompatibleTextRendering = True
        Me.chkCAWparACoverAW.UseVisualStyleBackColor = True
        '
        'chkCAWparESPoverEVW
        '
        Me.chkCAWparESPoverEVW.AutoSize = True
        Me.chkCAWparESPoverEVW.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCAWparESPoverEVW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCAWparESPoverEVW.Location = New System.Drawing.Point(6, 91)
        Me.chkCAWparESPoverEVW.Name = "chkCAWparESPoverEVW"
        Me.chkCAWparESPoverEVW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCAWparESPoverEVW.Size = New System.Drawing.Size(75, 18)
        Me.chkCAWparESPoverEVW.TabIndex = 3
        Me.chkCAWparESPoverEVW.Text = "ESP/EVW"
        Me.chkCAWparESPoverEVW.UseCompatibleTextRendering = True
        Me.chkCAWparESPoverEVW.UseVisualStyleBackColor = True
        '
        'chkCAWparESPoverAW
        '
        Me.chkCAWparESPoverAW.AutoSize = True
        Me.chkCAWparESPoverAW.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCAWparESPoverAW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCAWparESPoverAW.Location = New System.Drawing.Point(6, 115)
        Me.chkCAWparESPoverAW.Name = "chkCAWparESPoverAW"
        Me.chkCAWparESPoverAW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCAWparESPoverAW.Size = New System.Drawing.Size(67, 18)
        Me.chkCAWparESPoverAW.TabIndex = 4
        Me.chkCAWparESPoverAW.Text = "ESP/AW"
        Me.chkCAWparESPoverAW.UseCompatibleTextRendering = True
        Me.chkCAWparESPoverAW.UseVisualStyleBackColor = True
        '
        'chkCAWparPI
        '
        Me.chkCAWparPI.AutoSize = True
        Me.chkCAWparPI.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCAWparPI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCAWparPI.Location = New System.Drawing.Point(6, 163)
        Me.chkCAWparPI.Name = "chkCAWparPI"
        Me.chkCAWparPI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCAWparPI.Size = New System.Drawing.Size(119, 18)
        Me.chkCAWparPI.TabIndex = 6
        Me.chkCAWparPI.Text = "Performance Index"
        Me.chkCAWparPI.UseCompatibleTextRendering = True
        Me.chkCAWparPI.UseVisualStyleBackColor = True
        '
        'optCAWparPeriod
        '
        Me.optCAWparPeriod.AutoSize = True
        Me.optCAWparPeriod.Checked = True
        Me.optCAWparPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCAWparPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCAWparPeriod.Location = New System.Drawing.Point(6, 207)
        Me.optCAWparPeriod.Name = "optCAWparPeriod"
        Me.optCAWparPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCAWparPeriod.Size = New System.Drawing.Size(55, 18)
        Me.optCAWparPeriod.TabIndex = 7
        Me.optCAWparPeriod.TabStop = True
        Me.optCAWparPeriod.Text = "Period"
        Me.optCAWparPeriod.UseCompatibleTextRendering = True
        Me.optCAWparPeriod.UseVisualStyleBackColor = True
        '
        'optCAWparCumulative
        '
        Me.optCAWparCumulative.AutoSize = True
        Me.optCAWparCumulative.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCAWparCumulative.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCAWparCumulative.Location = New System.Drawing.Point(6, 231)
        Me.optCAWparCumulative.Name = "optCAWparCumulative"
        Me.optCAWparCumulative.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCAWparCumulative.Size = New System.Drawing.Size(79, 18)
        Me.optCAWparCumulative.TabIndex = 8
        Me.optCAWparCumulative.TabStop = True
        Me.optCAWparCumulative.Text = "Cumulative"
        Me.optCAWparCumulative.UseCompatibleTextRendering = True
        Me.optCAWparCumulative.UseVisualStyleBackColor = True
        '
        'optCAWparBoth
        '
        Me.optCAWparBoth.AutoSize = True
        Me.optCAWparBoth.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCAWparBoth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCAWparBoth.Location = New System.Drawing.Point(6, 255)
        Me.optCAWparBoth.Name = "optCAWparBoth"
        Me.optCAWparBoth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCAWparBoth.Size = New System.Drawing.Size(45, 18)
        Me.optCAWparBoth.TabIndex = 9
        Me.optCAWparBoth.TabStop = True
        Me.optCAWparBoth.Text = "Both"
        Me.optCAWparBoth.UseCompatibleTextRendering = True
        Me.optCAWparBoth.UseVisualStyleBackColor = True
        '
        'Frame57
        '
        Me.Frame57.Controls.Add(Me.chkCAQparEVoverEVQ)
        Me.Frame57.Controls.Add(Me.chkCAQparACoverEVQ)
        Me.Frame57.Controls.Add(Me.chkCAQparACoverAQ)
        Me.Frame57.Controls.Add(Me.chkCAQparESPoverEVQ)
        Me.Frame57.Controls.Add(Me.chkCAQparESPoverAQ)
        Me.Frame57.Controls.Add(Me.chkCAQparPI)
        Me.Frame57.Controls.Add(Me.chkCAQparIA)
        Me.Frame57.Controls.Add(Me.optCAQparBoth)
        Me.Frame57.Controls.Add(Me.optCAQparPeriod)
        Me.Frame57.Controls.Add(Me.optCAQparCumulative)
        Me.Frame57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame57.Location = New System.Drawing.Point(147, 27)
        Me.Frame57.Name = "Frame57"
        Me.Frame57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame57.Size = New System.Drawing.Size(127, 277)
        Me.Frame57.TabIndex = 3
        Me.Frame57.TabStop = False
        Me.Frame57.Text = "Cost Per Quantity"
        Me.Frame57.UseCompatibleTextRendering = True
        '
        'chkCAQparEVoverEVQ
        '
        Me.chkCAQparEVoverEVQ.AutoSize = True
        Me.chkCAQparEVoverEVQ.Checked = True
        Me.chkCAQparEVoverEVQ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCAQparEVoverEVQ.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCAQparEVoverEVQ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCAQparEVoverEVQ.Location = New System.Drawing.Point(6, 19)
        Me.chkCAQparEVoverEVQ.Name = "chkCAQparEVoverEVQ"
        Me.chkCAQparEVoverEVQ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCAQparEVoverEVQ.Size = New System.Drawing.Size(65, 18)
        Me.chkCAQparEVoverEVQ.TabIndex = 0
        Me.chkCAQparEVoverEVQ.Text = "EV/EVQ"
        Me.chkCAQparEVoverEVQ.UseCompatibleTextRendering = True
        Me.chkCAQparEVoverEVQ.UseVisualStyleBackColor = True
        '
        'chkCAQparACoverEVQ
        '
        Me.chkCAQparACoverEVQ.AutoSize = True
        Me.chkCAQparACoverEVQ.Checked = True
        Me.chkCAQparACoverEVQ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCAQparACoverEVQ.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCAQparACoverEVQ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCAQparACoverEVQ.Location = New System.Drawing.Point(6, 67)
        Me.chkCAQparACoverEVQ.Name = "chkCAQparACoverEVQ"
        Me.chkCAQparACoverEVQ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCAQparACoverEVQ.Size = New System.Drawing.Size(66, 18)
        Me.chkCAQparACoverEVQ.TabIndex = 2
        Me.chkCAQparACoverEVQ.Text = "AC/EVQ"
        Me.chkCAQparACoverEVQ.UseCompatibleTextRendering = True
        Me.chkCAQparACoverEVQ.UseVisualStyleBackColor = True
        '
        'chkCAQparACoverAQ
        '
        Me.chkCAQparACoverAQ.AutoSize = True
        Me.chkCAQparACoverAQ.Checked = True
        Me.chkCAQparACoverAQ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCAQparACoverAQ.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCAQparACoverAQ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCAQparACoverAQ.Location = New System.Drawing.Point(6, 43)
        Me.chkCAQparACoverAQ.Name = "chkCAQparACoverAQ"
        Me.chkCAQparACoverAQ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCAQparACoverAQ.Size = New System.Drawing.Size(58, 18)
        Me.chkCAQparACoverAQ.TabIndex = 1
        Me.chkCAQparACoverAQ.Text = "AC/AQ"
        Me.chkCAQparACoverAQ.UseCompatibleTextRendering = True
        Me.chkCAQparACoverAQ.UseVisualStyleBackColor = True
        '
        'chkCAQparESPoverEVQ
        '
        Me.chkCAQparESPoverEVQ.AutoSize = True
        Me.chkCAQparESPoverEVQ.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCAQparESPoverEVQ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCAQparESPoverEVQ.Location = New System.Drawing.Point(6, 91)
        Me.chkCAQparESPoverEVQ.Name = "chkCAQparESPoverEVQ"
        Me.chkCAQparESPoverEVQ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCAQparESPoverEVQ.Size = New System.Drawing.Size(73, 18)
        Me.chkCAQparESPoverEVQ.TabIndex = 3
        Me.chkCAQparESPoverEVQ.Text = "ESP/EVQ"
        Me.chkCAQparESPoverEVQ.UseCompatibleTextRendering = True
        Me.chkCAQparESPoverEVQ.UseVisualStyleBackColor = True
        '
        'chkCAQparESPoverAQ
        '
        Me.chkCAQparESPoverAQ.AutoSize = True
        Me.chkCAQparESPoverAQ.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCAQparESPoverAQ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCAQparESPoverAQ.Location = New System.Drawing.Point(6, 115)
        Me.chkCAQparESPoverAQ.Name = "chkCAQparESPoverAQ"
        Me.chkCAQparESPoverAQ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCAQparESPoverAQ.Size = New System.Drawing.Size(65, 18)
        Me.chkCAQparESPoverAQ.TabIndex = 4
        Me.chkCAQparESPoverAQ.Text = "ESP/AQ"
        Me.chkCAQparESPoverAQ.UseCompatibleTextRendering = True
        Me.chkCAQparESPoverAQ.UseVisualStyleBackColor = True
        '
        'chkCAQparPI
        '
        Me.chkCAQparPI.AutoSize = True
        Me.chkCAQparPI.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCAQparPI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCAQparPI.Location = New System.Drawing.Point(6, 163)
        Me.chkCAQparPI.Name = "chkCAQparPI"
        Me.chkCAQparPI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCAQparPI.Size = New System.Drawing.Size(119, 18)
        Me.chkCAQparPI.TabIndex = 6
        Me.chkCAQparPI.Text = "Performance Index"
        Me.chkCAQparPI.UseCompatibleTextRendering = True
        Me.chkCAQparPI.UseVisualStyleBackColor = True
        '
        'chkCAQparIA
        '
        Me.chkCAQparIA.AutoSize = True
        Me.chkCAQparIA.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCAQparIA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCAQparIA.Location = New System.Drawing.Point(6, 139)
        Me.chkCAQparIA.Name = "chkCAQparIA"
        Me.chkCAQparIA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCAQparIA.Size = New System.Drawing.Size(109, 18)
        Me.chkCAQparIA.TabIndex = 5
        Me.chkCAQparIA.Text = "Industry Average"
        Me.chkCAQparIA.UseCompatibleTextRendering = True
        Me.chkCAQparIA.UseVisualStyleBackColor = True
        '
        'optCAQparBoth
        '
        Me.optCAQparBoth.AutoSize = True
        Me.optCAQparBoth.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCAQparBoth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCAQparBoth.Location = New System.Drawing.Point(6, 255)
        Me.optCAQparBoth.Name = "optCAQparBoth"
        Me.optCAQparBoth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCAQparBoth.Size = New System.Drawing.Size(45, 18)
        Me.optCAQparBoth.TabIndex = 9
        Me.optCAQparBoth.TabStop = True
        Me.optCAQparBoth.Text = "Both"
        Me.optCAQparBoth.UseCompatibleTextRendering = True
        Me.optCAQparBoth.UseVisualStyleBackColor = True
        '
        'optCAQparPeriod
        '
        Me.optCAQparPeriod.AutoSize = True
        Me.optCAQparPeriod.Checked = True
        Me.optCAQparPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCAQparPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCAQparPeriod.Location = New System.Drawing.Point(6, 207)
        Me.optCAQparPeriod.Name = "optCAQparPeriod"
        Me.optCAQparPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCAQparPeriod.Size = New System.Drawing.Size(55, 18)
        Me.optCAQparPeriod.TabIndex = 7
        Me.optCAQparPeriod.TabStop = True
        Me.optCAQparPeriod.Text = "Period"
        Me.optCAQparPeriod.UseCompatibleTextRendering = True
        Me.optCAQparPeriod.UseVisualStyleBackColor = True
        '
        'optCAQparCumulative
        '
        Me.optCAQparCumulative.AutoSize = True
        Me.optCAQparCumulative.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCAQparCumulative.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCAQparCumulative.Location = New System.Drawing.Point(6, 231)
        Me.optCAQparCumulative.Name = "optCAQparCumulative"
        Me.optCAQparCumulative.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCAQparCumulative.Size = New System.Drawing.Size(79, 18)
        Me.optCAQparCumulative.TabIndex = 8
        Me.optCAQparCumulative.TabStop = True
        Me.optCAQparCumulative.Text = "Cumulative"
        Me.optCAQparCumulative.UseCompatibleTextRendering = True
        Me.optCAQparCumulative.UseVisualStyleBackColor = True
        '
        'Frame59
        '
        Me.Frame59.Controls.Add(Me.chkWAQparEVWoverEVQ)
        Me.Frame59.Controls.Add(Me.chkWAQparAWoverEVQ)
        Me.Frame59.Controls.Add(Me.chkWAQparAWoverAQ)
        Me.Frame59.Controls.Add(Me.chkWAQparPI)
        Me.Frame59.Controls.Add(Me.chkWAQparIA)
        Me.Frame59.Controls.Add(Me.optWAQparBoth)
        Me.Frame59.Controls.Add(Me.optWAQparPeriod)
        Me.Frame59.Controls.Add(Me.optWAQparCumulative)
        Me.Frame59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame59.Location = New System.Drawing.Point(414, 27)
        Me.Frame59.Name = "Frame59"
        Me.Frame59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame59.Size = New System.Drawing.Size(125, 277)
        Me.Frame59.TabIndex = 5
        Me.Frame59.TabStop = False
        Me.Frame59.Text = "Work Per Quantity"
        Me.Frame59.UseCompatibleTextRendering = True
        '
        'chkWAQparEVWoverEVQ
        '
        Me.chkWAQparEVWoverEVQ.AutoSize = True
        Me.chkWAQparEVWoverEVQ.Checked = True
        Me.chkWAQparEVWoverEVQ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWAQparEVWoverEVQ.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWAQparEVWoverEVQ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWAQparEVWoverEVQ.Location = New System.Drawing.Point(6, 19)
        Me.chkWAQparEVWoverEVQ.Name = "chkWAQparEVWoverEVQ"
        Me.chkWAQparEVWoverEVQ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWAQparEVWoverEVQ.Size = New System.Drawing.Size(76, 18)
        Me.chkWAQparEVWoverEVQ.TabIndex = 0
        Me.chkWAQparEVWoverEVQ.Text = "EVW/EVQ"
        Me.chkWAQparEVWoverEVQ.UseCompatibleTextRendering = True
        Me.chkWAQparEVWoverEVQ.UseVisualStyleBackColor = True
        '
        'chkWAQparAWoverEVQ
        '
        Me.chkWAQparAWoverEVQ.AutoSize = True
        Me.chkWAQparAWoverEVQ.Checked = True
        Me.chkWAQparAWoverEVQ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWAQparAWoverEVQ.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWAQparAWoverEVQ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWAQparAWoverEVQ.Location = New System.Drawing.Point(6, 67)
        Me.chkWAQparAWoverEVQ.Name = "chkWAQparAWoverEVQ"
        Me.chkWAQparAWoverEVQ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWAQparAWoverEVQ.Size = New System.Drawing.Size(68, 18)
        Me.chkWAQparAWoverEVQ.TabIndex = 2
        Me.chkWAQparAWoverEVQ.Text = "AW/EVQ"
        Me.chkWAQparAWoverEVQ.UseCompatibleTextRendering = True
        Me.chkWAQparAWoverEVQ.UseVisualStyleBackColor = True
        '
        'chkWAQparAWoverAQ
        '
        Me.chkWAQparAWoverAQ.AutoSize = True
        Me.chkWAQparAWoverAQ.Checked = True
        Me.chkWAQparAWoverAQ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWAQparAWoverAQ.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWAQparAWoverAQ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWAQparAWoverAQ.Location = New System.Drawing.Point(6, 43)
        Me.chkWAQparAWoverAQ.Name = "chkWAQparAWoverAQ"
        Me.chkWAQparAWoverAQ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWAQparAWoverAQ.Size = New System.Drawing.Size(61, 18)
        Me.chkWAQparAWoverAQ.TabIndex = 1
        Me.chkWAQparAWoverAQ.Text = "AW/AQ"
        Me.chkWAQparAWoverAQ.UseCompatibleTextRendering = True
        Me.chkWAQparAWoverAQ.UseVisualStyleBackColor = True
        '
        'chkWAQparPI
        '
        Me.chkWAQparPI.AutoSize = True
        Me.chkWAQparPI.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWAQparPI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWAQparPI.Location = New System.Drawing.Point(6, 163)
        Me.chkWAQparPI.Name = "chkWAQparPI"
        Me.chkWAQparPI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWAQparPI.Size = New System.Drawing.Size(119, 18)
        Me.chkWAQparPI.TabIndex = 4
        Me.chkWAQparPI.Text = "Performance Index"
        Me.chkWAQparPI.UseCompatibleTextRendering = True
        Me.chkWAQparPI.UseVisualStyleBackColor = True
        '
        'chkWAQparIA
        '
        Me.chkWAQparIA.AutoSize = True
        Me.chkWAQparIA.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWAQparIA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWAQparIA.Location = New System.Drawing.Point(6, 139)
        Me.chkWAQparIA.Name = "chkWAQparIA"
        Me.chkWAQparIA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWAQparIA.Size = New System.Drawing.Size(109, 18)
        Me.chkWAQparIA.TabIndex = 3
        Me.chkWAQparIA.Text = "Industry Average"
        Me.chkWAQparIA.UseCompatibleTextRendering = True
        Me.chkWAQparIA.UseVisualStyleBackColor = True
        '
        'optWAQparBoth
        '
        Me.optWAQparBoth.AutoSize = True
        Me.optWAQparBoth.Cursor = System.Windows.Forms.Cursors.Default
        Me.optWAQparBoth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optWAQparBoth.Location = New System.Drawing.Point(6, 255)
        Me.optWAQparBoth.Name = "optWAQparBoth"
        Me.optWAQparBoth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optWAQparBoth.Size = New System.Drawing.Size(45, 18)
        Me.optWAQparBoth.TabIndex = 7
        Me.optWAQparBoth.TabStop = True
        Me.optWAQparBoth.Text = "Both"
        Me.optWAQparBoth.UseCompatibleTextRendering = True
        Me.optWAQparBoth.UseVisualStyleBackColor = True
        '
        'optWAQparPeriod
        '
        Me.optWAQparPeriod.AutoSize = True
        Me.optWAQparPeriod.Checked = True
        Me.optWAQparPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.optWAQparPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optWAQparPeriod.Location = New System.Drawing.Point(6, 207)
        Me.optWAQparPeriod.Name = "optWAQparPeriod"
        Me.optWAQparPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optWAQparPeriod.Size = New System.Drawing.Size(55, 18)
        Me.optWAQparPeriod.TabIndex = 5
        Me.optWAQparPeriod.TabStop = True
        Me.optWAQparPeriod.Text = "Period"
        Me.optWAQparPeriod.UseCompatibleTextRendering = True
        Me.optWAQparPeriod.UseVisualStyleBackColor = True
        '
        'optWAQparCumulative
        '
        Me.optWAQparCumulative.AutoSize = True
        Me.optWAQparCumulative.Cursor = System.Windows.Forms.Cursors.Default
        Me.optWAQparCumulative.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optWAQparCumulative.Location = New System.Drawing.Point(6, 231)
        Me.optWAQparCumulative.Name = "optWAQparCumulative"
        Me.optWAQparCumulative.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optWAQparCumulative.Size = New System.Drawing.Size(79, 18)
        Me.optWAQparCumulative.TabIndex = 6
        Me.optWAQparCumulative.TabStop = True
        Me.optWAQparCumulative.Text = "Cumulative"
    End Sub

End Class
