<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataEntryForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataEntryForm))
        Me.PreviousButton = New System.Windows.Forms.Button()
        Me.Description = New System.Windows.Forms.TextBox()
        Me.uid = New System.Windows.Forms.TextBox()
        Me.Level = New System.Windows.Forms.TextBox()
        Me.EAC = New System.Windows.Forms.TextBox()
        Me.SP = New System.Windows.Forms.TextBox()
        Me.BACW = New System.Windows.Forms.TextBox()
        Me.BACW2 = New System.Windows.Forms.TextBox()
        Me.EACW = New System.Windows.Forms.TextBox()
        Me.BACQ2 = New System.Windows.Forms.TextBox()
        Me.EACQ = New System.Windows.Forms.TextBox()
        Me.BACQ = New System.Windows.Forms.TextBox()
        Me.QtyUnit = New System.Windows.Forms.TextBox()
        Me.WBS = New System.Windows.Forms.TextBox()
        Me.BAC = New System.Windows.Forms.TextBox()
        Me.BAC2 = New System.Windows.Forms.TextBox()
        Me.Summary = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Variation = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.project = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CostVariation = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PercentC = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.WorkVariation = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.PercentW = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.QtyVariation = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.PercentQ = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.LateEnd = New System.Windows.Forms.DateTimePicker()
        Me.LateStart = New System.Windows.Forms.DateTimePicker()
        Me.EndDate = New System.Windows.Forms.DateTimePicker()
        Me.Baseline2End = New System.Windows.Forms.DateTimePicker()
        Me.Baseline2Start = New System.Windows.Forms.DateTimePicker()
        Me.BaselineEnd = New System.Windows.Forms.DateTimePicker()
        Me.BaselineStart = New System.Windows.Forms.DateTimePicker()
        Me.StartDate = New System.Windows.Forms.DateTimePicker()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Stage = New System.Windows.Forms.ComboBox()
        Me.Resource = New System.Windows.Forms.ComboBox()
        Me.OBS = New System.Windows.Forms.ComboBox()
        Me.Profile = New System.Windows.Forms.ComboBox()
        Me.User2 = New System.Windows.Forms.ComboBox()
        Me.User1 = New System.Windows.Forms.ComboBox()
        Me.Area = New System.Windows.Forms.ComboBox()
        Me.CA = New System.Windows.Forms.ComboBox()
        Me.NextButton = New System.Windows.Forms.Button()
        Me.Insert = New System.Windows.Forms.Button()
        Me.InsertMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.InsertItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicateItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.SPVariation = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout
        Me.GroupBox2.SuspendLayout
        Me.GroupBox3.SuspendLayout
        Me.GroupBox4.SuspendLayout
        Me.GroupBox5.SuspendLayout
        Me.GroupBox6.SuspendLayout
        Me.InsertMenu.SuspendLayout
        Me.GroupBox7.SuspendLayout
        Me.SuspendLayout
        '
        'PreviousButton
        '
        Me.PreviousButton.Location = New System.Drawing.Point(373, 676)
        Me.PreviousButton.Name = "PreviousButton"
        Me.PreviousButton.Size = New System.Drawing.Size(75, 23)
        Me.PreviousButton.TabIndex = 7
        Me.PreviousButton.Text = "Previous"
        Me.PreviousButton.UseVisualStyleBackColor = true
        '
        'Description
        '
        Me.Description.Location = New System.Drawing.Point(99, 19)
        Me.Description.Name = "Description"
        Me.Description.Size = New System.Drawing.Size(402, 20)
        Me.Description.TabIndex = 0
        Me.Description.Text = "Description"
        '
        'uid
        '
        Me.uid.Location = New System.Drawing.Point(99, 72)
        Me.uid.Name = "uid"
        Me.uid.Size = New System.Drawing.Size(100, 20)
        Me.uid.TabIndex = 2
        Me.uid.Text = "uid"
        '
        'Level
        '
        Me.Level.Location = New System.Drawing.Point(99, 98)
        Me.Level.Name = "Level"
        Me.Level.Size = New System.Drawing.Size(100, 20)
        Me.Level.TabIndex = 3
        Me.Level.Text = "Level"
        '
        'EAC
        '
        Me.EAC.Location = New System.Drawing.Point(56, 97)
        Me.EAC.Name = "EAC"
        Me.EAC.Size = New System.Drawing.Size(98, 20)
        Me.EAC.TabIndex = 7
        Me.EAC.Text = "EAC"
        '
        'SP
        '
        Me.SP.Location = New System.Drawing.Point(56, 123)
        Me.SP.Name = "SP"
        Me.SP.Size = New System.Drawing.Size(98, 20)
        Me.SP.TabIndex = 9
        Me.SP.Text = "SP"
        '
        'BACW
        '
        Me.BACW.Location = New System.Drawing.Point(56, 45)
        Me.BACW.Name = "BACW"
        Me.BACW.Size = New System.Drawing.Size(101, 20)
        Me.BACW.TabIndex = 3
        Me.BACW.Text = "BACW"
        '
        'BACW2
        '
        Me.BACW2.Location = New System.Drawing.Point(56, 71)
        Me.BACW2.Name = "BACW2"
        Me.BACW2.Size = New System.Drawing.Size(101, 20)
        Me.BACW2.TabIndex = 5
        Me.BACW2.Text = "BACW2"
        '
        'EACW
        '
        Me.EACW.Location = New System.Drawing.Point(56, 97)
        Me.EACW.Name = "EACW"
        Me.EACW.Size = New System.Drawing.Size(101, 20)
        Me.EACW.TabIndex = 7
        Me.EACW.Text = "EACW"
        '
        'BACQ2
        '
        Me.BACQ2.Location = New System.Drawing.Point(60, 71)
        Me.BACQ2.Name = "BACQ2"
        Me.BACQ2.Size = New System.Drawing.Size(100, 20)
        Me.BACQ2.TabIndex = 5
        Me.BACQ2.Text = "BACQ2"
        '
        'EACQ
        '
        Me.EACQ.Location = New System.Drawing.Point(60, 97)
        Me.EACQ.Name = "EACQ"
        Me.EACQ.Size = New System.Drawing.Size(100, 20)
        Me.EACQ.TabIndex = 7
        Me.EACQ.Text = "EACQ"
        '
        'BACQ
        '
        Me.BACQ.Location = New System.Drawing.Point(60, 45)
        Me.BACQ.Name = "BACQ"
        Me.BACQ.Size = New System.Drawing.Size(100, 20)
        Me.BACQ.TabIndex = 3
        Me.BACQ.Text = "BACQ"
        '
        'QtyUnit
        '
        Me.QtyUnit.Location = New System.Drawing.Point(60, 123)
        Me.QtyUnit.Name = "QtyUnit"
        Me.QtyUnit.Size = New System.Drawing.Size(100, 20)
        Me.QtyUnit.TabIndex = 9
        Me.QtyUnit.Text = "QtyUnit"
        '
        'WBS
        '
        Me.WBS.Location = New System.Drawing.Point(260, 72)
        Me.WBS.Name = "WBS"
        Me.WBS.Size = New System.Drawing.Size(241, 20)
        Me.WBS.TabIndex = 4
        Me.WBS.Text = "WBS"
        '
        'BAC
        '
        Me.BAC.Location = New System.Drawing.Point(56, 45)
        Me.BAC.Name = "BAC"
        Me.BAC.Size = New System.Drawing.Size(98, 20)
        Me.BAC.TabIndex = 3
        Me.BAC.Text = "BAC"
        '
        'BAC2
        '
        Me.BAC2.Location = New System.Drawing.Point(56, 71)
        Me.BAC2.Name = "BAC2"
        Me.BAC2.Size = New System.Drawing.Size(98, 20)
        Me.BAC2.TabIndex = 5
        Me.BAC2.Text = "BAC2"
        '
        'Summary
        '
        Me.Summary.AutoSize = true
        Me.Summary.Location = New System.Drawing.Point(224, 99)
        Me.Summary.Name = "Summary"
        Me.Summary.Size = New System.Drawing.Size(72, 18)
        Me.Summary.TabIndex = 5
        Me.Summary.Text = "Summary"
        Me.Summary.UseCompatibleTextRendering = true
        Me.Summary.UseVisualStyleBackColor = true
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(4, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Task Description"
        Me.Label1.UseCompatibleTextRendering = true
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(54, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Project"
        Me.Label2.UseCompatibleTextRendering = true
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Variation)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.Description)
        Me.GroupBox1.Controls.Add(Me.project)
        Me.GroupBox1.Controls.Add(Me.Summary)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.uid)
        Me.GroupBox1.Controls.Add(Me.Level)
        Me.GroupBox1.Controls.Add(Me.WBS)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(517, 132)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "Task Details"
        Me.GroupBox1.UseCompatibleTextRendering = true
        '
        'Variation
        '
        Me.Variation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Variation.FormattingEnabled = true
        Me.Variation.Items.AddRange(New Object() {"None", "Approved", "Not Approved"})
        Me.Variation.Location = New System.Drawing.Point(379, 98)
        Me.Variation.Name = "Variation"
        Me.Variation.Size = New System.Drawing.Size(121, 21)
        Me.Variation.TabIndex = 6
        '
        'Label39
        '
        Me.Label39.AutoSize = true
        Me.Label39.Location = New System.Drawing.Point(324, 101)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(49, 17)
        Me.Label39.TabIndex = 11
        Me.Label39.Text = "Variation"
        Me.Label39.UseCompatibleTextRendering = true
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Location = New System.Drawing.Point(62, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Level"
        Me.Label4.UseCompatibleTextRendering = true
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(69, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "UID"
        Me.Label3.UseCompatibleTextRendering = true
        '
        'Label27
        '
        Me.Label27.AutoSize = true
        Me.Label27.Location = New System.Drawing.Point(224, 75)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(30, 17)
        Me.Label27.TabIndex = 8
        Me.Label27.Text = "WBS"
        Me.Label27.UseCompatibleTextRendering = true
        '
        'project
        '
        Me.project.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.project.FormattingEnabled = true
        Me.project.Location = New System.Drawing.Point(99, 45)
        Me.project.Name = "project"
        Me.project.Size = New System.Drawing.Size(401, 21)
        Me.project.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.PercentC)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.BAC)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.BAC2)
        Me.GroupBox2.Controls.Add(Me.EAC)
        Me.GroupBox2.Controls.Add(Me.SP)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 295)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(162, 156)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = false
        Me.GroupBox2.Text = "Cost"
        Me.GroupBox2.UseCompatibleTextRendering = true
        '
        'CostVariation
        '
        Me.CostVariation.Location = New System.Drawing.Point(82, 19)
        Me.CostVariation.Name = "CostVariation"
        Me.CostVariation.Size = New System.Drawing.Size(121, 20)
        Me.CostVariation.TabIndex = 10
        Me.CostVariation.Text = "CostVariation"
        '
        'Label16
        '
        Me.Label16.AutoSize = true
        Me.Label16.Location = New System.Drawing.Point(6, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(44, 17)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "%Comp"
        Me.Label16.UseCompatibleTextRendering = true
        '
        'PercentC
        '
        Me.PercentC.Location = New System.Drawing.Point(56, 19)
        Me.PercentC.Name = "PercentC"
        Me.PercentC.Size = New System.Drawing.Size(98, 20)
        Me.PercentC.TabIndex = 1
        Me.PercentC.Text = "C"
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Location = New System.Drawing.Point(23, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 17)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "EAC"
        Me.Label9.UseCompatibleTextRendering = true
        '
        'Label36
        '
        Me.Label36.AutoSize = true
        Me.Label36.Location = New System.Drawing.Point(49, 22)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(27, 17)
        Me.Label36.TabIndex = 8
        Me.Label36.Text = "Cost"
        Me.Label36.UseCompatibleTextRendering = true
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Location = New System.Drawing.Point(31, 126)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(19, 17)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "SP"
        Me.Label6.UseCompatibleTextRendering = true
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Location = New System.Drawing.Point(16, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 17)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "BAC2"
        Me.Label7.UseCompatibleTextRendering = true
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Location = New System.Drawing.Point(23, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 17)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "BAC"
        Me.Label5.UseCompatibleTextRendering = true
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Location = New System.Drawing.Point(18, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 17)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "BACQ"
        Me.Label8.UseCompatibleTextRendering = true
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.Location = New System.Drawing.Point(6, 74)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 17)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "BACW2"
        Me.Label10.UseCompatibleTextRendering = true
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.Location = New System.Drawing.Point(12, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(38, 17)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "BACW"
        Me.Label11.UseCompatibleTextRendering = true
        '
        'Label12
        '
        Me.Label12.AutoSize = true
        Me.Label12.Location = New System.Drawing.Point(12, 100)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(38, 17)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "EACW"
        Me.Label12.UseCompatibleTextRendering = true
        '
        'Label13
        '
        Me.Label13.AutoSize = true
        Me.Label13.Location = New System.Drawing.Point(11, 74)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 17)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "BACQ2"
        Me.Label13.UseCompatibleTextRendering = true
        '
        'Label14
        '
        Me.Label14.AutoSize = true
        Me.Label14.Location = New System.Drawing.Point(18, 100)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 17)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "EACQ"
        Me.Label14.UseCompatibleTextRendering = true
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.PercentW)
        Me.GroupBox3.Controls.Add(Me.BACW)
        Me.GroupBox3.Controls.Add(Me.BACW2)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.EACW)
        Me.GroupBox3.Location = New System.Drawing.Point(180, 295)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(169, 156)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = false
        Me.GroupBox3.Text = "Work"
        Me.GroupBox3.UseCompatibleTextRendering = true
        '
        'WorkVariation
        '
        Me.WorkVariation.Location = New System.Drawing.Point(382, 19)
        Me.WorkVariation.Name = "WorkVariation"
        Me.WorkVariation.Size = New System.Drawing.Size(121, 20)
        Me.WorkVariation.TabIndex = 12
        Me.WorkVariation.Text = "Work Variation"
        '
        'Label37
        '
        Me.Label37.AutoSize = true
        Me.Label37.Location = New System.Drawing.Point(345, 22)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(31, 17)
        Me.Label37.TabIndex = 11
        Me.Label37.Text = "Work"
        Me.Label37.UseCompatibleTextRendering = true
        '
        'Label34
        '
        Me.Label34.AutoSize = true
        Me.Label34.Location = New System.Drawing.Point(6, 22)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(44, 17)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "%Comp"
        Me.Label34.UseCompatibleTextRendering = true
        '
        'PercentW
        '
        Me.PercentW.Location = New System.Drawing.Point(56, 19)
        Me.PercentW.Name = "PercentW"
        Me.PercentW.Size = New System.Drawing.Size(101, 20)
        Me.PercentW.TabIndex = 1
        Me.PercentW.Text = "PercentW"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label35)
        Me.GroupBox4.Controls.Add(Me.PercentQ)
        Me.GroupBox4.Controls.Add(Me.BACQ2)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.BACQ)
        Me.GroupBox4.Controls.Add(Me.EACQ)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.QtyUnit)
        Me.GroupBox4.Location = New System.Drawing.Point(355, 295)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(176, 156)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = false
        Me.GroupBox4.Text = "Quantity"
        Me.GroupBox4.UseCompatibleTextRendering = true
        '
        'QtyVariation
        '
        Me.QtyVariation.Location = New System.Drawing.Point(382, 45)
        Me.QtyVariation.Name = "QtyVariation"
        Me.QtyVariation.Size = New System.Drawing.Size(121, 20)
        Me.QtyVariation.TabIndex = 12
        Me.QtyVariation.Text = "Qty Variation"
        '
        'Label38
        '
        Me.Label38.AutoSize = true
        Me.Label38.Location = New System.Drawing.Point(330, 48)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(46, 17)
        Me.Label38.TabIndex = 11
        Me.Label38.Text = "Quantity"
        Me.Label38.UseCompatibleTextRendering = true
        '
        'Label35
        '
        Me.Label35.AutoSize = true
        Me.Label35.Location = New System.Drawing.Point(10, 22)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(44, 17)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "%Comp"
        Me.Label35.UseCompatibleTextRendering = true
        '
        'PercentQ
        '
        Me.PercentQ.Location = New System.Drawing.Point(60, 19)
        Me.PercentQ.Name = "PercentQ"
        Me.PercentQ.Size = New System.Drawing.Size(100, 20)
        Me.PercentQ.TabIndex = 1
        Me.PercentQ.Text = "PercentQ"
        '
        'Label17
        '
        Me.Label17.AutoSize = true
        Me.Label17.Location = New System.Drawing.Point(6, 126)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(48, 17)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Qty. Unit"
        Me.Label17.UseCompatibleTextRendering = true
        '
        'Label15
        '
        Me.Label15.AutoSize = true
        Me.Label15.Location = New System.Drawing.Point(56, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(20, 17)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "CA"
        Me.Label15.UseCompatibleTextRendering = true
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.LateEnd)
        Me.GroupBox5.Controls.Add(Me.LateStart)
        Me.GroupBox5.Controls.Add(Me.EndDate)
        Me.GroupBox5.Controls.Add(Me.Baseline2End)
        Me.GroupBox5.Controls.Add(Me.Baseline2Start)
        Me.GroupBox5.Controls.Add(Me.BaselineEnd)
        Me.GroupBox5.Controls.Add(Me.BaselineStart)
        Me.GroupBox5.Controls.Add(Me.StartDate)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 150)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(519, 139)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = false
        Me.GroupBox5.Text = "Dates"
        Me.GroupBox5.UseCompatibleTextRendering = true
        '
        'LateEnd
        '
        Me.LateEnd.CustomFormat = "dd-MMM-yyyy"
        Me.LateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.LateEnd.Location = New System.Drawing.Point(91, 97)
        Me.LateEnd.Name = "LateEnd"
        Me.LateEnd.Size = New System.Drawing.Size(100, 20)
        Me.LateEnd.TabIndex = 3
        '
        'LateStart
        '
        Me.LateStart.CustomFormat = "dd-MMM-yyyy"
        Me.LateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.LateStart.Location = New System.Drawing.Point(91, 71)
        Me.LateStart.Name = "LateStart"
        Me.LateStart.Size = New System.Drawing.Size(100, 20)
        Me.LateStart.TabIndex = 2
        '
        'EndDate
        '
        Me.EndDate.CustomFormat = "dd-MMM-yyyy"
        Me.EndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.EndDate.Location = New System.Drawing.Point(91, 45)
        Me.EndDate.Name = "EndDate"
        Me.EndDate.Size = New System.Drawing.Size(100, 20)
        Me.EndDate.TabIndex = 1
        '
        'Baseline2End
        '
        Me.Baseline2End.CustomFormat = "dd-MMM-yyyy"
        Me.Baseline2End.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Baseline2End.Location = New System.Drawing.Point(400, 97)
        Me.Baseline2End.Name = "Baseline2End"
        Me.Baseline2End.Size = New System.Drawing.Size(100, 20)
        Me.Baseline2End.TabIndex = 7
        '
        'Baseline2Start
        '
        Me.Baseline2Start.CustomFormat = "dd-MMM-yyyy"
        Me.Baseline2Start.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Baseline2Start.Location = New System.Drawing.Point(400, 71)
        Me.Baseline2Start.Name = "Baseline2Start"
        Me.Baseline2Start.Size = New System.Drawing.Size(100, 20)
        Me.Baseline2Start.TabIndex = 6
        '
        'BaselineEnd
        '
        Me.BaselineEnd.CustomFormat = "dd-MMM-yyyy"
        Me.BaselineEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.BaselineEnd.Location = New System.Drawing.Point(400, 45)
        Me.BaselineEnd.Name = "BaselineEnd"
        Me.BaselineEnd.Size = New System.Drawing.Size(100, 20)
        Me.BaselineEnd.TabIndex = 5
        '
        'BaselineStart
        '
        Me.BaselineStart.CustomFormat = "dd-MMM-yyyy"
        Me.BaselineStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.BaselineStart.Location = New System.Drawing.Point(400, 19)
        Me.BaselineStart.Name = "BaselineStart"
        Me.BaselineStart.Size = New System.Drawing.Size(100, 20)
        Me.BaselineStart.TabIndex = 4
        '
        'StartDate
        '
        Me.StartDate.CustomFormat = "dd-MMM-yyyy"
        Me.StartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartDate.Location = New System.Drawing.Point(91, 19)
        Me.StartDate.Name = "StartDate"
        Me.StartDate.Size = New System.Drawing.Size(100, 20)
        Me.StartDate.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.AutoSize = true
        Me.Label19.Location = New System.Drawing.Point(30, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 17)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Start Date"
        Me.Label19.UseCompatibleTextRendering = true
        '
        'Label31
        '
        Me.Label31.AutoSize = true
        Me.Label31.Location = New System.Drawing.Point(5, 74)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(80, 17)
        Me.Label31.TabIndex = 4
        Me.Label31.Text = "Late Start Date"
        Me.Label31.UseCompatibleTextRendering = true
        '
        'Label20
        '
        Me.Label20.AutoSize = true
        Me.Label20.Location = New System.Drawing.Point(34, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(51, 17)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "End Date"
        Me.Label20.UseCompatibleTextRendering = true
        '
        'Label32
        '
        Me.Label32.AutoSize = true
        Me.Label32.Location = New System.Drawing.Point(9, 100)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(76, 17)
        Me.Label32.TabIndex = 6
        Me.Label32.Text = "Late End Date"
        Me.Label32.UseCompatibleTextRendering = true
        '
        'Label30
        '
        Me.Label30.AutoSize = true
        Me.Label30.Location = New System.Drawing.Point(287, 100)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(107, 17)
        Me.Label30.TabIndex = 14
        Me.Label30.Text = "Baseline 2 End Date"
        Me.Label30.UseCompatibleTextRendering = true
        '
        'Label29
        '
        Me.Label29.AutoSize = true
        Me.Label29.Location = New System.Drawing.Point(283, 74)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(111, 17)
        Me.Label29.TabIndex = 12
        Me.Label29.Text = "Baseline 2 Start Date"
        Me.Label29.UseCompatibleTextRendering = true
        '
        'Label28
        '
        Me.Label28.AutoSize = true
        Me.Label28.Location = New System.Drawing.Point(296, 48)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(98, 17)
        Me.Label28.TabIndex = 10
        Me.Label28.Text = "Baseline End Date"
        Me.Label28.UseCompatibleTextRendering = true
        '
        'Label21
        '
        Me.Label21.AutoSize = true
        Me.Label21.Location = New System.Drawing.Point(292, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(102, 17)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "Baseline Start Date"
        Me.Label21.UseCompatibleTextRendering = true
        '
        'Label18
        '
        Me.Label18.AutoSize = true
        Me.Label18.Location = New System.Drawing.Point(23, 76)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 17)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Resource"
        Me.Label18.UseCompatibleTextRendering = true
        '
        'Label22
        '
        Me.Label22.AutoSize = true
        Me.Label22.Location = New System.Drawing.Point(340, 104)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(36, 17)
        Me.Label22.TabIndex = 14
        Me.Label22.Text = "Profile"
        Me.Label22.UseCompatibleTextRendering = true
        '
        'Label23
        '
        Me.Label23.AutoSize = true
        Me.Label23.Location = New System.Drawing.Point(48, 49)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(28, 17)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "OBS"
        Me.Label23.UseCompatibleTextRendering = true
        '
        'Label24
        '
        Me.Label24.AutoSize = true
        Me.Label24.Location = New System.Drawing.Point(309, 22)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(67, 17)
        Me.Label24.TabIndex = 8
        Me.Label24.Text = "Area/Facility"
        Me.Label24.UseCompatibleTextRendering = true
        '
        'Label25
        '
        Me.Label25.AutoSize = true
        Me.Label25.Location = New System.Drawing.Point(296, 49)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(80, 17)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "User Defined 1"
        Me.Label25.UseCompatibleTextRendering = true
        '
        'Label26
        '
        Me.Label26.AutoSize = true
        Me.Label26.Location = New System.Drawing.Point(7, 103)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(69, 17)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "Stage/Phase"
        Me.Label26.UseCompatibleTextRendering = true
        '
        'Label33
        '
        Me.Label33.AutoSize = true
        Me.Label33.Location = New System.Drawing.Point(296, 76)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(80, 17)
        Me.Label33.TabIndex = 12
        Me.Label33.Text = "User Defined 2"
        Me.Label33.UseCompatibleTextRendering = true
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Stage)
        Me.GroupBox6.Controls.Add(Me.Resource)
        Me.GroupBox6.Controls.Add(Me.OBS)
        Me.GroupBox6.Controls.Add(Me.Profile)
        Me.GroupBox6.Controls.Add(Me.User2)
        Me.GroupBox6.Controls.Add(Me.User1)
        Me.GroupBox6.Controls.Add(Me.Area)
        Me.GroupBox6.Controls.Add(Me.CA)
        Me.GroupBox6.Controls.Add(Me.Label33)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 539)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(517, 131)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = false
        Me.GroupBox6.Text = "Text Fields"
        Me.GroupBox6.UseCompatibleTextRendering = true
        '
        'Stage
        '
        Me.Stage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Stage.DropDownWidth = 240
        Me.Stage.FormattingEnabled = true
        Me.Stage.Location = New System.Drawing.Point(82, 100)
        Me.Stage.Name = "Stage"
        Me.Stage.Size = New System.Drawing.Size(121, 21)
        Me.Stage.TabIndex = 3
        '
        'Resource
        '
        Me.Resource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Resource.DropDownWidth = 240
        Me.Resource.FormattingEnabled = true
        Me.Resource.Location = New System.Drawing.Point(82, 73)
        Me.Resource.Name = "Resource"
        Me.Resource.Size = New System.Drawing.Size(121, 21)
        Me.Resource.TabIndex = 2
        '
        'OBS
        '
        Me.OBS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OBS.DropDownWidth = 240
        Me.OBS.FormattingEnabled = true
        Me.OBS.Location = New System.Drawing.Point(82, 46)
        Me.OBS.Name = "OBS"
        Me.OBS.Size = New System.Drawing.Size(121, 21)
        Me.OBS.TabIndex = 1
        '
        'Profile
        '
        Me.Profile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Profile.DropDownWidth = 240
        Me.Profile.FormattingEnabled = true
        Me.Profile.Location = New System.Drawing.Point(382, 100)
        Me.Profile.Name = "Profile"
        Me.Profile.Size = New System.Drawing.Size(121, 21)
        Me.Profile.TabIndex = 6
        '
        'User2
        '
        Me.User2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.User2.DropDownWidth = 240
        Me.User2.FormattingEnabled = true
        Me.User2.Location = New System.Drawing.Point(382, 73)
        Me.User2.Name = "User2"
        Me.User2.Size = New System.Drawing.Size(121, 21)
        Me.User2.TabIndex = 6
        '
        'User1
        '
        Me.User1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.User1.DropDownWidth = 240
        Me.User1.FormattingEnabled = true
        Me.User1.Location = New System.Drawing.Point(382, 46)
        Me.User1.Name = "User1"
        Me.User1.Size = New System.Drawing.Size(121, 21)
        Me.User1.TabIndex = 5
        '
        'Area
        '
        Me.Area.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Area.DropDownWidth = 240
        Me.Area.FormattingEnabled = true
        Me.Area.Location = New System.Drawing.Point(382, 19)
        Me.Area.Name = "Area"
        Me.Area.Size = New System.Drawing.Size(121, 21)
        Me.Area.TabIndex = 4
        '
        'CA
        '
        Me.CA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CA.DropDownWidth = 240
        Me.CA.FormattingEnabled = true
        Me.CA.Location = New System.Drawing.Point(82, 19)
        Me.CA.Name = "CA"
        Me.CA.Size = New System.Drawing.Size(121, 21)
        Me.CA.TabIndex = 0
        '
        'NextButton
        '
        Me.NextButton.Location = New System.Drawing.Point(454, 676)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Size = New System.Drawing.Size(75, 23)
        Me.NextButton.TabIndex = 6
        Me.NextButton.Text = "Next"
        Me.NextButton.UseVisualStyleBackColor = true
        '
        'Insert
        '
        Me.Insert.Location = New System.Drawing.Point(13, 675)
        Me.Insert.Name = "Insert"
        Me.Insert.Size = New System.Drawing.Size(75, 23)
        Me.Insert.TabIndex = 8
        Me.Insert.Text = "Insert ..."
        Me.Insert.UseVisualStyleBackColor = true
        '
        'InsertMenu
        '
        Me.InsertMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertItem, Me.DuplicateItem})
        Me.InsertMenu.Name = "InsertMenu"
        Me.InsertMenu.ShowImageMargin = false
        Me.InsertMenu.Size = New System.Drawing.Size(169, 48)
        '
        'InsertItem
        '
        Me.InsertItem.Name = "InsertItem"
        Me.InsertItem.Size = New System.Drawing.Size(168, 22)
        Me.InsertItem.Text = "Create Empty Task"
        '
        'DuplicateItem
        '
        Me.DuplicateItem.Name = "DuplicateItem"
        Me.DuplicateItem.Size = New System.Drawing.Size(168, 22)
        Me.DuplicateItem.Text = "Duplicate Current Task"
        '
        'Label40
        '
        Me.Label40.AutoSize = true
        Me.Label40.Location = New System.Drawing.Point(57, 48)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(19, 17)
        Me.Label40.TabIndex = 8
        Me.Label40.Text = "SP"
        Me.Label40.UseCompatibleTextRendering = true
        '
        'SPVariation
        '
        Me.SPVariation.Location = New System.Drawing.Point(82, 45)
        Me.SPVariation.Name = "SPVariation"
        Me.SPVariation.Size = New System.Drawing.Size(121, 20)
        Me.SPVariation.TabIndex = 10
        Me.SPVariation.Text = "SPVariation"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.SPVariation)
        Me.GroupBox7.Controls.Add(Me.Label38)
        Me.GroupBox7.Controls.Add(Me.Label40)
        Me.GroupBox7.Controls.Add(Me.QtyVariation)
        Me.GroupBox7.Controls.Add(Me.WorkVariation)
        Me.GroupBox7.Controls.Add(Me.Label36)
        Me.GroupBox7.Controls.Add(Me.Label37)
        Me.GroupBox7.Controls.Add(Me.CostVariation)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 457)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(517, 76)
        Me.GroupBox7.TabIndex = 9
        Me.GroupBox7.TabStop = false
        Me.GroupBox7.Text = "Variations"
        '
        'DataEntryForm
        '
        Me.AcceptButton = Me.NextButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(547, 705)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.Insert)
        Me.Controls.Add(Me.NextButton)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PreviousButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "DataEntryForm"
        Me.Text = "Project Data Entry Form"
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.GroupBox3.ResumeLayout(false)
        Me.GroupBox3.PerformLayout
        Me.GroupBox4.ResumeLayout(false)
        Me.GroupBox4.PerformLayout
        Me.GroupBox5.ResumeLayout(false)
        Me.GroupBox5.PerformLayout
        Me.GroupBox6.ResumeLayout(false)
        Me.GroupBox6.PerformLayout
        Me.InsertMenu.ResumeLayout(false)
        Me.GroupBox7.ResumeLayout(false)
        Me.GroupBox7.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents PreviousButton As System.Windows.Forms.Button
    Friend WithEvents Description As System.Windows.Forms.TextBox
    Friend WithEvents uid As System.Windows.Forms.TextBox
    Friend WithEvents Level As System.Windows.Forms.TextBox
    Friend WithEvents EAC As System.Windows.Forms.TextBox
    Friend WithEvents SP As System.Windows.Forms.TextBox
    Friend WithEvents BACW As System.Windows.Forms.TextBox
    Friend WithEvents BACW2 As System.Windows.Forms.TextBox
    Friend WithEvents EACW As System.Windows.Forms.TextBox
    Friend WithEvents BACQ2 As System.Windows.Forms.TextBox
    Friend WithEvents EACQ As System.Windows.Forms.TextBox
    Friend WithEvents BACQ As System.Windows.Forms.TextBox
    Friend WithEvents QtyUnit As System.Windows.Forms.TextBox
    Friend WithEvents WBS As System.Windows.Forms.TextBox
    Friend WithEvents BAC As System.Windows.Forms.TextBox
    Friend WithEvents BAC2 As System.Windows.Forms.TextBox
    Friend WithEvents Summary As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PercentC As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents PercentW As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents PercentQ As System.Windows.Forms.TextBox
    Friend WithEvents NextButton As System.Windows.Forms.Button
    Friend WithEvents CostVariation As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents WorkVariation As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents QtyVariation As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Variation As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents CA As System.Windows.Forms.ComboBox
    Friend WithEvents OBS As System.Windows.Forms.ComboBox
    Friend WithEvents Stage As System.Windows.Forms.ComboBox
    Friend WithEvents Resource As System.Windows.Forms.ComboBox
    Friend WithEvents project As System.Windows.Forms.ComboBox
    Friend WithEvents User2 As System.Windows.Forms.ComboBox
    Friend WithEvents User1 As System.Windows.Forms.ComboBox
    Friend WithEvents Area As System.Windows.Forms.ComboBox
    Friend WithEvents StartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents EndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents BaselineStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents BaselineEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Baseline2Start As System.Windows.Forms.DateTimePicker
    Friend WithEvents LateStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Baseline2End As System.Windows.Forms.DateTimePicker
    Friend WithEvents LateEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Insert As System.Windows.Forms.Button
    Friend WithEvents InsertMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents InsertItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicateItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Profile As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents SPVariation As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
End Class
