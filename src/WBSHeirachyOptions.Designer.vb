Partial Friend Class WBSHeirachyOptions
    Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents CboFiles As System.Windows.Forms.ComboBox
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents WBSsepBox As System.Windows.Forms.TextBox
	Friend WithEvents lblCboPrompt As System.Windows.Forms.Label

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WBSHeirachyOptions))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CboFiles = New System.Windows.Forms.ComboBox
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lblCboPrompt = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.WBSsepBox = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'CboFiles
        '
        Me.CboFiles.BackColor = System.Drawing.SystemColors.Window
        Me.CboFiles.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboFiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboFiles.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboFiles.Location = New System.Drawing.Point(145, 12)
        Me.CboFiles.Name = "CboFiles"
        Me.CboFiles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboFiles.Size = New System.Drawing.Size(288, 21)
        Me.CboFiles.TabIndex = 1
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(277, 39)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 4
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseCompatibleTextRendering = True
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(358, 39)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseCompatibleTextRendering = True
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lblCboPrompt
        '
        Me.lblCboPrompt.AutoSize = True
        Me.lblCboPrompt.Location = New System.Drawing.Point(12, 15)
        Me.lblCboPrompt.Name = "lblCboPrompt"
        Me.lblCboPrompt.Size = New System.Drawing.Size(127, 17)
        Me.lblCboPrompt.TabIndex = 0
        Me.lblCboPrompt.Text = "Please Select Workbook"
        Me.lblCboPrompt.UseCompatibleTextRendering = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(56, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "WBS Seperator"
        Me.Label1.UseCompatibleTextRendering = True
        '
        'WBSsepBox
        '
        Me.WBSsepBox.Location = New System.Drawing.Point(145, 39)
        Me.WBSsepBox.Name = "WBSsepBox"
        Me.WBSsepBox.Size = New System.Drawing.Size(37, 20)
        Me.WBSsepBox.TabIndex = 3
        Me.WBSsepBox.Text = "."
        '
        'WBSHeirachyOptions
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(437, 73)
        Me.Controls.Add(Me.WBSsepBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblCboPrompt)
        Me.Controls.Add(Me.CboFiles)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 15)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WBSHeirachyOptions"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Workbook"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
