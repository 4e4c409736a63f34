Option Strict Off
Option Explicit On

Partial Friend Class frmCrossTab
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart8()
		Me.chkWRKvaiSPItL.Location = New System.Drawing.Point(47, 56)
		Me.chkWRKvaiSPItL.Name = "chkWRKvaiSPItL"
		Me.chkWRKvaiSPItL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWRKvaiSPItL.Size = New System.Drawing.Size(15, 14)
		Me.chkWRKvaiSPItL.TabIndex = 5
		Me.chkWRKvaiSPItL.UseCompatibleTextRendering = True
		Me.chkWRKvaiSPIL.AutoSize = True
		Me.chkWRKvaiSPIL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWRKvaiSPIL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWRKvaiSPIL.Location = New System.Drawing.Point(47, 36)
		Me.chkWRKvaiSPIL.Name = "chkWRKvaiSPIL"
		Me.chkWRKvaiSPIL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWRKvaiSPIL.Size = New System.Drawing.Size(15, 14)
		Me.chkWRKvaiSPIL.TabIndex = 3
		Me.chkWRKvaiSPIL.UseCompatibleTextRendering = True
		Me.chkWRKvaiCPIE.AutoSize = True
		Me.chkWRKvaiCPIE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWRKvaiCPIE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWRKvaiCPIE.Location = New System.Drawing.Point(15, 76)
		Me.chkWRKvaiCPIE.Name = "chkWRKvaiCPIE"
		Me.chkWRKvaiCPIE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWRKvaiCPIE.Size = New System.Drawing.Size(15, 14)
		Me.chkWRKvaiCPIE.TabIndex = 6
		Me.chkWRKvaiCPIE.UseCompatibleTextRendering = True
		Me.chkWRKvaiCPIL.AutoSize = True
		Me.chkWRKvaiCPIL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWRKvaiCPIL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWRKvaiCPIL.Location = New System.Drawing.Point(47, 76)
		Me.chkWRKvaiCPIL.Name = "chkWRKvaiCPIL"
		Me.chkWRKvaiCPIL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWRKvaiCPIL.Size = New System.Drawing.Size(15, 14)
		Me.chkWRKvaiCPIL.TabIndex = 7
		Me.chkWRKvaiCPIL.UseCompatibleTextRendering = True
		Me.chkWRKvaiSRIE.AutoSize = True
		Me.chkWRKvaiSRIE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWRKvaiSRIE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWRKvaiSRIE.Location = New System.Drawing.Point(15, 96)
		Me.chkWRKvaiSRIE.Name = "chkWRKvaiSRIE"
		Me.chkWRKvaiSRIE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWRKvaiSRIE.Size = New System.Drawing.Size(15, 14)
		Me.chkWRKvaiSRIE.TabIndex = 8
		Me.chkWRKvaiSRIE.UseCompatibleTextRendering = True
		Me.chkWRKvaiSRIL.AutoSize = True
		Me.chkWRKvaiSRIL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWRKvaiSRIL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWRKvaiSRIL.Location = New System.Drawing.Point(47, 96)
		Me.chkWRKvaiSRIL.Name = "chkWRKvaiSRIL"
		Me.chkWRKvaiSRIL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWRKvaiSRIL.Size = New System.Drawing.Size(15, 14)
		Me.chkWRKvaiSRIL.TabIndex = 9
		Me.chkWRKvaiSRIL.UseCompatibleTextRendering = True
		Me.chkWRKvaiTSPIPDE.AutoSize = True
		Me.chkWRKvaiTSPIPDE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWRKvaiTSPIPDE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWRKvaiTSPIPDE.Location = New System.Drawing.Point(15, 196)
		Me.chkWRKvaiTSPIPDE.Name = "chkWRKvaiTSPIPDE"
		Me.chkWRKvaiTSPIPDE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWRKvaiTSPIPDE.Size = New System.Drawing.Size(15, 14)
		Me.chkWRKvaiTSPIPDE.TabIndex = 14
		Me.chkWRKvaiTSPIPDE.UseCompatibleTextRendering = True
		Me.chkWRKvaiTSPIPDL.AutoSize = True
		Me.chkWRKvaiTSPIPDL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWRKvaiTSPIPDL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWRKvaiTSPIPDL.Location = New System.Drawing.Point(47, 196)
		Me.chkWRKvaiTSPIPDL.Name = "chkWRKvaiTSPIPDL"
		Me.chkWRKvaiTSPIPDL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWRKvaiTSPIPDL.Size = New System.Drawing.Size(15, 14)
		Me.chkWRKvaiTSPIPDL.TabIndex = 15
		Me.chkWRKvaiTSPIPDL.UseCompatibleTextRendering = True
		Me.chkWRKvaiTCPIBACE.AutoSize = True
		Me.chkWRKvaiTCPIBACE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWRKvaiTCPIBACE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWRKvaiTCPIBACE.Location = New System.Drawing.Point(15, 156)
		Me.chkWRKvaiTCPIBACE.Name = "chkWRKvaiTCPIBACE"
		Me.chkWRKvaiTCPIBACE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWRKvaiTCPIBACE.Size = New System.Drawing.Size(15, 14)
		Me.chkWRKvaiTCPIBACE.TabIndex = 10
		Me.chkWRKvaiTCPIBACE.UseCompatibleTextRendering = True
		Me.chkWRKvaiTSPIEDE.AutoSize = True
		Me.chkWRKvaiTSPIEDE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWRKvaiTSPIEDE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWRKvaiTSPIEDE.Location = New System.Drawing.Point(15, 216)
		Me.chkWRKvaiTSPIEDE.Name = "chkWRKvaiTSPIEDE"
		Me.chkWRKvaiTSPIEDE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWRKvaiTSPIEDE.Size = New System.Drawing.Size(15, 14)
		Me.chkWRKvaiTSPIEDE.TabIndex = 16
		Me.chkWRKvaiTSPIEDE.UseCompatibleTextRendering = True
		Me.chkWRKvaiTCPIBACL.AutoSize = True
		Me.chkWRKvaiTCPIBACL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWRKvaiTCPIBACL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWRKvaiTCPIBACL.Location = New System.Drawing.Point(47, 156)
		Me.chkWRKvaiTCPIBACL.Name = "chkWRKvaiTCPIBACL"
		Me.chkWRKvaiTCPIBACL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWRKvaiTCPIBACL.Size = New System.Drawing.Size(15, 14)
		Me.chkWRKvaiTCPIBACL.TabIndex = 11
		Me.chkWRKvaiTCPIBACL.UseCompatibleTextRendering = True
		Me.chkWRKvaiTSPIEDL.AutoSize = True
		Me.chkWRKvaiTSPIEDL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWRKvaiTSPIEDL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWRKvaiTSPIEDL.Location = New System.Drawing.Point(47, 216)
		Me.chkWRKvaiTSPIEDL.Name = "chkWRKvaiTSPIEDL"
		Me.chkWRKvaiTSPIEDL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWRKvaiTSPIEDL.Size = New System.Drawing.Size(15, 14)
		Me.chkWRKvaiTSPIEDL.TabIndex = 17
		Me.chkWRKvaiTSPIEDL.UseCompatibleTextRendering = True
		Me.chkWRKvaiTCPIEACE.AutoSize = True
		Me.chkWRKvaiTCPIEACE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWRKvaiTCPIEACE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWRKvaiTCPIEACE.Location = New System.Drawing.Point(15, 176)
		Me.chkWRKvaiTCPIEACE.Name = "chkWRKvaiTCPIEACE"
		Me.chkWRKvaiTCPIEACE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWRKvaiTCPIEACE.Size = New System.Drawing.Size(15, 14)
		Me.chkWRKvaiTCPIEACE.TabIndex = 12
		Me.chkWRKvaiTCPIEACE.UseCompatibleTextRendering = True
		Me.chkWRKvaiTCPIEACL.AutoSize = True
		Me.chkWRKvaiTCPIEACL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWRKvaiTCPIEACL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWRKvaiTCPIEACL.Location = New System.Drawing.Point(47, 176)
		Me.chkWRKvaiTCPIEACL.Name = "chkWRKvaiTCPIEACL"
		Me.chkWRKvaiTCPIEACL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWRKvaiTCPIEACL.Size = New System.Drawing.Size(15, 14)
		Me.chkWRKvaiTCPIEACL.TabIndex = 13
		Me.chkWRKvaiTCPIEACL.UseCompatibleTextRendering = True
		Me.Frame23.Controls.Add(Me.Label260)
		Me.Frame23.Controls.Add(Me.Label261)
		Me.Frame23.Controls.Add(Me.chkQTYvaiSPItE)
		Me.Frame23.Controls.Add(Me.chkQTYvaiSPIE)
		Me.Frame23.Controls.Add(Me.chkQTYvaiSPItL)
		Me.Frame23.Controls.Add(Me.chkQTYvaiSPIL)
		Me.Frame23.Controls.Add(Me.chkQTYvaiCPIL)
		Me.Frame23.Controls.Add(Me.chkQTYvaiCPIE)
		Me.Frame23.Controls.Add(Me.chkQTYvaiSRIE)
		Me.Frame23.Controls.Add(Me.chkQTYvaiSRIL)
		Me.Frame23.Controls.Add(Me.chkQTYvaiTSPIPDE)
		Me.Frame23.Controls.Add(Me.chkQTYvaiTSPIPDL)
		Me.Frame23.Controls.Add(Me.chkQTYvaiTCPIBACE)
		Me.Frame23.Controls.Add(Me.chkQTYvaiTSPIEDL)
		Me.Frame23.Controls.Add(Me.chkQTYvaiTCPIBACL)
		Me.Frame23.Controls.Add(Me.chkQTYvaiTSPIEDE)
		Me.Frame23.Controls.Add(Me.chkQTYvaiTCPIEACL)
		Me.Frame23.Controls.Add(Me.chkQTYvaiTCPIEACE)
		Me.Frame23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame23.Location = New System.Drawing.Point(254, 19)
		Me.Frame23.Name = "Frame23"
		Me.Frame23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame23.Size = New System.Drawing.Size(88, 240)
		Me.Frame23.TabIndex = 12
		Me.Frame23.TabStop = False
		Me.Frame23.Text = "Quantity"
		Me.Frame23.UseCompatibleTextRendering = True
		Me.Label260.AutoSize = True
		Me.Label260.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label260.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label260.Location = New System.Drawing.Point(6, 16)
		Me.Label260.Name = "Label260"
		Me.Label260.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label260.Size = New System.Drawing.Size(30, 17)
		Me.Label260.TabIndex = 0
		Me.Label260.Text = "Early"
		Me.Label260.UseCompatibleTextRendering = True
		Me.Label261.AutoSize = True
		Me.Label261.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label261.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label261.Location = New System.Drawing.Point(42, 16)
		Me.Label261.Name = "Label261"
		Me.Label261.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label261.Size = New System.Drawing.Size(26, 17)
		Me.Label261.TabIndex = 1
		Me.Label261.Text = "Late"
		Me.Label261.UseCompatibleTextRendering = True
		Me.chkQTYvaiSPItE.AutoSize = True
		Me.chkQTYvaiSPItE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQTYvaiSPItE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQTYvaiSPItE.Location = New System.Drawing.Point(15, 56)
		Me.chkQTYvaiSPItE.Name = "chkQTYvaiSPItE"
		Me.chkQTYvaiSPItE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQTYvaiSPItE.Size = New System.Drawing.Size(15, 14)
		Me.chkQTYvaiSPItE.TabIndex = 4
		Me.chkQTYvaiSPItE.UseCompatibleTextRendering = True
		Me.chkQTYvaiSPIE.AutoSize = True
		Me.chkQTYvaiSPIE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQTYvaiSPIE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQTYvaiSPIE.Location = New System.Drawing.Point(15, 36)
		Me.chkQTYvaiSPIE.Name = "chkQTYvaiSPIE"
		Me.chkQTYvaiSPIE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQTYvaiSPIE.Size = New System.Drawing.Size(15, 14)
		Me.chkQTYvaiSPIE.TabIndex = 2
		Me.chkQTYvaiSPIE.UseCompatibleTextRendering = True
		Me.chkQTYvaiSPItL.AutoSize = True
		Me.chkQTYvaiSPItL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQTYvaiSPItL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQTYvaiSPItL.Location = New System.Drawing.Point(50, 56)
		Me.chkQTYvaiSPItL.Name = "chkQTYvaiSPItL"
		Me.chkQTYvaiSPItL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQTYvaiSPItL.Size = New System.Drawing.Size(15, 14)
		Me.chkQTYvaiSPItL.TabIndex = 5
		Me.chkQTYvaiSPItL.UseCompatibleTextRendering = True
		Me.chkQTYvaiSPIL.AutoSize = True
		Me.chkQTYvaiSPIL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQTYvaiSPIL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQTYvaiSPIL.Location = New System.Drawing.Point(50, 36)
		Me.chkQTYvaiSPIL.Name = "chkQTYvaiSPIL"
		Me.chkQTYvaiSPIL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQTYvaiSPIL.Size = New System.Drawing.Size(15, 14)
		Me.chkQTYvaiSPIL.TabIndex = 3
		Me.chkQTYvaiSPIL.UseCompatibleTextRendering = True
		Me.chkQTYvaiCPIL.AutoSize = True
		Me.chkQTYvaiCPIL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQTYvaiCPIL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQTYvaiCPIL.Location = New System.Drawing.Point(50, 76)
		Me.chkQTYvaiCPIL.Name = "chkQTYvaiCPIL"
		Me.chkQTYvaiCPIL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQTYvaiCPIL.Size = New System.Drawing.Size(15, 14)
		Me.chkQTYvaiCPIL.TabIndex = 7
		Me.chkQTYvaiCPIL.UseCompatibleTextRendering = True
		Me.chkQTYvaiCPIE.AutoSize = True
		Me.chkQTYvaiCPIE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQTYvaiCPIE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQTYvaiCPIE.Location = New System.Drawing.Point(15, 76)
		Me.chkQTYvaiCPIE.Name = "chkQTYvaiCPIE"
		Me.chkQTYvaiCPIE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQTYvaiCPIE.Size = New System.Drawing.Size(15, 14)
		Me.chkQTYvaiCPIE.TabIndex = 6
		Me.chkQTYvaiCPIE.UseCompatibleTextRendering = True
		Me.chkQTYvaiSRIE.AutoSize = True
		Me.chkQTYvaiSRIE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQTYvaiSRIE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQTYvaiSRIE.Location = New System.Drawing.Point(15, 96)
		Me.chkQTYvaiSRIE.Name = "chkQTYvaiSRIE"
		Me.chkQTYvaiSRIE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQTYvaiSRIE.Size = New System.Drawing.Size(15, 14)
		Me.chkQTYvaiSRIE.TabIndex = 8
		Me.chkQTYvaiSRIE.UseCompatibleTextRendering = True
		Me.chkQTYvaiSRIL.AutoSize = True
		Me.chkQTYvaiSRIL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQTYvaiSRIL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQTYvaiSRIL.Location = New System.Drawing.Point(50, 96)
		Me.chkQTYvaiSRIL.Name = "chkQTYvaiSRIL"
		Me.chkQTYvaiSRIL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQTYvaiSRIL.Size = New System.Drawing.Size(15, 14)
		Me.chkQTYvaiSRIL.TabIndex = 9
		Me.chkQTYvaiSRIL.UseCompatibleTextRendering = True
		Me.chkQTYvaiTSPIPDE.AutoSize = True
		Me.chkQTYvaiTSPIPDE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQTYvaiTSPIPDE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQTYvaiTSPIPDE.Location = New System.Drawing.Point(15, 196)
		Me.chkQTYvaiTSPIPDE.Name = "chkQTYvaiTSPIPDE"
		Me.chkQTYvaiTSPIPDE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQTYvaiTSPIPDE.Size = New System.Drawing.Size(15, 14)
		Me.chkQTYvaiTSPIPDE.TabIndex = 14
		Me.chkQTYvaiTSPIPDE.UseCompatibleTextRendering = True
		Me.chkQTYvaiTSPIPDL.AutoSize = True
		Me.chkQTYvaiTSPIPDL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQTYvaiTSPIPDL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQTYvaiTSPIPDL.Location = New System.Drawing.Point(50, 196)
		Me.chkQTYvaiTSPIPDL.Name = "chkQTYvaiTSPIPDL"
		Me.chkQTYvaiTSPIPDL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQTYvaiTSPIPDL.Size = New System.Drawing.Size(15, 14)
		Me.chkQTYvaiTSPIPDL.TabIndex = 15
		Me.chkQTYvaiTSPIPDL.UseCompatibleTextRendering = True
		Me.chkQTYvaiTCPIBACE.AutoSize = True
		Me.chkQTYvaiTCPIBACE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQTYvaiTCPIBACE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQTYvaiTCPIBACE.Location = New System.Drawing.Point(15, 156)
		Me.chkQTYvaiTCPIBACE.Name = "chkQTYvaiTCPIBACE"
		Me.chkQTYvaiTCPIBACE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQTYvaiTCPIBACE.Size = New System.Drawing.Size(15, 14)
		Me.chkQTYvaiTCPIBACE.TabIndex = 10
		Me.chkQTYvaiTCPIBACE.UseCompatibleTextRendering = True
		Me.chkQTYvaiTSPIEDL.AutoSize = True
		Me.chkQTYvaiTSPIEDL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQTYvaiTSPIEDL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQTYvaiTSPIEDL.Location = New System.Drawing.Point(50, 216)
		Me.chkQTYvaiTSPIEDL.Name = "chkQTYvaiTSPIEDL"
		Me.chkQTYvaiTSPIEDL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQTYvaiTSPIEDL.Size = New System.Drawing.Size(15, 14)
		Me.chkQTYvaiTSPIEDL.TabIndex = 17
		Me.chkQTYvaiTSPIEDL.UseCompatibleTextRendering = True
		Me.chkQTYvaiTCPIBACL.AutoSize = True
		Me.chkQTYvaiTCPIBACL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQTYvaiTCPIBACL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQTYvaiTCPIBACL.Location = New System.Drawing.Point(50, 155)
		Me.chkQTYvaiTCPIBACL.Name = "chkQTYvaiTCPIBACL"
		Me.chkQTYvaiTCPIBACL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQTYvaiTCPIBACL.Size = New System.Drawing.Size(15, 14)
		Me.chkQTYvaiTCPIBACL.TabIndex = 11
		Me.chkQTYvaiTCPIBACL.UseCompatibleTextRendering = True
		Me.chkQTYvaiTSPIEDE.AutoSize = True
		Me.chkQTYvaiTSPIEDE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQTYvaiTSPIEDE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQTYvaiTSPIEDE.Location = New System.Drawing.Point(15, 216)
		Me.chkQTYvaiTSPIEDE.Name = "chkQTYvaiTSPIEDE"
		Me.chkQTYvaiTSPIEDE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQTYvaiTSPIEDE.Size = New System.Drawing.Size(15, 14)
		Me.chkQTYvaiTSPIEDE.TabIndex = 16
		Me.chkQTYvaiTSPIEDE.UseCompatibleTextRendering = True
		Me.chkQTYvaiTCPIEACL.AutoSize = True
		Me.chkQTYvaiTCPIEACL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQTYvaiTCPIEACL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQTYvaiTCPIEACL.Location = New System.Drawing.Point(50, 176)
		Me.chkQTYvaiTCPIEACL.Name = "chkQTYvaiTCPIEACL"
		Me.chkQTYvaiTCPIEACL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQTYvaiTCPIEACL.Size = New System.Drawing.Size(15, 14)
		Me.chkQTYvaiTCPIEACL.TabIndex = 13
		Me.chkQTYvaiTCPIEACL.UseCompatibleTextRendering = True
		Me.chkQTYvaiTCPIEACE.AutoSize = True
		Me.chkQTYvaiTCPIEACE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkQTYvaiTCPIEACE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkQTYvaiTCPIEACE.Location = New System.Drawing.Point(15, 176)
		Me.chkQTYvaiTCPIEACE.Name = "chkQTYvaiTCPIEACE"
		Me.chkQTYvaiTCPIEACE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkQTYvaiTCPIEACE.Size = New System.Drawing.Size(15, 14)
		Me.chkQTYvaiTCPIEACE.TabIndex = 12
		Me.chkQTYvaiTCPIEACE.UseCompatibleTextRendering = True
		Me.Label27.AutoSize = True
		Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label27.Location = New System.Drawing.Point(6, 74)
		Me.Label27.Name = "Label27"
		Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label27.Size = New System.Drawing.Size(33, 13)
		Me.Label27.TabIndex = 1
		Me.Label27.Text = "SPI(t)"
		Me.Label264.AutoSize = True
		Me.Label264.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label264.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label264.Location = New System.Drawing.Point(6, 55)
		Me.Label264.Name = "Label264"
		Me.Label264.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label264.Size = New System.Drawing.Size(24, 13)
		Me.Label264.TabIndex = 0
		Me.Label264.Text = "SPI"
		Me.Label265.AutoSize = True
		Me.Label265.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label265.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label265.Location = New System.Drawing.Point(6, 115)
		Me.Label265.Name = "Label265"
		Me.Label265.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label265.Size = New System.Drawing.Size(25, 13)
		Me.Label265.TabIndex = 3
		Me.Label265.Text = "SRI"
		Me.Label266.AutoSize = True
		Me.Label266.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label266.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label266.Location = New System.Drawing.Point(6, 135)
		Me.Label266.Name = "Label266"
		Me.Label266.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label266.Size = New System.Drawing.Size(38, 13)
		Me.Label266.TabIndex = 4
		Me.Label266.Text = "SPSPI"
		Me.Label267.AutoSize = True
		Me.Label267.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label267.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label267.Location = New System.Drawing.Point(6, 155)
		Me.Label267.Name = "Label267"
		Me.Label267.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label267.Size = New System.Drawing.Size(24, 13)
		Me.Label267.TabIndex = 5
		Me.Label267.Text = "PPI"
		Me.Label29.AutoSize = True
		Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label29.Location = New System.Drawing.Point(6, 215)
		Me.Label29.Name = "Label29"
		Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label29.Size = New System.Drawing.Size(52, 13)
		Me.Label29.TabIndex = 8
		Me.Label29.Text = "TSPI(PD)"
		Me.Label28.AutoSize = True
		Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label28.Location = New System.Drawing.Point(6, 236)
		Me.Label28.Name = "Label28"
		Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label28.Size = New System.Drawing.Size(52, 13)
		Me.Label28.TabIndex = 9
		Me.Label28.Text = "TSPI(ED)"
		Me.Label268.AutoSize = True
		Me.Label268.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label268.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label268.Location = New System.Drawing.Point(6, 175)
		Me.Label268.Name = "Label268"
		Me.Label268.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label268.Size = New System.Drawing.Size(58, 13)
		Me.Label268.TabIndex = 6
		Me.Label268.Text = "TCPI(BAC)"
		Me.Label269.AutoSize = True
		Me.Label269.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label269.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label269.Location = New System.Drawing.Point(6, 195)
		Me.Label269.Name = "Label269"
		Me.Label269.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label269.Size = New System.Drawing.Size(58, 13)
		Me.Label269.TabIndex = 7
		Me.Label269.Text = "TCPI(EAC)"
		Me.Label270.AutoSize = True
		Me.Label270.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label270.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label270.Location = New System.Drawing.Point(6, 95)
		Me.Label270.Name = "Label270"
		Me.Label270.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label270.Size = New System.Drawing.Size(73, 13)
		Me.Label270.TabIndex = 2
		Me.Label270.Text = "CPI/WPI/QPI"
		Me.Frame16.Controls.Add(Me.Frame17)
		Me.Frame16.Controls.Add(Me.Frame18)
		Me.Frame16.Controls.Add(Me.Frame19)
		Me.Frame16.Controls.Add(Me.Label25)
		Me.Frame16.Controls.Add(Me.Label36)
		Me.Frame16.Controls.Add(Me.Label238)
		Me.Frame16.Controls.Add(Me.Label38)
		Me.Frame16.Controls.Add(Me.Label239)
		Me.Frame16.Controls.Add(Me.Label240)
		Me.Frame16.Controls.Add(Me.Label241)
		Me.Frame16.Controls.Add(Me.Label242)
		Me.Frame16.Controls.Add(Me.Label243)
		Me.Frame16.Controls.Add(Me.Label37)
		Me.Frame16.Controls.Add(Me.Label244)
		Me.Frame16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame16.Location = New System.Drawing.Point(3, 25)
		Me.Frame16.Name = "Frame16"
		Me.Frame16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame16.Size = New System.Drawing.Size(385, 291)
		Me.Frame16.TabIndex = 1
		Me.Frame16.TabStop = False
		Me.Frame16.Text = "Variance Graphs"
		Me.Frame16.UseCompatibleTextRendering = True
		Me.Frame17.Controls.Add(Me.Label228)
		Me.Frame17.Controls.Add(Me.Label229)
		Me.Frame17.Controls.Add(Me.chkCSTvaiSVtE)
		Me.Frame17.Controls.Add(Me.chkCSTvaiSV2E)
		Me.Frame17.Controls.Add(Me.chkCSTvaiSVE)
		Me.Frame17.Controls.Add(Me.chkCSTvaiSV2L)
		Me.Frame17.Controls.Add(Me.chkCSTvaiSVtL)
		Me.Frame17.Controls.Add(Me.chkCSTvaiSVL)
		Me.Frame17.Controls.Add(Me.chkCSTvaiCV2E)
		Me.Frame17.Controls.Add(Me.chkCSTvaiCV2L)
		Me.Frame17.Controls.Add(Me.chkCSTvaiCVE)
		Me.Frame17.Controls.Add(Me.chkCSTvaiCVL)
		Me.Frame17.Controls.Add(Me.chkCSTvaiSPV2E)
		Me.Frame17.Controls.Add(Me.chkCSTvaiSPVE)
		Me.Frame17.Controls.Add(Me.chkCSTvaiSPV2L)
		Me.Frame17.Controls.Add(Me.chkCSTvaiSPVL)
		Me.Frame17.Controls.Add(Me.chkSPvaiPPE)
		Me.Frame17.Controls.Add(Me.chkSPvaiPE)
		Me.Frame17.Controls.Add(Me.chkSPvaiPL)
		Me.Frame17.Controls.Add(Me.chkSPvaiSPSVE)
		Me.Frame17.Controls.Add(Me.chkSPvaiSPSVL)
		Me.Frame17.Controls.Add(Me.chkSPvaiPVARE)
		Me.Frame17.Controls.Add(Me.chkSPvaiPVARL)
		Me.Frame17.Controls.Add(Me.chkSPvaiPPL)
		Me.Frame17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame17.Location = New System.Drawing.Point(92, 19)
		Me.Frame17.Name = "Frame17"
		Me.Frame17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame17.Size = New System.Drawing.Size(88, 262)
		Me.Frame17.TabIndex = 8
		Me.Frame17.TabStop = False
		Me.Frame17.Text = "Cost"
		Me.Frame17.UseCompatibleTextRendering = True
		Me.Label228.AutoSize = True
		Me.Label228.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label228.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label228.Location = New System.Drawing.Point(6, 16)
		Me.Label228.Name = "Label228"
		Me.Label228.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label228.Size = New System.Drawing.Size(30, 17)
		Me.Label228.TabIndex = 0
		Me.Label228.Text = "Early"
		Me.Label228.UseCompatibleTextRendering = True
		Me.Label229.AutoSize = True
		Me.Label229.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label229.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label229.Location = New System.Drawing.Point(42, 16)
		Me.Label229.Name = "Label229"
		Me.Label229.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label229.Size = New System.Drawing.Size(26, 17)
		Me.Label229.TabIndex = 1
		Me.Label229.Text = "Late"
		Me.Label229.UseCompatibleTextRendering = True
		Me.chkCSTvaiSVtE.AutoSize = True
		Me.chkCSTvaiSVtE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTvaiSVtE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTvaiSVtE.Location = New System.Drawing.Point(16, 76)
		Me.chkCSTvaiSVtE.Name = "chkCSTvaiSVtE"
		Me.chkCSTvaiSVtE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTvaiSVtE.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTvaiSVtE.TabIndex = 4
		Me.chkCSTvaiSVtE.UseCompatibleTextRendering = True
		Me.chkCSTvaiSVtE.UseVisualStyleBackColor = True
		Me.chkCSTvaiSV2E.AutoSize = True
		Me.chkCSTvaiSV2E.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTvaiSV2E.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTvaiSV2E.Location = New System.Drawing.Point(16, 56)
		Me.chkCSTvaiSV2E.Name = "chkCSTvaiSV2E"
		Me.chkCSTvaiSV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTvaiSV2E.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTvaiSV2E.TabIndex = 2
		Me.chkCSTvaiSV2E.UseCompatibleTextRendering = True
		Me.chkCSTvaiSV2E.UseVisualStyleBackColor = True
		Me.chkCSTvaiSVE.AutoSize = True
		Me.chkCSTvaiSVE.Checked = True
		Me.chkCSTvaiSVE.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkCSTvaiSVE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTvaiSVE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTvaiSVE.Location = New System.Drawing.Point(16, 36)
		Me.chkCSTvaiSVE.Name = "chkCSTvaiSVE"
		Me.chkCSTvaiSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTvaiSVE.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTvaiSVE.TabIndex = 2
		Me.chkCSTvaiSVE.UseCompatibleTextRendering = True
		Me.chkCSTvaiSVE.UseVisualStyleBackColor = True
		Me.chkCSTvaiSV2L.AutoSize = True
		Me.chkCSTvaiSV2L.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTvaiSV2L.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTvaiSV2L.Location = New System.Drawing.Point(50, 56)
		Me.chkCSTvaiSV2L.Name = "chkCSTvaiSV2L"
		Me.chkCSTvaiSV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTvaiSV2L.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTvaiSV2L.TabIndex = 3
		Me.chkCSTvaiSV2L.UseCompatibleTextRendering = True
		Me.chkCSTvaiSV2L.UseVisualStyleBackColor = True
		Me.chkCSTvaiSVtL.AutoSize = True
		Me.chkCSTvaiSVtL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTvaiSVtL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTvaiSVtL.Location = New System.Drawing.Point(50, 76)
		Me.chkCSTvaiSVtL.Name = "chkCSTvaiSVtL"
		Me.chkCSTvaiSVtL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTvaiSVtL.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTvaiSVtL.TabIndex = 5
		Me.chkCSTvaiSVtL.UseCompatibleTextRendering = True
		Me.chkCSTvaiSVtL.UseVisualStyleBackColor = True
		Me.chkCSTvaiSVL.AutoSize = True
		Me.chkCSTvaiSVL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTvaiSVL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTvaiSVL.Location = New System.Drawing.Point(50, 36)
		Me.chkCSTvaiSVL.Name = "chkCSTvaiSVL"
		Me.chkCSTvaiSVL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTvaiSVL.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTvaiSVL.TabIndex = 3
		Me.chkCSTvaiSVL.UseCompatibleTextRendering = True
		Me.chkCSTvaiSVL.UseVisualStyleBackColor = True
		Me.chkCSTvaiCV2E.AutoSize = True
		Me.chkCSTvaiCV2E.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTvaiCV2E.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTvaiCV2E.Location = New System.Drawing.Point(16, 116)
		Me.chkCSTvaiCV2E.Name = "chkCSTvaiCV2E"
		Me.chkCSTvaiCV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTvaiCV2E.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTvaiCV2E.TabIndex = 6
		Me.chkCSTvaiCV2E.UseCompatibleTextRendering = True
		Me.chkCSTvaiCV2E.UseVisualStyleBackColor = True
		Me.chkCSTvaiCV2L.AutoSize = True
		Me.chkCSTvaiCV2L.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTvaiCV2L.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTvaiCV2L.Location = New System.Drawing.Point(50, 116)
		Me.chkCSTvaiCV2L.Name = "chkCSTvaiCV2L"
		Me.chkCSTvaiCV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTvaiCV2L.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTvaiCV2L.TabIndex = 7
		Me.chkCSTvaiCV2L.UseCompatibleTextRendering = True
		Me.chkCSTvaiCV2L.UseVisualStyleBackColor = True
		Me.chkCSTvaiCVE.AutoSize = True
		Me.chkCSTvaiCVE.Checked = True
		Me.chkCSTvaiCVE.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkCSTvaiCVE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTvaiCVE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTvaiCVE.Location = New System.Drawing.Point(16, 96)
		Me.chkCSTvaiCVE.Name = "chkCSTvaiCVE"
		Me.chkCSTvaiCVE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTvaiCVE.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTvaiCVE.TabIndex = 6
		Me.chkCSTvaiCVE.UseCompatibleTextRendering = True
		Me.chkCSTvaiCVE.UseVisualStyleBackColor = True
		Me.chkCSTvaiCVL.AutoSize = True
		Me.chkCSTvaiCVL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTvaiCVL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTvaiCVL.Location = New System.Drawing.Point(50, 96)
		Me.chkCSTvaiCVL.Name = "chkCSTvaiCVL"
		Me.chkCSTvaiCVL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTvaiCVL.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTvaiCVL.TabIndex = 7
		Me.chkCSTvaiCVL.UseCompatibleTextRendering = True
		Me.chkCSTvaiCVL.UseVisualStyleBackColor = True
		Me.chkCSTvaiSPV2E.AutoSize = True
		Me.chkCSTvaiSPV2E.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTvaiSPV2E.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTvaiSPV2E.Location = New System.Drawing.Point(16, 156)
		Me.chkCSTvaiSPV2E.Name = "chkCSTvaiSPV2E"
		Me.chkCSTvaiSPV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTvaiSPV2E.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTvaiSPV2E.TabIndex = 8
		Me.chkCSTvaiSPV2E.UseCompatibleTextRendering = True
		Me.chkCSTvaiSPV2E.UseVisualStyleBackColor = True
		Me.chkCSTvaiSPVE.AutoSize = True
		Me.chkCSTvaiSPVE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTvaiSPVE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTvaiSPVE.Location = New System.Drawing.Point(16, 136)
		Me.chkCSTvaiSPVE.Name = "chkCSTvaiSPVE"
		Me.chkCSTvaiSPVE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTvaiSPVE.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTvaiSPVE.TabIndex = 8
		Me.chkCSTvaiSPVE.UseCompatibleTextRendering = True
		Me.chkCSTvaiSPVE.UseVisualStyleBackColor = True
		Me.chkCSTvaiSPV2L.AutoSize = True
		Me.chkCSTvaiSPV2L.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTvaiSPV2L.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTvaiSPV2L.Location = New System.Drawing.Point(50, 156)
		Me.chkCSTvaiSPV2L.Name = "chkCSTvaiSPV2L"
		Me.chkCSTvaiSPV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTvaiSPV2L.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTvaiSPV2L.TabIndex = 9
		Me.chkCSTvaiSPV2L.UseCompatibleTextRendering = True
		Me.chkCSTvaiSPV2L.UseVisualStyleBackColor = True
		Me.chkCSTvaiSPVL.AutoSize = True
		Me.chkCSTvaiSPVL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTvaiSPVL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTvaiSPVL.Location = New System.Drawing.Point(50, 136)
		Me.chkCSTvaiSPVL.Name = "chkCSTvaiSPVL"
		Me.chkCSTvaiSPVL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTvaiSPVL.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTvaiSPVL.TabIndex = 9
		Me.chkCSTvaiSPVL.UseCompatibleTextRendering = True
		Me.chkCSTvaiSPVL.UseVisualStyleBackColor = True
		Me.chkSPvaiPPE.AutoSize = True
		Me.chkSPvaiPPE.Checked = True
		Me.chkSPvaiPPE.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkSPvaiPPE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSPvaiPPE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSPvaiPPE.Location = New System.Drawing.Point(16, 196)
		Me.chkSPvaiPPE.Name = "chkSPvaiPPE"
		Me.chkSPvaiPPE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSPvaiPPE.Size = New System.Drawing.Size(15, 14)
		Me.chkSPvaiPPE.TabIndex = 12
		Me.chkSPvaiPPE.UseCompatibleTextRendering = True
		Me.chkSPvaiPPE.UseVisualStyleBackColor = True
		Me.chkSPvaiPE.AutoSize = True
		Me.chkSPvaiPE.Checked = True
		Me.chkSPvaiPE.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkSPvaiPE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSPvaiPE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSPvaiPE.Location = New System.Drawing.Point(16, 176)
		Me.chkSPvaiPE.Name = "chkSPvaiPE"
		Me.chkSPvaiPE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSPvaiPE.Size = New System.Drawing.Size(15, 14)
		Me.chkSPvaiPE.TabIndex = 10
		Me.chkSPvaiPE.UseCompatibleTextRendering = True
		Me.chkSPvaiPE.UseVisualStyleBackColor = True
		Me.chkSPvaiPL.AutoSize = True
		Me.chkSPvaiPL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSPvaiPL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSPvaiPL.Location = New System.Drawing.Point(50, 176)
		Me.chkSPvaiPL.Name = "chkSPvaiPL"
		Me.chkSPvaiPL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSPvaiPL.Size = New System.Drawing.Size(15, 14)
		Me.chkSPvaiPL.TabIndex = 11
		Me.chkSPvaiPL.UseCompatibleTextRendering = True
		Me.chkSPvaiPL.UseVisualStyleBackColor = True
		Me.chkSPvaiSPSVE.AutoSize = True
		Me.chkSPvaiSPSVE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSPvaiSPSVE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSPvaiSPSVE.Location = New System.Drawing.Point(16, 216)
		Me.chkSPvaiSPSVE.Name = "chkSPvaiSPSVE"
		Me.chkSPvaiSPSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSPvaiSPSVE.Size = New System.Drawing.Size(15, 14)
		Me.chkSPvaiSPSVE.TabIndex = 14
		Me.chkSPvaiSPSVE.UseCompatibleTextRendering = True
		Me.chkSPvaiSPSVE.UseVisualStyleBackColor = True
		Me.chkSPvaiSPSVL.AutoSize = True
		Me.chkSPvaiSPSVL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSPvaiSPSVL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSPvaiSPSVL.Location = New System.Drawing.Point(50, 216)
		Me.chkSPvaiSPSVL.Name = "chkSPvaiSPSVL"
		Me.chkSPvaiSPSVL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSPvaiSPSVL.Size = New System.Drawing.Size(15, 14)
		Me.chkSPvaiSPSVL.TabIndex = 15
		Me.chkSPvaiSPSVL.UseCompatibleTextRendering = True
		Me.chkSPvaiSPSVL.UseVisualStyleBackColor = True
		Me.chkSPvaiPVARE.AutoSize = True
		Me.chkSPvaiPVARE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSPvaiPVARE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSPvaiPVARE.Location = New System.Drawing.Point(16, 236)
		Me.chkSPvaiPVARE.Name = "chkSPvaiPVARE"
		Me.chkSPvaiPVARE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSPvaiPVARE.Size = New System.Drawing.Size(15, 14)
		Me.chkSPvaiPVARE.TabIndex = 16
		Me.chkSPvaiPVARE.UseCompatibleTextRendering = True
		Me.chkSPvaiPVARE.UseVisualStyleBackColor = True
		Me.chkSPvaiPVARL.AutoSize = True
		Me.chkSPvaiPVARL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSPvaiPVARL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSPvaiPVARL.Location = New System.Drawing.Point(50, 236)
		Me.chkSPvaiPVARL.Name = "chkSPvaiPVARL"
		Me.chkSPvaiPVARL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSPvaiPVARL.Size = New System.Drawing.Size(15, 14)
		Me.chkSPvaiPVARL.TabIndex = 17
		Me.chkSPvaiPVARL.UseCompatibleTextRendering = True
		Me.chkSPvaiPVARL.UseVisualStyleBackColor = True
		Me.chkSPvaiPPL.AutoSize = True
		Me.chkSPvaiPPL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSPvaiPPL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSPvaiPPL.Location = New System.Drawing.Point(50, 196)
		Me.chkSPvaiPPL.Name = "chkSPvaiPPL"
		Me.chkSPvaiPPL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSPvaiPPL.Size = New System.Drawing.Size(15, 14)
		Me.chkSPvaiPPL.TabIndex = 13
		Me.chkSPvaiPPL.UseCompatibleTextRendering = True
		Me.chkSPvaiPPL.UseVisualStyleBackColor = True
		Me.Frame18.Controls.Add(Me.chkWRKvaiSPV2E)
		Me.Frame18.Controls.Add(Me.chkWRKvaiSPV2L)
		Me.Frame18.Controls.Add(Me.chkWRKvaiSPVE)
		Me.Frame18.Controls.Add(Me.chkWRKvaiSPVL)
		Me.Frame18.Controls.Add(Me.Label230)
		Me.Frame18.Controls.Add(Me.Label231)
		Me.Frame18.Controls.Add(Me.chkWRKvaiSVtE)
		Me.Frame18.Controls.Add(Me.chkWRKvaiSVtL)
		Me.Frame18.Controls.Add(Me.chkWRKvaiSV2E)
		Me.Frame18.Controls.Add(Me.chkWRKvaiSV2L)
		Me.Frame18.Controls.Add(Me.chkWRKvaiSVE)
		Me.Frame18.Controls.Add(Me.chkWRKvaiSVL)
		Me.Frame18.Controls.Add(Me.chkWRKvaiCV2E)
		Me.Frame18.Controls.Add(Me.chkWRKvaiCV2L)
		Me.Frame18.Controls.Add(Me.chkWRKvaiCVE)
		Me.Frame18.Controls.Add(Me.chkWRKvaiCVL)
		Me.Frame18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame18.Location = New System.Drawing.Point(186, 19)
		Me.Frame18.Name = "Frame18"
		Me.Frame18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame18.Size = New System.Drawing.Size(88, 262)
		Me.Frame18.TabIndex = 9
		Me.Frame18.TabStop = False
		Me.Frame18.Text = "Work"
		Me.Frame18.UseCompatibleTextRendering = True
		Me.chkWRKvaiSPV2E.AutoSize = True
		Me.chkWRKvaiSPV2E.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWRKvaiSPV2E.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWRKvaiSPV2E.Location = New System.Drawing.Point(12, 156)
		Me.chkWRKvaiSPV2E.Name = "chkWRKvaiSPV2E"
		Me.chkWRKvaiSPV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWRKvaiSPV2E.Size = New System.Drawing.Size(15, 14)
		Me.chkWRKvaiSPV2E.TabIndex = 8
		Me.chkWRKvaiSPV2E.UseCompatibleTextRendering = True
		Me.chkWRKvaiSPV2E.UseVisualStyleBackColor = True
		Me.chkWRKvaiSPV2L.AutoSize = True
		Me.chkWRKvaiSPV2L.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWRKvaiSPV2L.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWRKvaiSPV2L.Location = New System.Drawing.Point(44, 156)
		Me.chkWRKvaiSPV2L.Name = "chkWRKvaiSPV2L"
		Me.chkWRKvaiSPV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWRKvaiSPV2L.Size = New System.Drawing.Size(15, 14)
		Me.chkWRKvaiSPV2L.TabIndex = 9
		Me.chkWRKvaiSPV2L.UseCompatibleTextRendering = True
		Me.chkWRKvaiSPV2L.UseVisualStyleBackColor = True
		Me.chkWRKvaiSPVE.AutoSize = True
		Me.chkWRKvaiSPVE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWRKvaiSPVE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWRKvaiSPVE.Location = New System.Drawing.Point(12, 136)
		Me.chkWRKvaiSPVE.Name = "chkWRKvaiSPVE"
		Me.chkWRKvaiSPVE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWRKvaiSPVE.Size = New System.Drawing.Size(15, 14)
		Me.chkWRKvaiSPVE.TabIndex = 8
		Me.chkWRKvaiSPVE.UseCompatibleTextRendering = True
		Me.chkWRKvaiSPVE.UseVisualStyleBackColor = True
		Me.chkWRKvaiSPVL.AutoSize = True
		Me.chkWRKvaiSPVL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWRKvaiSPVL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWRKvaiSPVL.Location = New System.Drawing.Point(44, 136)
		Me.chkWRKvaiSPVL.Name = "chkWRKvaiSPVL"
		Me.chkWRKvaiSPVL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWRKvaiSPVL.Size = New System.Drawing.Size(15, 14)
		Me.chkWRKvaiSPVL.TabIndex = 9
		Me.chkWRKvaiSPVL.UseCompatibleTextRendering = True
		Me.chkWRKvaiSPVL.UseVisualStyleBackColor = True
		Me.Label230.AutoSize = True
		Me.Label230.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label230.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label230.Location = New System.Drawing.Point(6, 16)
		Me.Label230.Name = "Label230"
		Me.Label230.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label230.Size = New System.Drawing.Size(30, 17)
		Me.Label230.TabIndex = 0
		Me.Label230.Text = "Early"
		Me.Label230.UseCompatibleTextRendering = True
		Me.Label231.AutoSize = True
		Me.Label231.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label231.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label231.Location = New System.Drawing.Point(42, 16)
		Me.Label231.Name = "Label231"
		Me.Label231.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label231.Size = New System.Drawing.Size(26, 17)
		Me.Label231.TabIndex = 1
		Me.Label231.Text = "Late"
		Me.Label231.UseCompatibleTextRendering = True
		Me.chkWRKvaiSVtE.AutoSize = True
		Me.chkWRKvaiSVtE.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
#End Region 
End Class
