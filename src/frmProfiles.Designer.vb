<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProfiles
#Region "Windows Form Designer generated code "
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProfiles))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.timerValusChanged = New System.Windows.Forms.Timer(Me.components)
        Me.lstProfiles = New System.Windows.Forms.ListBox
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdOkay = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.lblPercent9 = New System.Windows.Forms.Label
        Me.lblPercent7 = New System.Windows.Forms.Label
        Me.lblPercent8 = New System.Windows.Forms.Label
        Me.lblPercent6 = New System.Windows.Forms.Label
        Me.lblPercent5 = New System.Windows.Forms.Label
        Me.lblPercent4 = New System.Windows.Forms.Label
        Me.lblPercent3 = New System.Windows.Forms.Label
        Me.lblPercent2 = New System.Windows.Forms.Label
        Me.lblPercent1 = New System.Windows.Forms.Label
        Me.lblPercent0 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPercent9 = New System.Windows.Forms.TextBox
        Me.txtPercent8 = New System.Windows.Forms.TextBox
        Me.txtPercent7 = New System.Windows.Forms.TextBox
        Me.txtPercent6 = New System.Windows.Forms.TextBox
        Me.txtPercent5 = New System.Windows.Forms.TextBox
        Me.txtPercent4 = New System.Windows.Forms.TextBox
        Me.txtPercent3 = New System.Windows.Forms.TextBox
        Me.txtPercent2 = New System.Windows.Forms.TextBox
        Me.txtPercent1 = New System.Windows.Forms.TextBox
        Me.txtPercent0 = New System.Windows.Forms.TextBox
        Me.txtShortName = New System.Windows.Forms.TextBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.cmdSave = New System.Windows.Forms.Button
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstProfiles
        '
        Me.lstProfiles.BackColor = System.Drawing.SystemColors.Window
        Me.lstProfiles.ColumnWidth = 393
        Me.lstProfiles.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstProfiles.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstProfiles.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.lstProfiles.Location = New System.Drawing.Point(12, 12)
        Me.lstProfiles.Name = "lstProfiles"
        Me.lstProfiles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstProfiles.Size = New System.Drawing.Size(467, 108)
        Me.lstProfiles.TabIndex = 0
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.Location = New System.Drawing.Point(12, 270)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdd.Size = New System.Drawing.Size(120, 23)
        Me.cmdAdd.TabIndex = 2
        Me.cmdAdd.Text = "Create New Profile"
        Me.cmdAdd.UseCompatibleTextRendering = True
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmdOkay
        '
        Me.cmdOkay.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOkay.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOkay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOkay.Location = New System.Drawing.Point(404, 270)
        Me.cmdOkay.Name = "cmdOkay"
        Me.cmdOkay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOkay.Size = New System.Drawing.Size(75, 23)
        Me.cmdOkay.TabIndex = 3
        Me.cmdOkay.Text = "OK"
        Me.cmdOkay.UseCompatibleTextRendering = True
        Me.cmdOkay.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(179, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Description"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.UseCompatibleTextRendering = True
        '
        'txtDescription
        '
        Me.txtDescription.AcceptsReturn = True
        Me.txtDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescription.Location = New System.Drawing.Point(246, 19)
        Me.txtDescription.MaxLength = 0
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescription.Size = New System.Drawing.Size(214, 20)
        Me.txtDescription.TabIndex = 3
        '
        'lblPercent9
        '
        Me.lblPercent9.AutoSize = True
        Me.lblPercent9.BackColor = System.Drawing.SystemColors.Control
        Me.lblPercent9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPercent9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPercent9.Location = New System.Drawing.Point(423, 84)
        Me.lblPercent9.Name = "lblPercent9"
        Me.lblPercent9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPercent9.Size = New System.Drawing.Size(33, 17)
        Me.lblPercent9.TabIndex = 24
        Me.lblPercent9.Text = "100%"
        Me.lblPercent9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblPercent9.UseCompatibleTextRendering = True
        '
        'lblPercent7
        '
        Me.lblPercent7.AutoSize = True
        Me.lblPercent7.BackColor = System.Drawing.SystemColors.Control
        Me.lblPercent7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPercent7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPercent7.Location = New System.Drawing.Point(331, 84)
        Me.lblPercent7.Name = "lblPercent7"
        Me.lblPercent7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPercent7.Size = New System.Drawing.Size(33, 17)
        Me.lblPercent7.TabIndex = 20
        Me.lblPercent7.Text = "100%"
        Me.lblPercent7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblPercent7.UseCompatibleTextRendering = True
        '
        'lblPercent8
        '
        Me.lblPercent8.AutoSize = True
        Me.lblPercent8.BackColor = System.Drawing.SystemColors.Control
        Me.lblPercent8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPercent8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPercent8.Location = New System.Drawing.Point(377, 84)
        Me.lblPercent8.Name = "lblPercent8"
        Me.lblPercent8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPercent8.Size = New System.Drawing.Size(33, 17)
        Me.lblPercent8.TabIndex = 22
        Me.lblPercent8.Text = "100%"
        Me.lblPercent8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblPercent8.UseCompatibleTextRendering = True
        '
        'lblPercent6
        '
        Me.lblPercent6.AutoSize = True
        Me.lblPercent6.BackColor = System.Drawing.SystemColors.Control
        Me.lblPercent6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPercent6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPercent6.Location = New System.Drawing.Point(285, 84)
        Me.lblPercent6.Name = "lblPercent6"
        Me.lblPercent6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPercent6.Size = New System.Drawing.Size(33, 17)
        Me.lblPercent6.TabIndex = 18
        Me.lblPercent6.Text = "100%"
        Me.lblPercent6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblPercent6.UseCompatibleTextRendering = True
        '
        'lblPercent5
        '
        Me.lblPercent5.AutoSize = True
        Me.lblPercent5.BackColor = System.Drawing.SystemColors.Control
        Me.lblPercent5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPercent5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPercent5.Location = New System.Drawing.Point(239, 84)
        Me.lblPercent5.Name = "lblPercent5"
        Me.lblPercent5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPercent5.Size = New System.Drawing.Size(33, 17)
        Me.lblPercent5.TabIndex = 16
        Me.lblPercent5.Text = "100%"
        Me.lblPercent5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblPercent5.UseCompatibleTextRendering = True
        '
        'lblPercent4
        '
        Me.lblPercent4.AutoSize = True
        Me.lblPercent4.BackColor = System.Drawing.SystemColors.Control
        Me.lblPercent4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPercent4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPercent4.Location = New System.Drawing.Point(193, 84)
        Me.lblPercent4.Name = "lblPercent4"
        Me.lblPercent4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPercent4.Size = New System.Drawing.Size(33, 17)
        Me.lblPercent4.TabIndex = 14
        Me.lblPercent4.Text = "100%"
        Me.lblPercent4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblPercent4.UseCompatibleTextRendering = True
        '
        'lblPercent3
        '
        Me.lblPercent3.AutoSize = True
        Me.lblPercent3.BackColor = System.Drawing.SystemColors.Control
        Me.lblPercent3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPercent3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPercent3.Location = New System.Drawing.Point(147, 84)
        Me.lblPercent3.Name = "lblPercent3"
        Me.lblPercent3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPercent3.Size = New System.Drawing.Size(33, 17)
        Me.lblPercent3.TabIndex = 12
        Me.lblPercent3.Text = "100%"
        Me.lblPercent3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblPercent3.UseCompatibleTextRendering = True
        '
        'lblPercent2
        '
        Me.lblPercent2.AutoSize = True
        Me.lblPercent2.BackColor = System.Drawing.SystemColors.Control
        Me.lblPercent2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPercent2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPercent2.Location = New System.Drawing.Point(101, 84)
        Me.lblPercent2.Name = "lblPercent2"
        Me.lblPercent2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPercent2.Size = New System.Drawing.Size(33, 17)
        Me.lblPercent2.TabIndex = 10
        Me.lblPercent2.Text = "100%"
        Me.lblPercent2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblPercent2.UseCompatibleTextRendering = True
        '
        'lblPercent1
        '
        Me.lblPercent1.AutoSize = True
        Me.lblPercent1.BackColor = System.Drawing.SystemColors.Control
        Me.lblPercent1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPercent1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPercent1.Location = New System.Drawing.Point(55, 84)
        Me.lblPercent1.Name = "lblPercent1"
        Me.lblPercent1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPercent1.Size = New System.Drawing.Size(33, 17)
        Me.lblPercent1.TabIndex = 8
        Me.lblPercent1.Text = "100%"
        Me.lblPercent1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblPercent1.UseCompatibleTextRendering = True
        '
        'lblPercent0
        '
        Me.lblPercent0.AutoSize = True
        Me.lblPercent0.BackColor = System.Drawing.SystemColors.Control
        Me.lblPercent0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPercent0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPercent0.Location = New System.Drawing.Point(9, 84)
        Me.lblPercent0.Name = "lblPercent0"
        Me.lblPercent0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPercent0.Size = New System.Drawing.Size(33, 17)
        Me.lblPercent0.TabIndex = 6
        Me.lblPercent0.Text = "100%"
        Me.lblPercent0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblPercent0.UseCompatibleTextRendering = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Profile Values"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.UseCompatibleTextRendering = True
        '
        'txtPercent9
        '
        Me.txtPercent9.AcceptsReturn = True
        Me.txtPercent9.BackColor = System.Drawing.SystemColors.Window
        Me.txtPercent9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPercent9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPercent9.Location = New System.Drawing.Point(420, 61)
        Me.txtPercent9.MaxLength = 0
        Me.txtPercent9.Name = "txtPercent9"
        Me.txtPercent9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPercent9.Size = New System.Drawing.Size(40, 20)
        Me.txtPercent9.TabIndex = 23
        '
        'txtPercent8
        '
        Me.txtPercent8.AcceptsReturn = True
        Me.txtPercent8.BackColor = System.Drawing.SystemColors.Window
        Me.txtPercent8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPercent8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPercent8.Location = New System.Drawing.Point(374, 61)
        Me.txtPercent8.MaxLength = 0
        Me.txtPercent8.Name = "txtPercent8"
        Me.txtPercent8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPercent8.Size = New System.Drawing.Size(40, 20)
        Me.txtPercent8.TabIndex = 21
        '
        'txtPercent7
        '
        Me.txtPercent7.AcceptsReturn = True
        Me.txtPercent7.BackColor = System.Drawing.SystemColors.Window
        Me.txtPercent7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPercent7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPercent7.Location = New System.Drawing.Point(328, 61)
        Me.txtPercent7.MaxLength = 0
        Me.txtPercent7.Name = "txtPercent7"
        Me.txtPercent7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPercent7.Size = New System.Drawing.Size(40, 20)
        Me.txtPercent7.TabIndex = 19
        '
        'txtPercent6
        '
        Me.txtPercent6.AcceptsReturn = True
        Me.txtPercent6.BackColor = System.Drawing.SystemColors.Window
        Me.txtPercent6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPercent6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPercent6.Location = New System.Drawing.Point(282, 61)
        Me.txtPercent6.MaxLength = 0
        Me.txtPercent6.Name = "txtPercent6"
        Me.txtPercent6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPercent6.Size = New System.Drawing.Size(40, 20)
        Me.txtPercent6.TabIndex = 17
        '
        'txtPercent5
        '
        Me.txtPercent5.AcceptsReturn = True
        Me.txtPercent5.BackColor = System.Drawing.SystemColors.Window
        Me.txtPercent5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPercent5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPercent5.Location = New System.Drawing.Point(236, 61)
        Me.txtPercent5.MaxLength = 0
        Me.txtPercent5.Name = "txtPercent5"
        Me.txtPercent5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPercent5.Size = New System.Drawing.Size(40, 20)
        Me.txtPercent5.TabIndex = 15
        '
        'txtPercent4
        '
        Me.txtPercent4.AcceptsReturn = True
        Me.txtPercent4.BackColor = System.Drawing.SystemColors.Window
        Me.txtPercent4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPercent4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPercent4.Location = New System.Drawing.Point(190, 61)
        Me.txtPercent4.MaxLength = 0
        Me.txtPercent4.Name = "txtPercent4"
        Me.txtPercent4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPercent4.Size = New System.Drawing.Size(40, 20)
        Me.txtPercent4.TabIndex = 13
        '
        'txtPercent3
        '
        Me.txtPercent3.AcceptsReturn = True
        Me.txtPercent3.BackColor = System.Drawing.SystemColors.Window
        Me.txtPercent3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPercent3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPercent3.Location = New System.Drawing.Point(144, 61)
        Me.txtPercent3.MaxLength = 0
        Me.txtPercent3.Name = "txtPercent3"
        Me.txtPercent3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPercent3.Size = New System.Drawing.Size(40, 20)
        Me.txtPercent3.TabIndex = 11
        '
        'txtPercent2
        '
        Me.txtPercent2.AcceptsReturn = True
        Me.txtPercent2.BackColor = System.Drawing.SystemColors.Window
        Me.txtPercent2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPercent2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPercent2.Location = New System.Drawing.Point(98, 61)
        Me.txtPercent2.MaxLength = 0
        Me.txtPercent2.Name = "txtPercent2"
        Me.txtPercent2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPercent2.Size = New System.Drawing.Size(40, 20)
        Me.txtPercent2.TabIndex = 9
        '
        'txtPercent1
        '
        Me.txtPercent1.AcceptsReturn = True
        Me.txtPercent1.BackColor = System.Drawing.SystemColors.Window
        Me.txtPercent1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPercent1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPercent1.Location = New System.Drawing.Point(52, 61)
        Me.txtPercent1.MaxLength = 0
        Me.txtPercent1.Name = "txtPercent1"
        Me.txtPercent1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPercent1.Size = New System.Drawing.Size(40, 20)
        Me.txtPercent1.TabIndex = 7
        '
        'txtPercent0
        '
        Me.txtPercent0.AcceptsReturn = True
        Me.txtPercent0.BackColor = System.Drawing.SystemColors.Window
        Me.txtPercent0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPercent0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPercent0.Location = New System.Drawing.Point(6, 61)
        Me.txtPercent0.MaxLength = 0
        Me.txtPercent0.Name = "txtPercent0"
        Me.txtPercent0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPercent0.Size = New System.Drawing.Size(40, 20)
        Me.txtPercent0.TabIndex = 5
        '
        'txtShortName
        '
        Me.txtShortName.AcceptsReturn = True
        Me.txtShortName.BackColor = System.Drawing.SystemColors.Window
        Me.txtShortName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShortName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShortName.Location = New System.Drawing.Point(46, 19)
        Me.txtShortName.MaxLength = 0
        Me.txtShortName.Name = "txtShortName"
        Me.txtShortName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtShortName.Size = New System.Drawing.Size(96, 20)
        Me.txtShortName.TabIndex = 1
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtShortName)
        Me.Frame1.Controls.Add(Me.txtPercent0)
        Me.Frame1.Controls.Add(Me.txtPercent1)
        Me.Frame1.Controls.Add(Me.txtPercent2)
        Me.Frame1.Controls.Add(Me.txtPercent3)
        Me.Frame1.Controls.Add(Me.txtPercent4)
        Me.Frame1.Controls.Add(Me.txtPercent5)
        Me.Frame1.Controls.Add(Me.txtPercent6)
        Me.Frame1.Controls.Add(Me.txtPercent7)
        Me.Frame1.Controls.Add(Me.txtPercent8)
        Me.Frame1.Controls.Add(Me.txtPercent9)
        Me.Frame1.Controls.Add(Me.cmdSave)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.lblPercent0)
        Me.Frame1.Controls.Add(Me.lblPercent1)
        Me.Frame1.Controls.Add(Me.lblPercent2)
        Me.Frame1.Controls.Add(Me.lblPercent3)
        Me.Frame1.Controls.Add(Me.lblPercent4)
        Me.Frame1.Controls.Add(Me.lblPercent5)
        Me.Frame1.Controls.Add(Me.lblPercent6)
        Me.Frame1.Controls.Add(Me.lblPercent8)
        Me.Frame1.Controls.Add(Me.lblPercent7)
        Me.Frame1.Controls.Add(Me.lblPercent9)
        Me.Frame1.Controls.Add(Me.txtDescription)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 126)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(467, 138)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Profile"
        Me.Frame1.UseCompatibleTextRendering = True
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(196, 104)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(80, 24)
        Me.cmdSave.TabIndex = 25
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseCompatibleTextRendering = True
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'frmProfiles
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(490, 301)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdOkay)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.lstProfiles)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 15)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProfiles"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Profiles"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
	Public WithEvents lstProfiles As System.Windows.Forms.ListBox
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdAdd As System.Windows.Forms.Button
	Public WithEvents cmdOkay As System.Windows.Forms.Button
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents txtDescription As System.Windows.Forms.TextBox
	Public WithEvents lblPercent9 As System.Windows.Forms.Label
	Public WithEvents lblPercent7 As System.Windows.Forms.Label
	Public WithEvents lblPercent8 As System.Windows.Forms.Label
	Public WithEvents lblPercent6 As System.Windows.Forms.Label
	Public WithEvents lblPercent5 As System.Windows.Forms.Label
	Public WithEvents lblPercent4 As System.Windows.Forms.Label
	Public WithEvents lblPercent3 As System.Windows.Forms.Label
	Public WithEvents lblPercent2 As System.Windows.Forms.Label
	Public WithEvents lblPercent1 As System.Windows.Forms.Label
	Public WithEvents lblPercent0 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents txtPercent9 As System.Windows.Forms.TextBox
	Public WithEvents txtPercent8 As System.Windows.Forms.TextBox
	Public WithEvents txtPercent7 As System.Windows.Forms.TextBox
	Public WithEvents txtPercent6 As System.Windows.Forms.TextBox
	Public WithEvents txtPercent5 As System.Windows.Forms.TextBox
	Public WithEvents txtPercent4 As System.Windows.Forms.TextBox
	Public WithEvents txtPercent3 As System.Windows.Forms.TextBox
	Public WithEvents txtPercent2 As System.Windows.Forms.TextBox
	Public WithEvents txtPercent1 As System.Windows.Forms.TextBox
	Public WithEvents txtPercent0 As System.Windows.Forms.TextBox
    Public WithEvents txtShortName As System.Windows.Forms.TextBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents timerValusChanged As System.Windows.Forms.Timer
#End Region
End Class
