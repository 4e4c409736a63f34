<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportDataType
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportDataType))
        Me.chkBS = New System.Windows.Forms.CheckBox()
        Me.chkBS2 = New System.Windows.Forms.CheckBox()
        Me.chkBF2 = New System.Windows.Forms.CheckBox()
        Me.chkBF = New System.Windows.Forms.CheckBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.chkBAC = New System.Windows.Forms.CheckBox()
        Me.ChkBACW = New System.Windows.Forms.CheckBox()
        Me.chkBACQ = New System.Windows.Forms.CheckBox()
        Me.chkBAC2 = New System.Windows.Forms.CheckBox()
        Me.chkBACW2 = New System.Windows.Forms.CheckBox()
        Me.chkBACQ2 = New System.Windows.Forms.CheckBox()
        Me.chkEAC = New System.Windows.Forms.CheckBox()
        Me.chkEACW = New System.Windows.Forms.CheckBox()
        Me.chkEACQ = New System.Windows.Forms.CheckBox()
        Me.chkESF = New System.Windows.Forms.CheckBox()
        Me.chkLSF = New System.Windows.Forms.CheckBox()
        Me.chkPctComplete = New System.Windows.Forms.CheckBox()
        Me.chkSP = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkResource = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkBS
        '
        Me.chkBS.AutoSize = True
        Me.chkBS.Location = New System.Drawing.Point(6, 42)
        Me.chkBS.Name = "chkBS"
        Me.chkBS.Size = New System.Drawing.Size(94, 18)
        Me.chkBS.TabIndex = 1
        Me.chkBS.Text = "Baseline Start"
        Me.chkBS.UseCompatibleTextRendering = True
        Me.chkBS.UseVisualStyleBackColor = True
        '
        'chkBS2
        '
        Me.chkBS2.AutoSize = True
        Me.chkBS2.Location = New System.Drawing.Point(6, 66)
        Me.chkBS2.Name = "chkBS2"
        Me.chkBS2.Size = New System.Drawing.Size(103, 18)
        Me.chkBS2.TabIndex = 3
        Me.chkBS2.Text = "Baseline 2 Start"
        Me.chkBS2.UseCompatibleTextRendering = True
        Me.chkBS2.UseVisualStyleBackColor = True
        '
        'chkBF2
        '
        Me.chkBF2.AutoSize = True
        Me.chkBF2.Location = New System.Drawing.Point(113, 66)
        Me.chkBF2.Name = "chkBF2"
        Me.chkBF2.Size = New System.Drawing.Size(109, 18)
        Me.chkBF2.TabIndex = 4
        Me.chkBF2.Text = "Baseline 2 Finish"
        Me.chkBF2.UseCompatibleTextRendering = True
        Me.chkBF2.UseVisualStyleBackColor = True
        '
        'chkBF
        '
        Me.chkBF.AutoSize = True
        Me.chkBF.Location = New System.Drawing.Point(113, 42)
        Me.chkBF.Name = "chkBF"
        Me.chkBF.Size = New System.Drawing.Size(100, 18)
        Me.chkBF.TabIndex = 2
        Me.chkBF.Text = "Baseline Finish"
        Me.chkBF.UseCompatibleTextRendering = True
        Me.chkBF.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(166, 303)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseCompatibleTextRendering = True
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'chkBAC
        '
        Me.chkBAC.AutoSize = True
        Me.chkBAC.Location = New System.Drawing.Point(6, 112)
        Me.chkBAC.Name = "chkBAC"
        Me.chkBAC.Size = New System.Drawing.Size(46, 18)
        Me.chkBAC.TabIndex = 6
        Me.chkBAC.Text = "BAC"
        Me.chkBAC.UseCompatibleTextRendering = True
        Me.chkBAC.UseVisualStyleBackColor = True
        '
        'ChkBACW
        '
        Me.ChkBACW.AutoSize = True
        Me.ChkBACW.Location = New System.Drawing.Point(65, 112)
        Me.ChkBACW.Name = "ChkBACW"
        Me.ChkBACW.Size = New System.Drawing.Size(57, 18)
        Me.ChkBACW.TabIndex = 7
        Me.ChkBACW.Text = "BACW"
        Me.ChkBACW.UseCompatibleTextRendering = True
        Me.ChkBACW.UseVisualStyleBackColor = True
        '
        'chkBACQ
        '
        Me.chkBACQ.AutoSize = True
        Me.chkBACQ.Location = New System.Drawing.Point(135, 112)
        Me.chkBACQ.Name = "chkBACQ"
        Me.chkBACQ.Size = New System.Drawing.Size(55, 18)
        Me.chkBACQ.TabIndex = 8
        Me.chkBACQ.Text = "BACQ"
        Me.chkBACQ.UseCompatibleTextRendering = True
        Me.chkBACQ.UseVisualStyleBackColor = True
        '
        'chkBAC2
        '
        Me.chkBAC2.AutoSize = True
        Me.chkBAC2.Location = New System.Drawing.Point(6, 135)
        Me.chkBAC2.Name = "chkBAC2"
        Me.chkBAC2.Size = New System.Drawing.Size(53, 18)
        Me.chkBAC2.TabIndex = 9
        Me.chkBAC2.Text = "BAC2"
        Me.chkBAC2.UseCompatibleTextRendering = True
        Me.chkBAC2.UseVisualStyleBackColor = True
        '
        'chkBACW2
        '
        Me.chkBACW2.AutoSize = True
        Me.chkBACW2.Location = New System.Drawing.Point(65, 135)
        Me.chkBACW2.Name = "chkBACW2"
        Me.chkBACW2.Size = New System.Drawing.Size(63, 18)
        Me.chkBACW2.TabIndex = 10
        Me.chkBACW2.Text = "BACW2"
        Me.chkBACW2.UseCompatibleTextRendering = True
        Me.chkBACW2.UseVisualStyleBackColor = True
        '
        'chkBACQ2
        '
        Me.chkBACQ2.AutoSize = True
        Me.chkBACQ2.Location = New System.Drawing.Point(135, 135)
        Me.chkBACQ2.Name = "chkBACQ2"
        Me.chkBACQ2.Size = New System.Drawing.Size(62, 18)
        Me.chkBACQ2.TabIndex = 11
        Me.chkBACQ2.Text = "BACQ2"
        Me.chkBACQ2.UseCompatibleTextRendering = True
        Me.chkBACQ2.UseVisualStyleBackColor = True
        '
        'chkEAC
        '
        Me.chkEAC.AutoSize = True
        Me.chkEAC.Location = New System.Drawing.Point(6, 158)
        Me.chkEAC.Name = "chkEAC"
        Me.chkEAC.Size = New System.Drawing.Size(46, 18)
        Me.chkEAC.TabIndex = 12
        Me.chkEAC.Text = "EAC"
        Me.chkEAC.UseCompatibleTextRendering = True
        Me.chkEAC.UseVisualStyleBackColor = True
        '
        'chkEACW
        '
        Me.chkEACW.AutoSize = True
        Me.chkEACW.Location = New System.Drawing.Point(65, 158)
        Me.chkEACW.Name = "chkEACW"
        Me.chkEACW.Size = New System.Drawing.Size(57, 18)
        Me.chkEACW.TabIndex = 13
        Me.chkEACW.Text = "EACW"
        Me.chkEACW.UseCompatibleTextRendering = True
        Me.chkEACW.UseVisualStyleBackColor = True
        '
        'chkEACQ
        '
        Me.chkEACQ.AutoSize = True
        Me.chkEACQ.Location = New System.Drawing.Point(135, 158)
        Me.chkEACQ.Name = "chkEACQ"
        Me.chkEACQ.Size = New System.Drawing.Size(55, 18)
        Me.chkEACQ.TabIndex = 14
        Me.chkEACQ.Text = "EACQ"
        Me.chkEACQ.UseCompatibleTextRendering = True
        Me.chkEACQ.UseVisualStyleBackColor = True
        '
        'chkESF
        '
        Me.chkESF.AutoSize = True
        Me.chkESF.Checked = True
        Me.chkESF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkESF.Location = New System.Drawing.Point(6, 19)
        Me.chkESF.Name = "chkESF"
        Me.chkESF.Size = New System.Drawing.Size(82, 18)
        Me.chkESF.TabIndex = 0
        Me.chkESF.Text = "Early Dates"
        Me.chkESF.UseCompatibleTextRendering = True
        Me.chkESF.UseVisualStyleBackColor = True
        '
        'chkLSF
        '
        Me.chkLSF.AutoSize = True
        Me.chkLSF.Checked = True
        Me.chkLSF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLSF.Location = New System.Drawing.Point(6, 89)
        Me.chkLSF.Name = "chkLSF"
        Me.chkLSF.Size = New System.Drawing.Size(78, 18)
        Me.chkLSF.TabIndex = 5
        Me.chkLSF.Text = "Late Dates"
        Me.chkLSF.UseCompatibleTextRendering = True
        Me.chkLSF.UseVisualStyleBackColor = True
        '
        'chkPctComplete
        '
        Me.chkPctComplete.AutoSize = True
        Me.chkPctComplete.Checked = True
        Me.chkPctComplete.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPctComplete.Location = New System.Drawing.Point(6, 205)
        Me.chkPctComplete.Name = "chkPctComplete"
        Me.chkPctComplete.Size = New System.Drawing.Size(114, 18)
        Me.chkPctComplete.TabIndex = 16
        Me.chkPctComplete.Text = "Percent Complete"
        Me.chkPctComplete.UseCompatibleTextRendering = True
        Me.chkPctComplete.UseVisualStyleBackColor = True
        '
        'chkSP
        '
        Me.chkSP.AutoSize = True
        Me.chkSP.Location = New System.Drawing.Point(6, 182)
        Me.chkSP.Name = "chkSP"
        Me.chkSP.Size = New System.Drawing.Size(38, 18)
        Me.chkSP.TabIndex = 15
        Me.chkSP.Text = "SP"
        Me.chkSP.UseCompatibleTextRendering = True
        Me.chkSP.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkESF)
        Me.GroupBox1.Controls.Add(Me.chkSP)
        Me.GroupBox1.Controls.Add(Me.chkBS)
        Me.GroupBox1.Controls.Add(Me.chkPctComplete)
        Me.GroupBox1.Controls.Add(Me.chkBS2)
        Me.GroupBox1.Controls.Add(Me.chkLSF)
        Me.GroupBox1.Controls.Add(Me.chkBF2)
        Me.GroupBox1.Controls.Add(Me.chkBF)
        Me.GroupBox1.Controls.Add(Me.chkBACQ2)
        Me.GroupBox1.Controls.Add(Me.chkBAC)
        Me.GroupBox1.Controls.Add(Me.chkEACQ)
        Me.GroupBox1.Controls.Add(Me.chkEAC)
        Me.GroupBox1.Controls.Add(Me.chkBACQ)
        Me.GroupBox1.Controls.Add(Me.chkBAC2)
        Me.GroupBox1.Controls.Add(Me.chkBACW2)
        Me.GroupBox1.Controls.Add(Me.ChkBACW)
        Me.GroupBox1.Controls.Add(Me.chkEACW)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(229, 233)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Data to Update"
        Me.GroupBox1.UseCompatibleTextRendering = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkResource)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(229, 46)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Update Options"
        Me.GroupBox2.UseCompatibleTextRendering = True
        '
        'chkResource
        '
        Me.chkResource.AutoSize = True
        Me.chkResource.Location = New System.Drawing.Point(6, 19)
        Me.chkResource.Name = "chkResource"
        Me.chkResource.Size = New System.Drawing.Size(120, 18)
        Me.chkResource.TabIndex = 0
        Me.chkResource.Text = "Match by Resource"
        Me.chkResource.UseCompatibleTextRendering = True
        Me.chkResource.UseVisualStyleBackColor = True
        '
        'ImportDataType
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(251, 330)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ImportDataType"
        Me.Text = "Select data to update"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkBS As System.Windows.Forms.CheckBox
    Friend WithEvents chkBS2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBF2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBF As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents chkBAC As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBACW As System.Windows.Forms.CheckBox
    Friend WithEvents chkBACQ As System.Windows.Forms.CheckBox
    Friend WithEvents chkBAC2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBACW2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBACQ2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEAC As System.Windows.Forms.CheckBox
    Friend WithEvents chkEACW As System.Windows.Forms.CheckBox
    Friend WithEvents chkEACQ As System.Windows.Forms.CheckBox
    Friend WithEvents chkESF As System.Windows.Forms.CheckBox
    Friend WithEvents chkLSF As System.Windows.Forms.CheckBox
    Friend WithEvents chkPctComplete As System.Windows.Forms.CheckBox
    Friend WithEvents chkSP As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkResource As System.Windows.Forms.CheckBox
End Class
