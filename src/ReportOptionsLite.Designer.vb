<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportOptionsLite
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportOptionsLite))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.SecondaryFilterFieldCombo = New System.Windows.Forms.ComboBox
        Me.PrimaryFilterFieldCombo = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.SecondaryList = New System.Windows.Forms.ComboBox
        Me.SecondaryFilterOptions = New System.Windows.Forms.ComboBox
        Me.PrimaryList = New System.Windows.Forms.ComboBox
        Me.PrimaryFilterOptions = New System.Windows.Forms.ComboBox
        Me.WBSfilter = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.UseProprtional = New System.Windows.Forms.CheckBox
        Me.IgnoreRollupDifferences = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.QtyUnitsCombo = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.WorkUnitsCombo = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.CostUnitsCombo = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SecondaryFilterFieldCombo)
        Me.GroupBox1.Controls.Add(Me.PrimaryFilterFieldCombo)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.SecondaryList)
        Me.GroupBox1.Controls.Add(Me.SecondaryFilterOptions)
        Me.GroupBox1.Controls.Add(Me.PrimaryList)
        Me.GroupBox1.Controls.Add(Me.PrimaryFilterOptions)
        Me.GroupBox1.Controls.Add(Me.WBSfilter)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(411, 132)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Filters"
        Me.GroupBox1.UseCompatibleTextRendering = True
        '
        'SecondaryFilterFieldCombo
        '
        Me.SecondaryFilterFieldCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SecondaryFilterFieldCombo.FormattingEnabled = True
        Me.SecondaryFilterFieldCombo.Items.AddRange(New Object() {"CA", "OBS", "Resource"})
        Me.SecondaryFilterFieldCombo.Location = New System.Drawing.Point(6, 95)
        Me.SecondaryFilterFieldCombo.Name = "SecondaryFilterFieldCombo"
        Me.SecondaryFilterFieldCombo.Size = New System.Drawing.Size(133, 21)
        Me.SecondaryFilterFieldCombo.TabIndex = 10
        '
        'PrimaryFilterFieldCombo
        '
        Me.PrimaryFilterFieldCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PrimaryFilterFieldCombo.FormattingEnabled = True
        Me.PrimaryFilterFieldCombo.Items.AddRange(New Object() {"CA", "OBS", "Resource"})
        Me.PrimaryFilterFieldCombo.Location = New System.Drawing.Point(6, 68)
        Me.PrimaryFilterFieldCombo.Name = "PrimaryFilterFieldCombo"
        Me.PrimaryFilterFieldCombo.Size = New System.Drawing.Size(133, 21)
        Me.PrimaryFilterFieldCombo.TabIndex = 7
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(279, 45)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(33, 17)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Value"
        Me.Label14.UseCompatibleTextRendering = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(146, 45)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 17)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Condition"
        Me.Label13.UseCompatibleTextRendering = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 45)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 17)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Field"
        Me.Label12.UseCompatibleTextRendering = True
        '
        'SecondaryList
        '
        Me.SecondaryList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SecondaryList.DropDownWidth = 300
        Me.SecondaryList.FormattingEnabled = True
        Me.SecondaryList.Location = New System.Drawing.Point(279, 95)
        Me.SecondaryList.Name = "SecondaryList"
        Me.SecondaryList.Size = New System.Drawing.Size(126, 21)
        Me.SecondaryList.TabIndex = 12
        '
        'SecondaryFilterOptions
        '
        Me.SecondaryFilterOptions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SecondaryFilterOptions.FormattingEnabled = True
        Me.SecondaryFilterOptions.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.SecondaryFilterOptions.Items.AddRange(New Object() {"Equals", "Does not equal", "Contains", "Does not contain", "Begins with", "Ends with"})
        Me.SecondaryFilterOptions.Location = New System.Drawing.Point(145, 95)
        Me.SecondaryFilterOptions.Name = "SecondaryFilterOptions"
        Me.SecondaryFilterOptions.Size = New System.Drawing.Size(128, 21)
        Me.SecondaryFilterOptions.TabIndex = 11
        '
        'PrimaryList
        '
        Me.PrimaryList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PrimaryList.DropDownWidth = 300
        Me.PrimaryList.FormattingEnabled = True
        Me.PrimaryList.Location = New System.Drawing.Point(279, 68)
        Me.PrimaryList.Name = "PrimaryList"
        Me.PrimaryList.Size = New System.Drawing.Size(126, 21)
        Me.PrimaryList.TabIndex = 9
        '
        'PrimaryFilterOptions
        '
        Me.PrimaryFilterOptions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PrimaryFilterOptions.FormattingEnabled = True
        Me.PrimaryFilterOptions.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.PrimaryFilterOptions.Items.AddRange(New Object() {"Equals", "Does not equal", "Contains", "Does not contain", "Begins with", "Ends with"})
        Me.PrimaryFilterOptions.Location = New System.Drawing.Point(145, 68)
        Me.PrimaryFilterOptions.Name = "PrimaryFilterOptions"
        Me.PrimaryFilterOptions.Size = New System.Drawing.Size(128, 21)
        Me.PrimaryFilterOptions.TabIndex = 8
        '
        'WBSfilter
        '
        Me.WBSfilter.Location = New System.Drawing.Point(42, 19)
        Me.WBSfilter.Name = "WBSfilter"
        Me.WBSfilter.Size = New System.Drawing.Size(141, 20)
        Me.WBSfilter.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "WBS"
        Me.Label1.UseCompatibleTextRendering = True
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(267, 279)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseCompatibleTextRendering = True
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(348, 279)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseCompatibleTextRendering = True
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'UseProprtional
        '
        Me.UseProprtional.AutoSize = True
        Me.UseProprtional.Location = New System.Drawing.Point(6, 19)
        Me.UseProprtional.Name = "UseProprtional"
        Me.UseProprtional.Size = New System.Drawing.Size(149, 18)
        Me.UseProprtional.TabIndex = 0
        Me.UseProprtional.Text = "Ignore Percent Complete"
        Me.UseProprtional.UseCompatibleTextRendering = True
        Me.UseProprtional.UseVisualStyleBackColor = True
        '
        'IgnoreRollupDifferences
        '
        Me.IgnoreRollupDifferences.AutoSize = True
        Me.IgnoreRollupDifferences.Location = New System.Drawing.Point(242, 19)
        Me.IgnoreRollupDifferences.Name = "IgnoreRollupDifferences"
        Me.IgnoreRollupDifferences.Size = New System.Drawing.Size(151, 18)
        Me.IgnoreRollupDifferences.TabIndex = 3
        Me.IgnoreRollupDifferences.Text = "Ignore Rollup Differences"
        Me.IgnoreRollupDifferences.UseCompatibleTextRendering = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.QtyUnitsCombo)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.WorkUnitsCombo)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.CostUnitsCombo)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 150)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(411, 65)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Scaling"
        Me.GroupBox5.UseCompatibleTextRendering = True
        '
        'QtyUnitsCombo
        '
        Me.QtyUnitsCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.QtyUnitsCombo.FormattingEnabled = True
        Me.QtyUnitsCombo.Items.AddRange(New Object() {"Units", "Hundreds", "Thousands", "Millions"})
        Me.QtyUnitsCombo.Location = New System.Drawing.Point(284, 36)
        Me.QtyUnitsCombo.Name = "QtyUnitsCombo"
        Me.QtyUnitsCombo.Size = New System.Drawing.Size(121, 21)
        Me.QtyUnitsCombo.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(284, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 17)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Qty Units"
        Me.Label11.UseCompatibleTextRendering = True
        '
        'WorkUnitsCombo
        '
        Me.WorkUnitsCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WorkUnitsCombo.FormattingEnabled = True
        Me.WorkUnitsCombo.Items.AddRange(New Object() {"Units", "Hundreds", "Thousands", "Millions"})
        Me.WorkUnitsCombo.Location = New System.Drawing.Point(146, 36)
        Me.WorkUnitsCombo.Name = "WorkUnitsCombo"
        Me.WorkUnitsCombo.Size = New System.Drawing.Size(121, 21)
        Me.WorkUnitsCombo.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(146, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 17)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Work Units"
        Me.Label10.UseCompatibleTextRendering = True
        '
        'CostUnitsCombo
        '
        Me.CostUnitsCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CostUnitsCombo.FormattingEnabled = True
        Me.CostUnitsCombo.Items.AddRange(New Object() {"Units", "Hundreds", "Thousands", "Millions"})
        Me.CostUnitsCombo.Location = New System.Drawing.Point(6, 36)
        Me.CostUnitsCombo.Name = "CostUnitsCombo"
        Me.CostUnitsCombo.Size = New System.Drawing.Size(121, 21)
        Me.CostUnitsCombo.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Cost Units"
        Me.Label2.UseCompatibleTextRendering = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.UseProprtional)
        Me.GroupBox2.Controls.Add(Me.IgnoreRollupDifferences)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 221)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(411, 52)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Other Options"
        Me.GroupBox2.UseCompatibleTextRendering = True
        '
        'ReportOptionsLite
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(432, 317)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ReportOptionsLite"
        Me.Text = "Reporting Options"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents WBSfilter As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PrimaryFilterOptions As System.Windows.Forms.ComboBox
    Friend WithEvents PrimaryList As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents SecondaryList As System.Windows.Forms.ComboBox
    Friend WithEvents SecondaryFilterOptions As System.Windows.Forms.ComboBox
    Friend WithEvents UseProprtional As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents CostUnitsCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents QtyUnitsCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents WorkUnitsCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents SecondaryFilterFieldCombo As System.Windows.Forms.ComboBox
    Friend WithEvents PrimaryFilterFieldCombo As System.Windows.Forms.ComboBox
    Friend WithEvents IgnoreRollupDifferences As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
