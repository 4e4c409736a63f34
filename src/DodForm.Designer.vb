<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DodForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DodForm))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DOD1EVR_L = New System.Windows.Forms.RadioButton()
        Me.DOD1EV_L = New System.Windows.Forms.RadioButton()
        Me.DOD1EVR_E = New System.Windows.Forms.RadioButton()
        Me.DOD1EV_E = New System.Windows.Forms.RadioButton()
        Me.DOD1Enable = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CBOFiles = New System.Windows.Forms.ComboBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.CmdReportOptions = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DOD2EVR_L = New System.Windows.Forms.RadioButton()
        Me.DOD2EV_L = New System.Windows.Forms.RadioButton()
        Me.DOD2EVR_E = New System.Windows.Forms.RadioButton()
        Me.DOD2EV_E = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DOD2Enable = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.DoD3FuturePeriodGrouping = New System.Windows.Forms.TextBox()
        Me.DoD3SheetBox = New System.Windows.Forms.ComboBox()
        Me.DOD3Enable = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.DoD4FuturePeriodGrouping = New System.Windows.Forms.TextBox()
        Me.DOD4Enable = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Overhead = New System.Windows.Forms.TextBox()
        Me.GeneralAdmin = New System.Windows.Forms.TextBox()
        Me.ManagementReserve = New System.Windows.Forms.TextBox()
        Me.UnpricedWork = New System.Windows.Forms.TextBox()
        Me.UndistributedBudget = New System.Windows.Forms.TextBox()
        Me.CostOfMoney = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ContractEffectiveDate = New System.Windows.Forms.TextBox()
        Me.LastDelivery = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.EstOverhead = New System.Windows.Forms.TextBox()
        Me.EstGeneralAdmin = New System.Windows.Forms.TextBox()
        Me.EstManagementReserve = New System.Windows.Forms.TextBox()
        Me.EstUndistributedBudget = New System.Windows.Forms.TextBox()
        Me.EstCostOfMoney = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.EstContractCeiling = New System.Windows.Forms.TextBox()
        Me.ContractCeiling = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.BudgetQuantity = New System.Windows.Forms.TextBox()
        Me.TargetProfitPercent = New System.Windows.Forms.TextBox()
        Me.ShareRatio = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ProfitLabel = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ProgramNumber = New System.Windows.Forms.TextBox()
        Me.Production = New System.Windows.Forms.RadioButton()
        Me.Development = New System.Windows.Forms.RadioButton()
        Me.ContractNumber = New System.Windows.Forms.TextBox()
        Me.ContractorLocation = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Contractor = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ByCA = New System.Windows.Forms.CheckBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.CVhigh = New System.Windows.Forms.TextBox()
        Me.CVlow = New System.Windows.Forms.TextBox()
        Me.SVhigh = New System.Windows.Forms.TextBox()
        Me.SVLow = New System.Windows.Forms.TextBox()
        Me.DoD5Enable = New System.Windows.Forms.CheckBox()
        Me.TargetProfitUsePercent = New System.Windows.Forms.CheckBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cboDestFile = New System.Windows.Forms.ComboBox()
        Me.ReportPeriod = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DOD1EVR_L)
        Me.GroupBox1.Controls.Add(Me.DOD1EV_L)
        Me.GroupBox1.Controls.Add(Me.DOD1EVR_E)
        Me.GroupBox1.Controls.Add(Me.DOD1EV_E)
        Me.GroupBox1.Controls.Add(Me.DOD1Enable)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 77)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(139, 161)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Format 1"
        Me.GroupBox1.UseCompatibleTextRendering = True
        '
        'DOD1EVR_L
        '
        Me.DOD1EVR_L.AutoSize = True
        Me.DOD1EVR_L.Location = New System.Drawing.Point(106, 73)
        Me.DOD1EVR_L.Name = "DOD1EVR_L"
        Me.DOD1EVR_L.Size = New System.Drawing.Size(14, 13)
        Me.DOD1EVR_L.TabIndex = 8
        Me.DOD1EVR_L.UseCompatibleTextRendering = True
        Me.DOD1EVR_L.UseVisualStyleBackColor = True
        '
        'DOD1EV_L
        '
        Me.DOD1EV_L.AutoSize = True
        Me.DOD1EV_L.Location = New System.Drawing.Point(106, 53)
        Me.DOD1EV_L.Name = "DOD1EV_L"
        Me.DOD1EV_L.Size = New System.Drawing.Size(14, 13)
        Me.DOD1EV_L.TabIndex = 5
        Me.DOD1EV_L.UseCompatibleTextRendering = True
        Me.DOD1EV_L.UseVisualStyleBackColor = True
        '
        'DOD1EVR_E
        '
        Me.DOD1EVR_E.AutoSize = True
        Me.DOD1EVR_E.Location = New System.Drawing.Point(70, 73)
        Me.DOD1EVR_E.Name = "DOD1EVR_E"
        Me.DOD1EVR_E.Size = New System.Drawing.Size(14, 13)
        Me.DOD1EVR_E.TabIndex = 7
        Me.DOD1EVR_E.UseCompatibleTextRendering = True
        Me.DOD1EVR_E.UseVisualStyleBackColor = True
        '
        'DOD1EV_E
        '
        Me.DOD1EV_E.AutoSize = True
        Me.DOD1EV_E.Checked = True
        Me.DOD1EV_E.Location = New System.Drawing.Point(70, 53)
        Me.DOD1EV_E.Name = "DOD1EV_E"
        Me.DOD1EV_E.Size = New System.Drawing.Size(14, 13)
        Me.DOD1EV_E.TabIndex = 4
        Me.DOD1EV_E.TabStop = True
        Me.DOD1EV_E.UseCompatibleTextRendering = True
        Me.DOD1EV_E.UseVisualStyleBackColor = True
        '
        'DOD1Enable
        '
        Me.DOD1Enable.AutoSize = True
        Me.DOD1Enable.Location = New System.Drawing.Point(7, 19)
        Me.DOD1Enable.Name = "DOD1Enable"
        Me.DOD1Enable.Size = New System.Drawing.Size(59, 18)
        Me.DOD1Enable.TabIndex = 0
        Me.DOD1Enable.Text = "Enable"
        Me.DOD1Enable.UseCompatibleTextRendering = True
        Me.DOD1Enable.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Revenue"
        Me.Label4.UseCompatibleTextRendering = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Standard"
        Me.Label3.UseCompatibleTextRendering = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(97, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Late"
        Me.Label2.UseCompatibleTextRendering = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(61, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Early"
        Me.Label1.UseCompatibleTextRendering = True
        '
        'CBOFiles
        '
        Me.CBOFiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBOFiles.FormattingEnabled = True
        Me.CBOFiles.Location = New System.Drawing.Point(41, 10)
        Me.CBOFiles.Name = "CBOFiles"
        Me.CBOFiles.Size = New System.Drawing.Size(575, 21)
        Me.CBOFiles.TabIndex = 1
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(561, 522)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 55
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseCompatibleTextRendering = True
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(642, 522)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 56
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseCompatibleTextRendering = True
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'CmdReportOptions
        '
        Me.CmdReportOptions.Location = New System.Drawing.Point(622, 12)
        Me.CmdReportOptions.Name = "CmdReportOptions"
        Me.CmdReportOptions.Size = New System.Drawing.Size(95, 23)
        Me.CmdReportOptions.TabIndex = 4
        Me.CmdReportOptions.Text = "Report Options"
        Me.CmdReportOptions.UseCompatibleTextRendering = True
        Me.CmdReportOptions.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DOD2EVR_L)
        Me.GroupBox2.Controls.Add(Me.DOD2EV_L)
        Me.GroupBox2.Controls.Add(Me.DOD2EVR_E)
        Me.GroupBox2.Controls.Add(Me.DOD2EV_E)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.DOD2Enable)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Location = New System.Drawing.Point(157, 77)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(139, 161)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Format 2"
        Me.GroupBox2.UseCompatibleTextRendering = True
        '
        'DOD2EVR_L
        '
        Me.DOD2EVR_L.AutoSize = True
        Me.DOD2EVR_L.Location = New System.Drawing.Point(104, 73)
        Me.DOD2EVR_L.Name = "DOD2EVR_L"
        Me.DOD2EVR_L.Size = New System.Drawing.Size(14, 13)
        Me.DOD2EVR_L.TabIndex = 8
        Me.DOD2EVR_L.UseCompatibleTextRendering = True
        Me.DOD2EVR_L.UseVisualStyleBackColor = True
        '
        'DOD2EV_L
        '
        Me.DOD2EV_L.AutoSize = True
        Me.DOD2EV_L.Location = New System.Drawing.Point(104, 53)
        Me.DOD2EV_L.Name = "DOD2EV_L"
        Me.DOD2EV_L.Size = New System.Drawing.Size(14, 13)
        Me.DOD2EV_L.TabIndex = 5
        Me.DOD2EV_L.UseCompatibleTextRendering = True
        Me.DOD2EV_L.UseVisualStyleBackColor = True
        '
        'DOD2EVR_E
        '
        Me.DOD2EVR_E.AutoSize = True
        Me.DOD2EVR_E.Location = New System.Drawing.Point(68, 73)
        Me.DOD2EVR_E.Name = "DOD2EVR_E"
        Me.DOD2EVR_E.Size = New System.Drawing.Size(14, 13)
        Me.DOD2EVR_E.TabIndex = 7
        Me.DOD2EVR_E.UseCompatibleTextRendering = True
        Me.DOD2EVR_E.UseVisualStyleBackColor = True
        '
        'DOD2EV_E
        '
        Me.DOD2EV_E.AutoSize = True
        Me.DOD2EV_E.Checked = True
        Me.DOD2EV_E.Location = New System.Drawing.Point(68, 53)
        Me.DOD2EV_E.Name = "DOD2EV_E"
        Me.DOD2EV_E.Size = New System.Drawing.Size(14, 13)
        Me.DOD2EV_E.TabIndex = 4
        Me.DOD2EV_E.TabStop = True
        Me.DOD2EV_E.UseCompatibleTextRendering = True
        Me.DOD2EV_E.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 73)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 17)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Revenue"
        Me.Label5.UseCompatibleTextRendering = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 17)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Standard"
        Me.Label6.UseCompatibleTextRendering = True
        '
        'DOD2Enable
        '
        Me.DOD2Enable.AutoSize = True
        Me.DOD2Enable.Location = New System.Drawing.Point(9, 19)
        Me.DOD2Enable.Name = "DOD2Enable"
        Me.DOD2Enable.Size = New System.Drawing.Size(59, 18)
        Me.DOD2Enable.TabIndex = 0
        Me.DOD2Enable.Text = "Enable"
        Me.DOD2Enable.UseCompatibleTextRendering = True
        Me.DOD2Enable.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(95, 37)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(26, 17)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Late"
        Me.Label9.UseCompatibleTextRendering = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(59, 37)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 17)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Early"
        Me.Label10.UseCompatibleTextRendering = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.DoD3FuturePeriodGrouping)
        Me.GroupBox3.Controls.Add(Me.DoD3SheetBox)
        Me.GroupBox3.Controls.Add(Me.DOD3Enable)
        Me.GroupBox3.Location = New System.Drawing.Point(303, 78)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(135, 160)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Format 3"
        Me.GroupBox3.UseCompatibleTextRendering = True
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(6, 90)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(118, 32)
        Me.Label35.TabIndex = 3
        Me.Label35.Text = "Remaining Report Period Intervals"
        Me.Label35.UseCompatibleTextRendering = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 39)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(98, 17)
        Me.Label34.TabIndex = 1
        Me.Label34.Text = "Last Report Period"
        Me.Label34.UseCompatibleTextRendering = True
        '
        'DoD3FuturePeriodGrouping
        '
        Me.DoD3FuturePeriodGrouping.Location = New System.Drawing.Point(6, 128)
        Me.DoD3FuturePeriodGrouping.Name = "DoD3FuturePeriodGrouping"
        Me.DoD3FuturePeriodGrouping.Size = New System.Drawing.Size(118, 20)
        Me.DoD3FuturePeriodGrouping.TabIndex = 4
        Me.DoD3FuturePeriodGrouping.Text = "3"
        '
        'DoD3SheetBox
        '
        Me.DoD3SheetBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DoD3SheetBox.FormattingEnabled = True
        Me.DoD3SheetBox.Location = New System.Drawing.Point(6, 64)
        Me.DoD3SheetBox.Name = "DoD3SheetBox"
        Me.DoD3SheetBox.Size = New System.Drawing.Size(121, 21)
        Me.DoD3SheetBox.TabIndex = 2
        '
        'DOD3Enable
        '
        Me.DOD3Enable.AutoSize = True
        Me.DOD3Enable.Location = New System.Drawing.Point(8, 18)
        Me.DOD3Enable.Name = "DOD3Enable"
        Me.DOD3Enable.Size = New System.Drawing.Size(59, 18)
        Me.DOD3Enable.TabIndex = 0
        Me.DOD3Enable.Text = "Enable"
        Me.DOD3Enable.UseCompatibleTextRendering = True
        Me.DOD3Enable.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.DoD4FuturePeriodGrouping)
        Me.GroupBox4.Controls.Add(Me.DOD4Enable)
        Me.GroupBox4.Location = New System.Drawing.Point(444, 78)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(135, 160)
        Me.GroupBox4.TabIndex = 10
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Format 4"
        Me.GroupBox4.UseCompatibleTextRendering = True
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(6, 40)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(118, 32)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "Remaining Report Period Intervals"
        Me.Label27.UseCompatibleTextRendering = True
        '
        'DoD4FuturePeriodGrouping
        '
        Me.DoD4FuturePeriodGrouping.Location = New System.Drawing.Point(6, 75)
        Me.DoD4FuturePeriodGrouping.Name = "DoD4FuturePeriodGrouping"
        Me.DoD4FuturePeriodGrouping.Size = New System.Drawing.Size(118, 20)
        Me.DoD4FuturePeriodGrouping.TabIndex = 4
        Me.DoD4FuturePeriodGrouping.Text = "3"
        '
        'DOD4Enable
        '
        Me.DOD4Enable.AutoSize = True
        Me.DOD4Enable.Location = New System.Drawing.Point(9, 19)
        Me.DOD4Enable.Name = "DOD4Enable"
        Me.DOD4Enable.Size = New System.Drawing.Size(59, 18)
        Me.DOD4Enable.TabIndex = 0
        Me.DOD4Enable.Text = "Enable"
        Me.DOD4Enable.UseCompatibleTextRendering = True
        Me.DOD4Enable.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(12, 15)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(23, 17)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "File"
        Me.Label25.UseCompatibleTextRendering = True
        '
        'Overhead
        '
        Me.Overhead.Location = New System.Drawing.Point(134, 363)
        Me.Overhead.Name = "Overhead"
        Me.Overhead.Size = New System.Drawing.Size(100, 20)
        Me.Overhead.TabIndex = 25
        Me.Overhead.Text = "0"
        '
        'GeneralAdmin
        '
        Me.GeneralAdmin.Location = New System.Drawing.Point(134, 415)
        Me.GeneralAdmin.Name = "GeneralAdmin"
        Me.GeneralAdmin.Size = New System.Drawing.Size(100, 20)
        Me.GeneralAdmin.TabIndex = 31
        Me.GeneralAdmin.Text = "0"
        '
        'ManagementReserve
        '
        Me.ManagementReserve.Location = New System.Drawing.Point(134, 467)
        Me.ManagementReserve.Name = "ManagementReserve"
        Me.ManagementReserve.Size = New System.Drawing.Size(100, 20)
        Me.ManagementReserve.TabIndex = 37
        Me.ManagementReserve.Text = "0"
        '
        'UnpricedWork
        '
        Me.UnpricedWork.Location = New System.Drawing.Point(585, 444)
        Me.UnpricedWork.Name = "UnpricedWork"
        Me.UnpricedWork.Size = New System.Drawing.Size(132, 20)
        Me.UnpricedWork.TabIndex = 50
        Me.UnpricedWork.Text = "0"
        '
        'UndistributedBudget
        '
        Me.UndistributedBudget.Location = New System.Drawing.Point(134, 441)
        Me.UndistributedBudget.Name = "UndistributedBudget"
        Me.UndistributedBudget.Size = New System.Drawing.Size(100, 20)
        Me.UndistributedBudget.TabIndex = 34
        Me.UndistributedBudget.Text = "0"
        '
        'CostOfMoney
        '
        Me.CostOfMoney.Location = New System.Drawing.Point(134, 389)
        Me.CostOfMoney.Name = "CostOfMoney"
        Me.CostOfMoney.Size = New System.Drawing.Size(100, 20)
        Me.CostOfMoney.TabIndex = 28
        Me.CostOfMoney.Text = "0"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 366)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(54, 17)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "Overhead"
        Me.Label13.UseCompatibleTextRendering = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(9, 392)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 17)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "Cost of Money"
        Me.Label14.UseCompatibleTextRendering = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(9, 418)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(119, 17)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "General Administrative"
        Me.Label15.UseCompatibleTextRendering = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(9, 444)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(110, 17)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "Undistributed Budget"
        Me.Label16.UseCompatibleTextRendering = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(9, 470)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(115, 17)
        Me.Label17.TabIndex = 36
        Me.Label17.Text = "Management Reserve"
        Me.Label17.UseCompatibleTextRendering = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(408, 447)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(171, 17)
        Me.Label18.TabIndex = 49
        Me.Label18.Text = "Estimated Cost of Unpriced Work"
        Me.Label18.UseCompatibleTextRendering = True
        '
        'ContractEffectiveDate
        '
        Me.ContractEffectiveDate.Location = New System.Drawing.Point(585, 470)
        Me.ContractEffectiveDate.Name = "ContractEffectiveDate"
        Me.ContractEffectiveDate.Size = New System.Drawing.Size(132, 20)
        Me.ContractEffectiveDate.TabIndex = 52
        '
        'LastDelivery
        '
        Me.LastDelivery.Location = New System.Drawing.Point(585, 496)
        Me.LastDelivery.Name = "LastDelivery"
        Me.LastDelivery.Size = New System.Drawing.Size(132, 20)
        Me.LastDelivery.TabIndex = 54
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(408, 473)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 17)
        Me.Label19.TabIndex = 51
        Me.Label19.Text = "Contract Effective Date"
        Me.Label19.UseCompatibleTextRendering = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(408, 499)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(70, 17)
        Me.Label20.TabIndex = 53
        Me.Label20.Text = "Last Delivery"
        Me.Label20.UseCompatibleTextRendering = True
        '
        'EstOverhead
        '
        Me.EstOverhead.Location = New System.Drawing.Point(240, 363)
        Me.EstOverhead.Name = "EstOverhead"
        Me.EstOverhead.Size = New System.Drawing.Size(100, 20)
        Me.EstOverhead.TabIndex = 26
        Me.EstOverhead.Text = "0"
        '
        'EstGeneralAdmin
        '
        Me.EstGeneralAdmin.Location = New System.Drawing.Point(240, 415)
        Me.EstGeneralAdmin.Name = "EstGeneralAdmin"
        Me.EstGeneralAdmin.Size = New System.Drawing.Size(100, 20)
        Me.EstGeneralAdmin.TabIndex = 32
        Me.EstGeneralAdmin.Text = "0"
        '
        'EstManagementReserve
        '
        Me.EstManagementReserve.Location = New System.Drawing.Point(240, 467)
        Me.EstManagementReserve.Name = "EstManagementReserve"
        Me.EstManagementReserve.Size = New System.Drawing.Size(100, 20)
        Me.EstManagementReserve.TabIndex = 38
        Me.EstManagementReserve.Text = "0"
        '
        'EstUndistributedBudget
        '
        Me.EstUndistributedBudget.Location = New System.Drawing.Point(240, 441)
        Me.EstUndistributedBudget.Name = "EstUndistributedBudget"
        Me.EstUndistributedBudget.Size = New System.Drawing.Size(100, 20)
        Me.EstUndistributedBudget.TabIndex = 35
        Me.EstUndistributedBudget.Text = "0"
        '
        'EstCostOfMoney
        '
        Me.EstCostOfMoney.Location = New System.Drawing.Point(240, 389)
        Me.EstCostOfMoney.Name = "EstCostOfMoney"
        Me.EstCostOfMoney.Size = New System.Drawing.Size(100, 20)
        Me.EstCostOfMoney.TabIndex = 29
        Me.EstCostOfMoney.Text = "0"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(151, 338)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 17)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "Budgeted"
        Me.Label21.UseCompatibleTextRendering = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(255, 338)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(51, 17)
        Me.Label22.TabIndex = 23
        Me.Label22.Text = "Expected"
        Me.Label22.UseCompatibleTextRendering = True
        '
        'EstContractCeiling
        '
        Me.EstContractCeiling.Location = New System.Drawing.Point(240, 493)
        Me.EstContractCeiling.Name = "EstContractCeiling"
        Me.EstContractCeiling.Size = New System.Drawing.Size(100, 20)
        Me.EstContractCeiling.TabIndex = 41
        Me.EstContractCeiling.Text = "0"
        '
        'ContractCeiling
        '
        Me.ContractCeiling.Location = New System.Drawing.Point(134, 493)
        Me.ContractCeiling.Name = "ContractCeiling"
        Me.ContractCeiling.Size = New System.Drawing.Size(100, 20)
        Me.ContractCeiling.TabIndex = 40
        Me.ContractCeiling.Text = "0"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(9, 496)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(85, 17)
        Me.Label23.TabIndex = 39
        Me.Label23.Text = "Contract Ceiling"
        Me.Label23.UseCompatibleTextRendering = True
        '
        'BudgetQuantity
        '
        Me.BudgetQuantity.Location = New System.Drawing.Point(585, 342)
        Me.BudgetQuantity.Name = "BudgetQuantity"
        Me.BudgetQuantity.Size = New System.Drawing.Size(132, 20)
        Me.BudgetQuantity.TabIndex = 43
        Me.BudgetQuantity.Text = "0"
        '
        'TargetProfitPercent
        '
        Me.TargetProfitPercent.Location = New System.Drawing.Point(585, 392)
        Me.TargetProfitPercent.Name = "TargetProfitPercent"
        Me.TargetProfitPercent.Size = New System.Drawing.Size(132, 20)
        Me.TargetProfitPercent.TabIndex = 46
        Me.TargetProfitPercent.Text = "0"
        '
        'ShareRatio
        '
        Me.ShareRatio.Location = New System.Drawing.Point(585, 418)
        Me.ShareRatio.Name = "ShareRatio"
        Me.ShareRatio.Size = New System.Drawing.Size(132, 20)
        Me.ShareRatio.TabIndex = 48
        Me.ShareRatio.Text = "0"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(408, 345)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(98, 17)
        Me.Label24.TabIndex = 42
        Me.Label24.Text = "Budgeted Quantity"
        Me.Label24.UseCompatibleTextRendering = True
        '
        'ProfitLabel
        '
        Me.ProfitLabel.AutoSize = True
        Me.ProfitLabel.Location = New System.Drawing.Point(408, 395)
        Me.ProfitLabel.Name = "ProfitLabel"
        Me.ProfitLabel.Size = New System.Drawing.Size(108, 17)
        Me.ProfitLabel.TabIndex = 45
        Me.ProfitLabel.Text = "Target Profit Percent"
        Me.ProfitLabel.UseCompatibleTextRendering = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(408, 421)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(102, 17)
        Me.Label28.TabIndex = 47
        Me.Label28.Text = "Share Ratio Pecent"
        Me.Label28.UseCompatibleTextRendering = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 276)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 17)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Location"
        Me.Label12.UseCompatibleTextRendering = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(382, 276)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(124, 17)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Program Name/Number"
        Me.Label8.UseCompatibleTextRendering = True
        '
        'ProgramNumber
        '
        Me.ProgramNumber.Location = New System.Drawing.Point(507, 273)
        Me.ProgramNumber.Name = "ProgramNumber"
        Me.ProgramNumber.Size = New System.Drawing.Size(210, 20)
        Me.ProgramNumber.TabIndex = 21
        '
        'Production
        '
        Me.Production.AutoSize = True
        Me.Production.Location = New System.Drawing.Point(106, 299)
        Me.Production.Name = "Production"
        Me.Production.Size = New System.Drawing.Size(76, 18)
        Me.Production.TabIndex = 17
        Me.Production.Text = "Production"
        Me.Production.UseCompatibleTextRendering = True
        Me.Production.UseVisualStyleBackColor = True
        '
        'Development
        '
        Me.Development.AutoSize = True
        Me.Development.Checked = True
        Me.Development.Location = New System.Drawing.Point(12, 299)
        Me.Development.Name = "Development"
        Me.Development.Size = New System.Drawing.Size(89, 18)
        Me.Development.TabIndex = 16
        Me.Development.TabStop = True
        Me.Development.Text = "Development"
        Me.Development.UseCompatibleTextRendering = True
        Me.Development.UseVisualStyleBackColor = True
        '
        'ContractNumber
        '
        Me.ContractNumber.Location = New System.Drawing.Point(507, 247)
        Me.ContractNumber.Name = "ContractNumber"
        Me.ContractNumber.Size = New System.Drawing.Size(210, 20)
        Me.ContractNumber.TabIndex = 19
        '
        'ContractorLocation
        '
        Me.ContractorLocation.Location = New System.Drawing.Point(74, 273)
        Me.ContractorLocation.Name = "ContractorLocation"
        Me.ContractorLocation.Size = New System.Drawing.Size(289, 20)
        Me.ContractorLocation.TabIndex = 15
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 250)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 17)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Contractor"
        Me.Label11.UseCompatibleTextRendering = True
        '
        'Contractor
        '
        Me.Contractor.Location = New System.Drawing.Point(74, 247)
        Me.Contractor.Name = "Contractor"
        Me.Contractor.Size = New System.Drawing.Size(289, 20)
        Me.Contractor.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(382, 250)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(119, 17)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Contract Type/Number"
        Me.Label7.UseCompatibleTextRendering = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.ByCA)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.CVhigh)
        Me.GroupBox5.Controls.Add(Me.CVlow)
        Me.GroupBox5.Controls.Add(Me.SVhigh)
        Me.GroupBox5.Controls.Add(Me.SVLow)
        Me.GroupBox5.Controls.Add(Me.DoD5Enable)
        Me.GroupBox5.Location = New System.Drawing.Point(585, 78)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(132, 160)
        Me.GroupBox5.TabIndex = 11
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Format 5"
        Me.GroupBox5.UseCompatibleTextRendering = True
        '
        'ByCA
        '
        Me.ByCA.AutoSize = True
        Me.ByCA.Location = New System.Drawing.Point(9, 119)
        Me.ByCA.Name = "ByCA"
        Me.ByCA.Size = New System.Drawing.Size(55, 18)
        Me.ByCA.TabIndex = 9
        Me.ByCA.Text = "By CA"
        Me.ByCA.UseCompatibleTextRendering = True
        Me.ByCA.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(85, 38)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(28, 17)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "High"
        Me.Label32.UseCompatibleTextRendering = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(41, 39)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(25, 17)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Low"
        Me.Label31.UseCompatibleTextRendering = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(2, 87)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(30, 17)
        Me.Label30.TabIndex = 6
        Me.Label30.Text = "CV%"
        Me.Label30.UseCompatibleTextRendering = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(2, 60)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(29, 17)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "SV%"
        Me.Label29.UseCompatibleTextRendering = True
        '
        'CVhigh
        '
        Me.CVhigh.Location = New System.Drawing.Point(81, 83)
        Me.CVhigh.Name = "CVhigh"
        Me.CVhigh.Size = New System.Drawing.Size(40, 20)
        Me.CVhigh.TabIndex = 8
        Me.CVhigh.Text = "5"
        '
        'CVlow
        '
        Me.CVlow.Location = New System.Drawing.Point(35, 83)
        Me.CVlow.Name = "CVlow"
        Me.CVlow.Size = New System.Drawing.Size(40, 20)
        Me.CVlow.TabIndex = 7
        Me.CVlow.Text = "-10"
        '
        'SVhigh
        '
        Me.SVhigh.Location = New System.Drawing.Point(81, 57)
        Me.SVhigh.Name = "SVhigh"
        Me.SVhigh.Size = New System.Drawing.Size(40, 20)
        Me.SVhigh.TabIndex = 5
        Me.SVhigh.Text = "5"
        '
        'SVLow
        '
        Me.SVLow.Location = New System.Drawing.Point(35, 57)
        Me.SVLow.Name = "SVLow"
        Me.SVLow.Size = New System.Drawing.Size(40, 20)
        Me.SVLow.TabIndex = 4
        Me.SVLow.Text = "-10"
        '
        'DoD5Enable
        '
        Me.DoD5Enable.AutoSize = True
        Me.DoD5Enable.Location = New System.Drawing.Point(9, 19)
        Me.DoD5Enable.Name = "DoD5Enable"
        Me.DoD5Enable.Size = New System.Drawing.Size(59, 18)
        Me.DoD5Enable.TabIndex = 0
        Me.DoD5Enable.Text = "Enable"
        Me.DoD5Enable.UseCompatibleTextRendering = True
        Me.DoD5Enable.UseVisualStyleBackColor = True
        '
        'TargetProfitUsePercent
        '
        Me.TargetProfitUsePercent.AutoSize = True
        Me.TargetProfitUsePercent.Location = New System.Drawing.Point(408, 368)
        Me.TargetProfitUsePercent.Name = "TargetProfitUsePercent"
        Me.TargetProfitUsePercent.Size = New System.Drawing.Size(184, 18)
        Me.TargetProfitUsePercent.TabIndex = 44
        Me.TargetProfitUsePercent.Text = "Specify Percent for Target Profit"
        Me.TargetProfitUsePercent.UseCompatibleTextRendering = True
        Me.TargetProfitUsePercent.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(12, 44)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(61, 17)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "Destination"
        Me.Label36.UseCompatibleTextRendering = True
        '
        'cboDestFile
        '
        Me.cboDestFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDestFile.FormattingEnabled = True
        Me.cboDestFile.Location = New System.Drawing.Point(78, 41)
        Me.cboDestFile.Name = "cboDestFile"
        Me.cboDestFile.Size = New System.Drawing.Size(538, 21)
        Me.cboDestFile.TabIndex = 3
        '
        'ReportPeriod
        '
        Me.ReportPeriod.Location = New System.Drawing.Point(622, 39)
        Me.ReportPeriod.Name = "ReportPeriod"
        Me.ReportPeriod.Size = New System.Drawing.Size(93, 23)
        Me.ReportPeriod.TabIndex = 57
        Me.ReportPeriod.Text = "Report Period"
        Me.ReportPeriod.UseVisualStyleBackColor = True
        '
        'DodForm
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(729, 552)
        Me.Controls.Add(Me.ReportPeriod)
        Me.Controls.Add(Me.cboDestFile)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.TargetProfitUsePercent)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ProgramNumber)
        Me.Controls.Add(Me.Production)
        Me.Controls.Add(Me.Development)
        Me.Controls.Add(Me.ContractNumber)
        Me.Controls.Add(Me.ContractorLocation)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Contractor)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.ContractCeiling)
        Me.Controls.Add(Me.EstContractCeiling)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.ProfitLabel)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.EstCostOfMoney)
        Me.Controls.Add(Me.CostOfMoney)
        Me.Controls.Add(Me.ShareRatio)
        Me.Controls.Add(Me.LastDelivery)
        Me.Controls.Add(Me.EstUndistributedBudget)
        Me.Controls.Add(Me.UndistributedBudget)
        Me.Controls.Add(Me.TargetProfitPercent)
        Me.Controls.Add(Me.ContractEffectiveDate)
        Me.Controls.Add(Me.BudgetQuantity)
        Me.Controls.Add(Me.UnpricedWork)
        Me.Controls.Add(Me.EstManagementReserve)
        Me.Controls.Add(Me.ManagementReserve)
        Me.Controls.Add(Me.EstGeneralAdmin)
        Me.Controls.Add(Me.GeneralAdmin)
        Me.Controls.Add(Me.EstOverhead)
        Me.Controls.Add(Me.Overhead)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.CmdReportOptions)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.CBOFiles)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DodForm"
        Me.Text = "Government Agency Reports"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBOFiles As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents CmdReportOptions As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents DOD1Enable As System.Windows.Forms.CheckBox
    Friend WithEvents DOD2Enable As System.Windows.Forms.CheckBox
    Friend WithEvents DOD4Enable As System.Windows.Forms.CheckBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents DOD1EVR_L As System.Windows.Forms.RadioButton
    Friend WithEvents DOD1EV_L As System.Windows.Forms.RadioButton
    Friend WithEvents DOD1EVR_E As System.Windows.Forms.RadioButton
    Friend WithEvents DOD1EV_E As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DOD2EVR_L As System.Windows.Forms.RadioButton
    Friend WithEvents DOD2EV_L As System.Windows.Forms.RadioButton
    Friend WithEvents DOD2EVR_E As System.Windows.Forms.RadioButton
    Friend WithEvents DOD2EV_E As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DOD3Enable As System.Windows.Forms.CheckBox
    Friend WithEvents DoD3SheetBox As System.Windows.Forms.ComboBox
    Friend WithEvents Overhead As System.Windows.Forms.TextBox
    Friend WithEvents GeneralAdmin As System.Windows.Forms.TextBox
    Friend WithEvents ManagementReserve As System.Windows.Forms.TextBox
    Friend WithEvents UnpricedWork As System.Windows.Forms.TextBox
    Friend WithEvents UndistributedBudget As System.Windows.Forms.TextBox
    Friend WithEvents CostOfMoney As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ContractEffectiveDate As System.Windows.Forms.TextBox
    Friend WithEvents LastDelivery As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents EstOverhead As System.Windows.Forms.TextBox
    Friend WithEvents EstGeneralAdmin As System.Windows.Forms.TextBox
    Friend WithEvents EstManagementReserve As System.Windows.Forms.TextBox
    Friend WithEvents EstUndistributedBudget As System.Windows.Forms.TextBox
    Friend WithEvents EstCostOfMoney As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents EstContractCeiling As System.Windows.Forms.TextBox
    Friend WithEvents ContractCeiling As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents BudgetQuantity As System.Windows.Forms.TextBox
    Friend WithEvents TargetProfitPercent As System.Windows.Forms.TextBox
    Friend WithEvents ShareRatio As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ProfitLabel As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ProgramNumber As System.Windows.Forms.TextBox
    Friend WithEvents Production As System.Windows.Forms.RadioButton
    Friend WithEvents Development As System.Windows.Forms.RadioButton
    Friend WithEvents ContractNumber As System.Windows.Forms.TextBox
    Friend WithEvents ContractorLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Contractor As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DoD3FuturePeriodGrouping As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents SVLow As System.Windows.Forms.TextBox
    Friend WithEvents DoD5Enable As System.Windows.Forms.CheckBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents CVhigh As System.Windows.Forms.TextBox
    Friend WithEvents CVlow As System.Windows.Forms.TextBox
    Friend WithEvents SVhigh As System.Windows.Forms.TextBox
    Friend WithEvents ByCA As System.Windows.Forms.CheckBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TargetProfitUsePercent As System.Windows.Forms.CheckBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents DoD4FuturePeriodGrouping As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cboDestFile As System.Windows.Forms.ComboBox
    Friend WithEvents ReportPeriod As System.Windows.Forms.Button
End Class
