<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class ReportOptions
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportOptions))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.SecondaryFilterFieldCombo = New System.Windows.Forms.ComboBox()
        Me.PrimaryFilterFieldCombo = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.SecondaryList = New System.Windows.Forms.ComboBox()
        Me.SecondaryFilterOptions = New System.Windows.Forms.ComboBox()
        Me.CriticalFloat = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ProjectList = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PrimaryList = New System.Windows.Forms.ComboBox()
        Me.UseCriticalPath = New System.Windows.Forms.CheckBox()
        Me.PrimaryFilterOptions = New System.Windows.Forms.ComboBox()
        Me.WBSfilter = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ReportFieldCombo = New System.Windows.Forms.ComboBox()
        Me.RollupBox = New System.Windows.Forms.GroupBox()
        Me.MidrollupEnd = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MidrollupStart = New System.Windows.Forms.TextBox()
        Me.MiddleRollup = New System.Windows.Forms.RadioButton()
        Me.RollUpLabel3 = New System.Windows.Forms.Label()
        Me.EndRollupStart = New System.Windows.Forms.TextBox()
        Me.finishRollup = New System.Windows.Forms.RadioButton()
        Me.RollupLabel2 = New System.Windows.Forms.Label()
        Me.StartRollupEnd = New System.Windows.Forms.TextBox()
        Me.StartRollUp = New System.Windows.Forms.RadioButton()
        Me.norollUp = New System.Windows.Forms.RadioButton()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.UseSPasBAC = New System.Windows.Forms.CheckBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.ConversionRate = New System.Windows.Forms.TextBox()
        Me.UseCostConversion = New System.Windows.Forms.CheckBox()
        Me.Label485 = New System.Windows.Forms.Label()
        Me.UseHistorical = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.UsePVPercentBox = New System.Windows.Forms.CheckBox()
        Me.UseProprtional = New System.Windows.Forms.CheckBox()
        Me.UsePV2asPV = New System.Windows.Forms.CheckBox()
        Me.usesBac2asBAC = New System.Windows.Forms.CheckBox()
        Me.IgnoreRollupDifferences = New System.Windows.Forms.CheckBox()
        Me.NotApprovedVariances = New System.Windows.Forms.CheckBox()
        Me.inputtimer = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NumWbsRollupLevel = New System.Windows.Forms.NumericUpDown()
        Me.enableWBSRollup = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.QtyUnitsCombo = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.WorkUnitsCombo = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CostUnitsCombo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.StaffingRateBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.UseStaffingBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.RollupBox.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.NumWbsRollupLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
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
        Me.GroupBox1.Controls.Add(Me.CriticalFloat)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.ProjectList)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.PrimaryList)
        Me.GroupBox1.Controls.Add(Me.UseCriticalPath)
        Me.GroupBox1.Controls.Add(Me.PrimaryFilterOptions)
        Me.GroupBox1.Controls.Add(Me.WBSfilter)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 213)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(411, 186)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Filters"
        Me.GroupBox1.UseCompatibleTextRendering = True
        '
        'SecondaryFilterFieldCombo
        '
        Me.SecondaryFilterFieldCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SecondaryFilterFieldCombo.FormattingEnabled = True
        Me.SecondaryFilterFieldCombo.Items.AddRange(New Object() {"CA", "OBS", "Resource", "CA and Resource", "Stage/Phase", "Area/Facility", "User Defined 1", "User Defined 2"})
        Me.SecondaryFilterFieldCombo.Location = New System.Drawing.Point(6, 122)
        Me.SecondaryFilterFieldCombo.Name = "SecondaryFilterFieldCombo"
        Me.SecondaryFilterFieldCombo.Size = New System.Drawing.Size(133, 21)
        Me.SecondaryFilterFieldCombo.TabIndex = 10
        '
        'PrimaryFilterFieldCombo
        '
        Me.PrimaryFilterFieldCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PrimaryFilterFieldCombo.FormattingEnabled = True
        Me.PrimaryFilterFieldCombo.Items.AddRange(New Object() {"CA", "OBS", "Resource", "CA and Resource", "Stage/Phase", "Area/Facility", "User Defined 1", "User Defined 2"})
        Me.PrimaryFilterFieldCombo.Location = New System.Drawing.Point(6, 95)
        Me.PrimaryFilterFieldCombo.Name = "PrimaryFilterFieldCombo"
        Me.PrimaryFilterFieldCombo.Size = New System.Drawing.Size(133, 21)
        Me.PrimaryFilterFieldCombo.TabIndex = 7
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(279, 72)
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
        Me.Label13.Location = New System.Drawing.Point(146, 72)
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
        Me.Label12.Location = New System.Drawing.Point(6, 72)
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
        Me.SecondaryList.Location = New System.Drawing.Point(279, 122)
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
        Me.SecondaryFilterOptions.Location = New System.Drawing.Point(145, 122)
        Me.SecondaryFilterOptions.Name = "SecondaryFilterOptions"
        Me.SecondaryFilterOptions.Size = New System.Drawing.Size(128, 21)
        Me.SecondaryFilterOptions.TabIndex = 11
        '
        'CriticalFloat
        '
        Me.CriticalFloat.Location = New System.Drawing.Point(141, 149)
        Me.CriticalFloat.Name = "CriticalFloat"
        Me.CriticalFloat.Size = New System.Drawing.Size(52, 20)
        Me.CriticalFloat.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(199, 152)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(28, 17)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "days"
        Me.Label9.UseCompatibleTextRendering = True
        '
        'ProjectList
        '
        Me.ProjectList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProjectList.FormattingEnabled = True
        Me.ProjectList.Location = New System.Drawing.Point(51, 19)
        Me.ProjectList.Name = "ProjectList"
        Me.ProjectList.Size = New System.Drawing.Size(141, 21)
        Me.ProjectList.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 17)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Project"
        Me.Label6.UseCompatibleTextRendering = True
        '
        'PrimaryList
        '
        Me.PrimaryList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PrimaryList.DropDownWidth = 300
        Me.PrimaryList.FormattingEnabled = True
        Me.PrimaryList.Location = New System.Drawing.Point(279, 95)
        Me.PrimaryList.Name = "PrimaryList"
        Me.PrimaryList.Size = New System.Drawing.Size(126, 21)
        Me.PrimaryList.TabIndex = 9
        '
        'UseCriticalPath
        '
        Me.UseCriticalPath.AutoSize = True
        Me.UseCriticalPath.Location = New System.Drawing.Point(6, 150)
        Me.UseCriticalPath.Name = "UseCriticalPath"
        Me.UseCriticalPath.Size = New System.Drawing.Size(129, 18)
        Me.UseCriticalPath.TabIndex = 13
        Me.UseCriticalPath.Text = "Critical Path Filter <="
        Me.UseCriticalPath.UseCompatibleTextRendering = True
        Me.UseCriticalPath.UseVisualStyleBackColor = True
        '
        'PrimaryFilterOptions
        '
        Me.PrimaryFilterOptions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PrimaryFilterOptions.FormattingEnabled = True
        Me.PrimaryFilterOptions.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.PrimaryFilterOptions.Items.AddRange(New Object() {"Equals", "Does not equal", "Contains", "Does not contain", "Begins with", "Ends with"})
        Me.PrimaryFilterOptions.Location = New System.Drawing.Point(145, 95)
        Me.PrimaryFilterOptions.Name = "PrimaryFilterOptions"
        Me.PrimaryFilterOptions.Size = New System.Drawing.Size(128, 21)
        Me.PrimaryFilterOptions.TabIndex = 8
        '
        'WBSfilter
        '
        Me.WBSfilter.Location = New System.Drawing.Point(51, 46)
        Me.WBSfilter.Name = "WBSfilter"
        Me.WBSfilter.Size = New System.Drawing.Size(141, 20)
        Me.WBSfilter.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "WBS"
        Me.Label1.UseCompatibleTextRendering = True
        '
        'ReportFieldCombo
        '
        Me.ReportFieldCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReportFieldCombo.FormattingEnabled = True
        Me.ReportFieldCombo.Items.AddRange(New Object() {"CA", "OBS", "Resource", "CA and Resource", "Stage/Phase", "Area/Facility", "User Defined 1", "User Defined 2"})
        Me.ReportFieldCombo.Location = New System.Drawing.Point(133, 19)
        Me.ReportFieldCombo.Name = "ReportFieldCombo"
        Me.ReportFieldCombo.Size = New System.Drawing.Size(133, 21)
        Me.ReportFieldCombo.TabIndex = 1
        '
        'RollupBox
        '
        Me.RollupBox.Controls.Add(Me.MidrollupEnd)
        Me.RollupBox.Controls.Add(Me.Label5)
        Me.RollupBox.Controls.Add(Me.MidrollupStart)
        Me.RollupBox.Controls.Add(Me.MiddleRollup)
        Me.RollupBox.Controls.Add(Me.RollUpLabel3)
        Me.RollupBox.Controls.Add(Me.EndRollupStart)
        Me.RollupBox.Controls.Add(Me.finishRollup)
        Me.RollupBox.Controls.Add(Me.RollupLabel2)
        Me.RollupBox.Controls.Add(Me.StartRollupEnd)
        Me.RollupBox.Controls.Add(Me.StartRollUp)
        Me.RollupBox.Controls.Add(Me.norollUp)
        Me.RollupBox.Location = New System.Drawing.Point(12, 68)
        Me.RollupBox.Name = "RollupBox"
        Me.RollupBox.Size = New System.Drawing.Size(411, 139)
        Me.RollupBox.TabIndex = 1
        Me.RollupBox.TabStop = False
        Me.RollupBox.Text = "CA Rollup"
        '
        'MidrollupEnd
        '
        Me.MidrollupEnd.Location = New System.Drawing.Point(257, 95)
        Me.MidrollupEnd.Name = "MidrollupEnd"
        Me.MidrollupEnd.Size = New System.Drawing.Size(54, 20)
        Me.MidrollupEnd.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(195, 98)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 17)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "to position"
        Me.Label5.UseCompatibleTextRendering = True
        '
        'MidrollupStart
        '
        Me.MidrollupStart.Location = New System.Drawing.Point(137, 95)
        Me.MidrollupStart.Name = "MidrollupStart"
        Me.MidrollupStart.Size = New System.Drawing.Size(52, 20)
        Me.MidrollupStart.TabIndex = 8
        '
        'MiddleRollup
        '
        Me.MiddleRollup.AutoSize = True
        Me.MiddleRollup.Location = New System.Drawing.Point(6, 95)
        Me.MiddleRollup.Name = "MiddleRollup"
        Me.MiddleRollup.Size = New System.Drawing.Size(125, 18)
        Me.MiddleRollup.TabIndex = 7
        Me.MiddleRollup.TabStop = True
        Me.MiddleRollup.Text = "Roll up from position"
        Me.MiddleRollup.UseCompatibleTextRendering = True
        Me.MiddleRollup.UseVisualStyleBackColor = True
        '
        'RollUpLabel3
        '
        Me.RollUpLabel3.AutoSize = True
        Me.RollUpLabel3.Location = New System.Drawing.Point(198, 72)
        Me.RollUpLabel3.Name = "RollUpLabel3"
        Me.RollUpLabel3.Size = New System.Drawing.Size(88, 17)
        Me.RollUpLabel3.TabIndex = 6
        Me.RollUpLabel3.Text = "characters of CA"
        Me.RollUpLabel3.UseCompatibleTextRendering = True
        '
        'EndRollupStart
        '
        Me.EndRollupStart.Location = New System.Drawing.Point(140, 69)
        Me.EndRollupStart.Name = "EndRollupStart"
        Me.EndRollupStart.Size = New System.Drawing.Size(52, 20)
        Me.EndRollupStart.TabIndex = 5
        '
        'finishRollup
        '
        Me.finishRollup.AutoSize = True
        Me.finishRollup.Location = New System.Drawing.Point(6, 69)
        Me.finishRollup.Name = "finishRollup"
        Me.finishRollup.Size = New System.Drawing.Size(128, 18)
        Me.finishRollup.TabIndex = 4
        Me.finishRollup.TabStop = True
        Me.finishRollup.Text = "Roll up based on last"
        Me.finishRollup.UseCompatibleTextRendering = True
        Me.finishRollup.UseVisualStyleBackColor = True
        '
        'RollupLabel2
        '
        Me.RollupLabel2.AutoSize = True
        Me.RollupLabel2.Location = New System.Drawing.Point(198, 46)
        Me.RollupLabel2.Name = "RollupLabel2"
        Me.RollupLabel2.Size = New System.Drawing.Size(88, 17)
        Me.RollupLabel2.TabIndex = 3
        Me.RollupLabel2.Text = "characters of CA"
        Me.RollupLabel2.UseCompatibleTextRendering = True
        '
        'StartRollupEnd
        '
        Me.StartRollupEnd.Location = New System.Drawing.Point(140, 43)
        Me.StartRollupEnd.Name = "StartRollupEnd"
        Me.StartRollupEnd.Size = New System.Drawing.Size(52, 20)
        Me.StartRollupEnd.TabIndex = 2
        '
        'StartRollUp
        '
        Me.StartRollUp.AutoSize = True
        Me.StartRollUp.Location = New System.Drawing.Point(6, 43)
        Me.StartRollUp.Name = "StartRollUp"
        Me.StartRollUp.Size = New System.Drawing.Size(128, 18)
        Me.StartRollUp.TabIndex = 1
        Me.StartRollUp.TabStop = True
        Me.StartRollUp.Text = "Roll up based on first"
        Me.StartRollUp.UseCompatibleTextRendering = True
        Me.StartRollUp.UseVisualStyleBackColor = True
        '
        'norollUp
        '
        Me.norollUp.AutoSize = True
        Me.norollUp.Checked = True
        Me.norollUp.Location = New System.Drawing.Point(6, 19)
        Me.norollUp.Name = "norollUp"
        Me.norollUp.Size = New System.Drawing.Size(89, 18)
        Me.norollUp.TabIndex = 0
        Me.norollUp.TabStop = True
        Me.norollUp.Text = "No CA roll up"
        Me.norollUp.UseCompatibleTextRendering = True
        Me.norollUp.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(473, 481)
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
        Me.cmdCancel.Location = New System.Drawing.Point(554, 481)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseCompatibleTextRendering = True
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'UseSPasBAC
        '
        Me.UseSPasBAC.AutoSize = True
        Me.UseSPasBAC.Location = New System.Drawing.Point(6, 139)
        Me.UseSPasBAC.Name = "UseSPasBAC"
        Me.UseSPasBAC.Size = New System.Drawing.Size(140, 18)
        Me.UseSPasBAC.TabIndex = 3
        Me.UseSPasBAC.Text = "Use SP Values as BAC"
        Me.UseSPasBAC.UseCompatibleTextRendering = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.ConversionRate)
        Me.GroupBox12.Controls.Add(Me.UseCostConversion)
        Me.GroupBox12.Controls.Add(Me.Label485)
        Me.GroupBox12.Location = New System.Drawing.Point(429, 88)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(200, 75)
        Me.GroupBox12.TabIndex = 5
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Currency Conversions"
        Me.GroupBox12.UseCompatibleTextRendering = True
        '
        'ConversionRate
        '
        Me.ConversionRate.Enabled = False
        Me.ConversionRate.Location = New System.Drawing.Point(126, 43)
        Me.ConversionRate.Name = "ConversionRate"
        Me.ConversionRate.Size = New System.Drawing.Size(67, 20)
        Me.ConversionRate.TabIndex = 2
        '
        'UseCostConversion
        '
        Me.UseCostConversion.AutoSize = True
        Me.UseCostConversion.BackColor = System.Drawing.SystemColors.Control
        Me.UseCostConversion.Cursor = System.Windows.Forms.Cursors.Default
        Me.UseCostConversion.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UseCostConversion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UseCostConversion.Location = New System.Drawing.Point(6, 19)
        Me.UseCostConversion.Name = "UseCostConversion"
        Me.UseCostConversion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UseCostConversion.Size = New System.Drawing.Size(124, 18)
        Me.UseCostConversion.TabIndex = 0
        Me.UseCostConversion.Text = "Convert Cost Values"
        Me.UseCostConversion.UseCompatibleTextRendering = True
        Me.UseCostConversion.UseVisualStyleBackColor = True
        '
        'Label485
        '
        Me.Label485.AutoSize = True
        Me.Label485.BackColor = System.Drawing.SystemColors.Control
        Me.Label485.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label485.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label485.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label485.Location = New System.Drawing.Point(6, 46)
        Me.Label485.Name = "Label485"
        Me.Label485.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label485.Size = New System.Drawing.Size(114, 17)
        Me.Label485.TabIndex = 1
        Me.Label485.Text = "Conversion Rate 1.0 ="
        Me.Label485.UseCompatibleTextRendering = True
        '
        'UseHistorical
        '
        Me.UseHistorical.AutoSize = True
        Me.UseHistorical.BackColor = System.Drawing.SystemColors.Control
        Me.UseHistorical.Checked = True
        Me.UseHistorical.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UseHistorical.Cursor = System.Windows.Forms.Cursors.Default
        Me.UseHistorical.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UseHistorical.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UseHistorical.Location = New System.Drawing.Point(6, 66)
        Me.UseHistorical.Name = "UseHistorical"
        Me.UseHistorical.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UseHistorical.Size = New System.Drawing.Size(115, 19)
        Me.UseHistorical.TabIndex = 1
        Me.UseHistorical.Text = "Use Historical Data"
        Me.UseHistorical.UseCompatibleTextRendering = True
        Me.UseHistorical.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.UsePVPercentBox)
        Me.GroupBox3.Controls.Add(Me.UseProprtional)
        Me.GroupBox3.Controls.Add(Me.UsePV2asPV)
        Me.GroupBox3.Controls.Add(Me.usesBac2asBAC)
        Me.GroupBox3.Controls.Add(Me.UseHistorical)
        Me.GroupBox3.Controls.Add(Me.IgnoreRollupDifferences)
        Me.GroupBox3.Controls.Add(Me.NotApprovedVariances)
        Me.GroupBox3.Controls.Add(Me.UseSPasBAC)
        Me.GroupBox3.Location = New System.Drawing.Point(429, 261)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 214)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Other Report Options"
        Me.GroupBox3.UseCompatibleTextRendering = True
        '
        'UsePVPercentBox
        '
        Me.UsePVPercentBox.AutoSize = True
        Me.UsePVPercentBox.Location = New System.Drawing.Point(6, 43)
        Me.UsePVPercentBox.Name = "UsePVPercentBox"
        Me.UsePVPercentBox.Size = New System.Drawing.Size(164, 17)
        Me.UsePVPercentBox.TabIndex = 4
        Me.UsePVPercentBox.Text = "Use Percent Complete for PV"
        Me.UsePVPercentBox.UseVisualStyleBackColor = True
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
        'UsePV2asPV
        '
        Me.UsePV2asPV.AutoSize = True
        Me.UsePV2asPV.Location = New System.Drawing.Point(6, 115)
        Me.UsePV2asPV.Name = "UsePV2asPV"
        Me.UsePV2asPV.Size = New System.Drawing.Size(171, 18)
        Me.UsePV2asPV.TabIndex = 2
        Me.UsePV2asPV.Text = "Replace PV Values With PV2"
        Me.UsePV2asPV.UseCompatibleTextRendering = True
        Me.UsePV2asPV.UseVisualStyleBackColor = True
        '
        'usesBac2asBAC
        '
        Me.usesBac2asBAC.AutoSize = True
        Me.usesBac2asBAC.Location = New System.Drawing.Point(6, 91)
        Me.usesBac2asBAC.Name = "usesBac2asBAC"
        Me.usesBac2asBAC.Size = New System.Drawing.Size(131, 18)
        Me.usesBac2asBAC.TabIndex = 2
        Me.usesBac2asBAC.Text = "Use Second Baseline"
        Me.usesBac2asBAC.UseCompatibleTextRendering = True
        Me.usesBac2asBAC.UseVisualStyleBackColor = True
        '
        'IgnoreRollupDifferences
        '
        Me.IgnoreRollupDifferences.AutoSize = True
        Me.IgnoreRollupDifferences.Location = New System.Drawing.Point(6, 187)
        Me.IgnoreRollupDifferences.Name = "IgnoreRollupDifferences"
        Me.IgnoreRollupDifferences.Size = New System.Drawing.Size(151, 18)
        Me.IgnoreRollupDifferences.TabIndex = 3
        Me.IgnoreRollupDifferences.Text = "Ignore Rollup Differences"
        Me.IgnoreRollupDifferences.UseCompatibleTextRendering = True
        '
        'NotApprovedVariances
        '
        Me.NotApprovedVariances.AutoSize = True
        Me.NotApprovedVariances.Location = New System.Drawing.Point(6, 163)
        Me.NotApprovedVariances.Name = "NotApprovedVariances"
        Me.NotApprovedVariances.Size = New System.Drawing.Size(185, 18)
        Me.NotApprovedVariances.TabIndex = 3
        Me.NotApprovedVariances.Text = "Include Not Approved Variances"
        Me.NotApprovedVariances.UseCompatibleTextRendering = True
        '
        'inputtimer
        '
        Me.inputtimer.Interval = 1000
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.NumWbsRollupLevel)
        Me.GroupBox4.Controls.Add(Me.enableWBSRollup)
        Me.GroupBox4.Location = New System.Drawing.Point(429, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(200, 70)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "WBS Rollup"
        Me.GroupBox4.UseCompatibleTextRendering = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 17)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Rollup Level"
        Me.Label7.UseCompatibleTextRendering = True
        '
        'NumWbsRollupLevel
        '
        Me.NumWbsRollupLevel.Enabled = False
        Me.NumWbsRollupLevel.Location = New System.Drawing.Point(79, 43)
        Me.NumWbsRollupLevel.Name = "NumWbsRollupLevel"
        Me.NumWbsRollupLevel.Size = New System.Drawing.Size(111, 20)
        Me.NumWbsRollupLevel.TabIndex = 2
        Me.NumWbsRollupLevel.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'enableWBSRollup
        '
        Me.enableWBSRollup.AutoSize = True
        Me.enableWBSRollup.Location = New System.Drawing.Point(6, 19)
        Me.enableWBSRollup.Name = "enableWBSRollup"
        Me.enableWBSRollup.Size = New System.Drawing.Size(123, 18)
        Me.enableWBSRollup.TabIndex = 0
        Me.enableWBSRollup.Text = "Enable WBS Rollup"
        Me.enableWBSRollup.UseCompatibleTextRendering = True
        Me.enableWBSRollup.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.QtyUnitsCombo)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.WorkUnitsCombo)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.CostUnitsCombo)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 405)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(411, 70)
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
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(121, 17)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Reporting/Roll Up Field"
        Me.Label15.UseCompatibleTextRendering = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ReportFieldCombo)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(411, 50)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.UseCompatibleTextRendering = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.StaffingRateBox)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.UseStaffingBox)
        Me.GroupBox6.Location = New System.Drawing.Point(429, 169)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(200, 86)
        Me.GroupBox6.TabIndex = 9
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Staffing Adjustments"
        '
        'StaffingRateBox
        '
        Me.StaffingRateBox.Enabled = False
        Me.StaffingRateBox.Location = New System.Drawing.Point(6, 60)
        Me.StaffingRateBox.Name = "StaffingRateBox"
        Me.StaffingRateBox.Size = New System.Drawing.Size(187, 20)
        Me.StaffingRateBox.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(163, 17)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Avg. Hours Per Staff Per Period"
        Me.Label3.UseCompatibleTextRendering = True
        '
        'UseStaffingBox
        '
        Me.UseStaffingBox.AutoSize = True
        Me.UseStaffingBox.Location = New System.Drawing.Point(6, 19)
        Me.UseStaffingBox.Name = "UseStaffingBox"
        Me.UseStaffingBox.Size = New System.Drawing.Size(112, 18)
        Me.UseStaffingBox.TabIndex = 0
        Me.UseStaffingBox.Text = "Calculate Staffing"
        Me.UseStaffingBox.UseCompatibleTextRendering = True
        Me.UseStaffingBox.UseVisualStyleBackColor = True
        '
        'ReportOptions
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(648, 515)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox12)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.RollupBox)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ReportOptions"
        Me.Text = "Reporting Options"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.RollupBox.ResumeLayout(False)
        Me.RollupBox.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.NumWbsRollupLevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents WBSfilter As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PrimaryFilterOptions As System.Windows.Forms.ComboBox
    Friend WithEvents UseCriticalPath As System.Windows.Forms.CheckBox
    Friend WithEvents RollupBox As System.Windows.Forms.GroupBox
    Friend WithEvents StartRollUp As System.Windows.Forms.RadioButton
    Friend WithEvents norollUp As System.Windows.Forms.RadioButton
    Friend WithEvents StartRollupEnd As System.Windows.Forms.TextBox
    Friend WithEvents RollUpLabel3 As System.Windows.Forms.Label
    Friend WithEvents EndRollupStart As System.Windows.Forms.TextBox
    Friend WithEvents finishRollup As System.Windows.Forms.RadioButton
    Friend WithEvents RollupLabel2 As System.Windows.Forms.Label
    Friend WithEvents MidrollupStart As System.Windows.Forms.TextBox
    Friend WithEvents MiddleRollup As System.Windows.Forms.RadioButton
    Friend WithEvents ProjectList As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PrimaryList As System.Windows.Forms.ComboBox
    Friend WithEvents MidrollupEnd As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents UseSPasBAC As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Public WithEvents UseCostConversion As System.Windows.Forms.CheckBox
    Public WithEvents Label485 As System.Windows.Forms.Label
    Public WithEvents UseHistorical As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents inputtimer As System.Windows.Forms.Timer
    Friend WithEvents usesBac2asBAC As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents enableWBSRollup As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NumWbsRollupLevel As System.Windows.Forms.NumericUpDown
    Friend WithEvents SecondaryList As System.Windows.Forms.ComboBox
    Friend WithEvents SecondaryFilterOptions As System.Windows.Forms.ComboBox
    Friend WithEvents ConversionRate As System.Windows.Forms.TextBox
    Friend WithEvents UseProprtional As System.Windows.Forms.CheckBox
    Friend WithEvents CriticalFloat As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ReportFieldCombo As System.Windows.Forms.ComboBox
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
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents SecondaryFilterFieldCombo As System.Windows.Forms.ComboBox
    Friend WithEvents PrimaryFilterFieldCombo As System.Windows.Forms.ComboBox
    Friend WithEvents UsePVPercentBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents StaffingRateBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents UseStaffingBox As System.Windows.Forms.CheckBox
    Friend WithEvents NotApprovedVariances As System.Windows.Forms.CheckBox
    Friend WithEvents IgnoreRollupDifferences As System.Windows.Forms.CheckBox
    Friend WithEvents UsePV2asPV As System.Windows.Forms.CheckBox
End Class
