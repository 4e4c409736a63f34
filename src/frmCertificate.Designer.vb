<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCertificate
#Region "Windows Form Designer generated code "
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCertificate))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame73 = New System.Windows.Forms.GroupBox()
        Me.txtCertificateDate = New System.Windows.Forms.DateTimePicker()
        Me.PercentComplete = New System.Windows.Forms.CheckBox()
        Me.chkContSheet = New System.Windows.Forms.CheckBox()
        Me.optcertOfClaim = New System.Windows.Forms.RadioButton()
        Me.optCertOfPayment = New System.Windows.Forms.RadioButton()
        Me.Label471 = New System.Windows.Forms.Label()
        Me.txtCertNumber = New System.Windows.Forms.TextBox()
        Me.chkIncludeAuthority = New System.Windows.Forms.CheckBox()
        Me.chkIncludeOfficer = New System.Windows.Forms.CheckBox()
        Me.chkIncldueDate = New System.Windows.Forms.CheckBox()
        Me.txtCertificationAuthority = New System.Windows.Forms.TextBox()
        Me.txtCertificationOfficer = New System.Windows.Forms.TextBox()
        Me.chkByCA = New System.Windows.Forms.CheckBox()
        Me.Frame68 = New System.Windows.Forms.GroupBox()
        Me.cboReportingField = New System.Windows.Forms.ComboBox()
        Me.cboCA = New System.Windows.Forms.ComboBox()
        Me.Frame69 = New System.Windows.Forms.GroupBox()
        Me.chkUseActual = New System.Windows.Forms.CheckBox()
        Me.optBAC = New System.Windows.Forms.RadioButton()
        Me.optEac = New System.Windows.Forms.RadioButton()
        Me.optSP = New System.Windows.Forms.RadioButton()
        Me.Frame70 = New System.Windows.Forms.GroupBox()
        Me.ChangePeriod = New System.Windows.Forms.Button()
        Me.Label462 = New System.Windows.Forms.Label()
        Me.Label463 = New System.Windows.Forms.Label()
        Me.cboStartPeriod = New System.Windows.Forms.ComboBox()
        Me.cboEndPeriod = New System.Windows.Forms.ComboBox()
        Me.PeriodReport = New System.Windows.Forms.Label()
        Me.fraDeductions = New System.Windows.Forms.GroupBox()
        Me.Label464 = New System.Windows.Forms.Label()
        Me.txtRetentionPercent = New System.Windows.Forms.TextBox()
        Me.Label465 = New System.Windows.Forms.Label()
        Me.txtOtherAdjustment = New System.Windows.Forms.TextBox()
        Me.Frame72 = New System.Windows.Forms.GroupBox()
        Me.Label466 = New System.Windows.Forms.Label()
        Me.txtRetentionPrev = New System.Windows.Forms.TextBox()
        Me.Label467 = New System.Windows.Forms.Label()
        Me.chkImport = New System.Windows.Forms.CheckBox()
        Me.Label472 = New System.Windows.Forms.Label()
        Me.txtCumTotalEarnedPrev = New System.Windows.Forms.TextBox()
        Me.txtCarry = New System.Windows.Forms.TextBox()
        Me.cboPrevBook = New System.Windows.Forms.ComboBox()
        Me.cboPrevSheet = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CboFiles = New System.Windows.Forms.ComboBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.Label475 = New System.Windows.Forms.Label()
        Me.cboDestFile = New System.Windows.Forms.ComboBox()
        Me.Frame73.SuspendLayout()
        Me.Frame68.SuspendLayout()
        Me.Frame69.SuspendLayout()
        Me.Frame70.SuspendLayout()
        Me.fraDeductions.SuspendLayout()
        Me.Frame72.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame73
        '
        Me.Frame73.BackColor = System.Drawing.SystemColors.Control
        Me.Frame73.Controls.Add(Me.txtCertificateDate)
        Me.Frame73.Controls.Add(Me.PercentComplete)
        Me.Frame73.Controls.Add(Me.chkContSheet)
        Me.Frame73.Controls.Add(Me.optcertOfClaim)
        Me.Frame73.Controls.Add(Me.optCertOfPayment)
        Me.Frame73.Controls.Add(Me.Label471)
        Me.Frame73.Controls.Add(Me.txtCertNumber)
        Me.Frame73.Controls.Add(Me.chkIncludeAuthority)
        Me.Frame73.Controls.Add(Me.chkIncludeOfficer)
        Me.Frame73.Controls.Add(Me.chkIncldueDate)
        Me.Frame73.Controls.Add(Me.txtCertificationAuthority)
        Me.Frame73.Controls.Add(Me.txtCertificationOfficer)
        Me.Frame73.Controls.Add(Me.chkByCA)
        Me.Frame73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame73.Location = New System.Drawing.Point(12, 359)
        Me.Frame73.Name = "Frame73"
        Me.Frame73.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame73.Size = New System.Drawing.Size(689, 145)
        Me.Frame73.TabIndex = 7
        Me.Frame73.TabStop = False
        Me.Frame73.Text = "Generate Certificate"
        Me.Frame73.UseCompatibleTextRendering = True
        '
        'txtCertificateDate
        '
        Me.txtCertificateDate.Enabled = False
        Me.txtCertificateDate.Location = New System.Drawing.Point(464, 97)
        Me.txtCertificateDate.Name = "txtCertificateDate"
        Me.txtCertificateDate.Size = New System.Drawing.Size(219, 20)
        Me.txtCertificateDate.TabIndex = 12
        '
        'PercentComplete
        '
        Me.PercentComplete.AutoSize = True
        Me.PercentComplete.Checked = True
        Me.PercentComplete.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PercentComplete.Location = New System.Drawing.Point(6, 120)
        Me.PercentComplete.Name = "PercentComplete"
        Me.PercentComplete.Size = New System.Drawing.Size(137, 18)
        Me.PercentComplete.TabIndex = 4
        Me.PercentComplete.Text = "Use Percent Complete"
        Me.PercentComplete.UseCompatibleTextRendering = True
        Me.PercentComplete.UseVisualStyleBackColor = True
        '
        'chkContSheet
        '
        Me.chkContSheet.AutoSize = True
        Me.chkContSheet.BackColor = System.Drawing.SystemColors.Control
        Me.chkContSheet.Checked = True
        Me.chkContSheet.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkContSheet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkContSheet.Location = New System.Drawing.Point(6, 20)
        Me.chkContSheet.Name = "chkContSheet"
        Me.chkContSheet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkContSheet.Size = New System.Drawing.Size(159, 18)
        Me.chkContSheet.TabIndex = 0
        Me.chkContSheet.Text = "Include Continuation Sheet"
        Me.chkContSheet.UseCompatibleTextRendering = True
        Me.chkContSheet.UseVisualStyleBackColor = True
        '
        'optcertOfClaim
        '
        Me.optcertOfClaim.AutoSize = True
        Me.optcertOfClaim.BackColor = System.Drawing.SystemColors.Control
        Me.optcertOfClaim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optcertOfClaim.Location = New System.Drawing.Point(6, 95)
        Me.optcertOfClaim.Name = "optcertOfClaim"
        Me.optcertOfClaim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optcertOfClaim.Size = New System.Drawing.Size(118, 18)
        Me.optcertOfClaim.TabIndex = 3
        Me.optcertOfClaim.TabStop = True
        Me.optcertOfClaim.Text = "Certificate of Claim"
        Me.optcertOfClaim.UseCompatibleTextRendering = True
        Me.optcertOfClaim.UseVisualStyleBackColor = False
        '
        'optCertOfPayment
        '
        Me.optCertOfPayment.AutoSize = True
        Me.optCertOfPayment.BackColor = System.Drawing.SystemColors.Control
        Me.optCertOfPayment.Checked = True
        Me.optCertOfPayment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCertOfPayment.Location = New System.Drawing.Point(6, 70)
        Me.optCertOfPayment.Name = "optCertOfPayment"
        Me.optCertOfPayment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCertOfPayment.Size = New System.Drawing.Size(133, 18)
        Me.optCertOfPayment.TabIndex = 2
        Me.optCertOfPayment.TabStop = True
        Me.optCertOfPayment.Text = "Certificate of Payment"
        Me.optCertOfPayment.UseCompatibleTextRendering = True
        Me.optCertOfPayment.UseVisualStyleBackColor = False
        '
        'Label471
        '
        Me.Label471.AutoSize = True
        Me.Label471.BackColor = System.Drawing.SystemColors.Control
        Me.Label471.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label471.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label471.Location = New System.Drawing.Point(287, 22)
        Me.Label471.Name = "Label471"
        Me.Label471.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label471.Size = New System.Drawing.Size(99, 17)
        Me.Label471.TabIndex = 5
        Me.Label471.Text = "Certificate Number"
        Me.Label471.UseCompatibleTextRendering = True
        '
        'txtCertNumber
        '
        Me.txtCertNumber.AcceptsReturn = True
        Me.txtCertNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtCertNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCertNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCertNumber.Location = New System.Drawing.Point(464, 19)
        Me.txtCertNumber.MaxLength = 0
        Me.txtCertNumber.Name = "txtCertNumber"
        Me.txtCertNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCertNumber.Size = New System.Drawing.Size(219, 20)
        Me.txtCertNumber.TabIndex = 6
        '
        'chkIncludeAuthority
        '
        Me.chkIncludeAuthority.AutoSize = True
        Me.chkIncludeAuthority.BackColor = System.Drawing.SystemColors.Control
        Me.chkIncludeAuthority.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIncludeAuthority.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIncludeAuthority.Location = New System.Drawing.Point(287, 46)
        Me.chkIncludeAuthority.Name = "chkIncludeAuthority"
        Me.chkIncludeAuthority.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIncludeAuthority.Size = New System.Drawing.Size(171, 18)
        Me.chkIncludeAuthority.TabIndex = 7
        Me.chkIncludeAuthority.Text = "Include Certification Authority"
        Me.chkIncludeAuthority.UseCompatibleTextRendering = True
        Me.chkIncludeAuthority.UseVisualStyleBackColor = True
        '
        'chkIncludeOfficer
        '
        Me.chkIncludeOfficer.AutoSize = True
        Me.chkIncludeOfficer.BackColor = System.Drawing.SystemColors.Control
        Me.chkIncludeOfficer.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIncludeOfficer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIncludeOfficer.Location = New System.Drawing.Point(287, 72)
        Me.chkIncludeOfficer.Name = "chkIncludeOfficer"
        Me.chkIncludeOfficer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIncludeOfficer.Size = New System.Drawing.Size(155, 18)
        Me.chkIncludeOfficer.TabIndex = 9
        Me.chkIncludeOfficer.Text = "Include Certification Office"
        Me.chkIncludeOfficer.UseCompatibleTextRendering = True
        Me.chkIncludeOfficer.UseVisualStyleBackColor = True
        '
        'chkIncldueDate
        '
        Me.chkIncldueDate.AutoSize = True
        Me.chkIncldueDate.BackColor = System.Drawing.SystemColors.Control
        Me.chkIncldueDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIncldueDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIncldueDate.Location = New System.Drawing.Point(287, 101)
        Me.chkIncldueDate.Name = "chkIncldueDate"
        Me.chkIncldueDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIncldueDate.Size = New System.Drawing.Size(150, 18)
        Me.chkIncldueDate.TabIndex = 11
        Me.chkIncldueDate.Text = "Include Certification Date"
        Me.chkIncldueDate.UseCompatibleTextRendering = True
        Me.chkIncldueDate.UseVisualStyleBackColor = True
        '
        'txtCertificationAuthority
        '
        Me.txtCertificationAuthority.AcceptsReturn = True
        Me.txtCertificationAuthority.BackColor = System.Drawing.SystemColors.Window
        Me.txtCertificationAuthority.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCertificationAuthority.Enabled = False
        Me.txtCertificationAuthority.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCertificationAuthority.Location = New System.Drawing.Point(464, 45)
        Me.txtCertificationAuthority.MaxLength = 0
        Me.txtCertificationAuthority.Name = "txtCertificationAuthority"
        Me.txtCertificationAuthority.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCertificationAuthority.Size = New System.Drawing.Size(219, 20)
        Me.txtCertificationAuthority.TabIndex = 8
        '
        'txtCertificationOfficer
        '
        Me.txtCertificationOfficer.AcceptsReturn = True
        Me.txtCertificationOfficer.BackColor = System.Drawing.SystemColors.Window
        Me.txtCertificationOfficer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCertificationOfficer.Enabled = False
        Me.txtCertificationOfficer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCertificationOfficer.Location = New System.Drawing.Point(464, 71)
        Me.txtCertificationOfficer.MaxLength = 0
        Me.txtCertificationOfficer.Name = "txtCertificationOfficer"
        Me.txtCertificationOfficer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCertificationOfficer.Size = New System.Drawing.Size(219, 20)
        Me.txtCertificationOfficer.TabIndex = 10
        '
        'chkByCA
        '
        Me.chkByCA.AutoSize = True
        Me.chkByCA.Location = New System.Drawing.Point(20, 45)
        Me.chkByCA.Name = "chkByCA"
        Me.chkByCA.Size = New System.Drawing.Size(153, 18)
        Me.chkByCA.TabIndex = 1
        Me.chkByCA.Text = "Continuation Sheet by CA"
        Me.chkByCA.UseCompatibleTextRendering = True
        Me.chkByCA.UseVisualStyleBackColor = True
        '
        'Frame68
        '
        Me.Frame68.BackColor = System.Drawing.SystemColors.Control
        Me.Frame68.Controls.Add(Me.cboReportingField)
        Me.Frame68.Controls.Add(Me.cboCA)
        Me.Frame68.Controls.Add(Me.Frame69)
        Me.Frame68.Controls.Add(Me.Frame70)
        Me.Frame68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame68.Location = New System.Drawing.Point(12, 64)
        Me.Frame68.Name = "Frame68"
        Me.Frame68.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame68.Size = New System.Drawing.Size(330, 289)
        Me.Frame68.TabIndex = 4
        Me.Frame68.TabStop = False
        Me.Frame68.Text = "Certificate Details"
        Me.Frame68.UseCompatibleTextRendering = True
        '
        'cboReportingField
        '
        Me.cboReportingField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportingField.FormattingEnabled = True
        Me.cboReportingField.Items.AddRange(New Object() {"CA", "OBS", "Resource", "Stage", "Area", "User1", "User2"})
        Me.cboReportingField.Location = New System.Drawing.Point(6, 19)
        Me.cboReportingField.Name = "cboReportingField"
        Me.cboReportingField.Size = New System.Drawing.Size(112, 21)
        Me.cboReportingField.TabIndex = 4
        '
        'cboCA
        '
        Me.cboCA.BackColor = System.Drawing.SystemColors.Window
        Me.cboCA.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCA.Location = New System.Drawing.Point(128, 19)
        Me.cboCA.Name = "cboCA"
        Me.cboCA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCA.Size = New System.Drawing.Size(192, 21)
        Me.cboCA.TabIndex = 1
        '
        'Frame69
        '
        Me.Frame69.BackColor = System.Drawing.SystemColors.Control
        Me.Frame69.Controls.Add(Me.chkUseActual)
        Me.Frame69.Controls.Add(Me.optBAC)
        Me.Frame69.Controls.Add(Me.optEac)
        Me.Frame69.Controls.Add(Me.optSP)
        Me.Frame69.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame69.Location = New System.Drawing.Point(6, 47)
        Me.Frame69.Name = "Frame69"
        Me.Frame69.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame69.Size = New System.Drawing.Size(314, 72)
        Me.Frame69.TabIndex = 2
        Me.Frame69.TabStop = False
        Me.Frame69.Text = "Certificate Type"
        Me.Frame69.UseCompatibleTextRendering = True
        '
        'chkUseActual
        '
        Me.chkUseActual.AutoSize = True
        Me.chkUseActual.Location = New System.Drawing.Point(6, 44)
        Me.chkUseActual.Name = "chkUseActual"
        Me.chkUseActual.Size = New System.Drawing.Size(105, 18)
        Me.chkUseActual.TabIndex = 3
        Me.chkUseActual.Text = "Use Actual Data"
        Me.chkUseActual.UseCompatibleTextRendering = True
        Me.chkUseActual.UseVisualStyleBackColor = True
        '
        'optBAC
        '
        Me.optBAC.AutoSize = True
        Me.optBAC.BackColor = System.Drawing.SystemColors.Control
        Me.optBAC.Checked = True
        Me.optBAC.Cursor = System.Windows.Forms.Cursors.Default
        Me.optBAC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBAC.Location = New System.Drawing.Point(6, 19)
        Me.optBAC.Name = "optBAC"
        Me.optBAC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optBAC.Size = New System.Drawing.Size(45, 18)
        Me.optBAC.TabIndex = 0
        Me.optBAC.TabStop = True
        Me.optBAC.Text = "BAC"
        Me.optBAC.UseCompatibleTextRendering = True
        Me.optBAC.UseVisualStyleBackColor = True
        '
        'optEac
        '
        Me.optEac.AutoSize = True
        Me.optEac.BackColor = System.Drawing.SystemColors.Control
        Me.optEac.Cursor = System.Windows.Forms.Cursors.Default
        Me.optEac.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEac.Location = New System.Drawing.Point(114, 19)
        Me.optEac.Name = "optEac"
        Me.optEac.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optEac.Size = New System.Drawing.Size(45, 18)
        Me.optEac.TabIndex = 1
        Me.optEac.TabStop = True
        Me.optEac.Text = "EAC"
        Me.optEac.UseCompatibleTextRendering = True
        Me.optEac.UseVisualStyleBackColor = True
        '
        'optSP
        '
        Me.optSP.AutoSize = True
        Me.optSP.BackColor = System.Drawing.SystemColors.Control
        Me.optSP.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSP.Location = New System.Drawing.Point(225, 19)
        Me.optSP.Name = "optSP"
        Me.optSP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSP.Size = New System.Drawing.Size(37, 18)
        Me.optSP.TabIndex = 2
        Me.optSP.TabStop = True
        Me.optSP.Text = "SP"
        Me.optSP.UseCompatibleTextRendering = True
        Me.optSP.UseVisualStyleBackColor = True
        '
        'Frame70
        '
        Me.Frame70.BackColor = System.Drawing.SystemColors.Control
        Me.Frame70.Controls.Add(Me.ChangePeriod)
        Me.Frame70.Controls.Add(Me.Label462)
        Me.Frame70.Controls.Add(Me.Label463)
        Me.Frame70.Controls.Add(Me.cboStartPeriod)
        Me.Frame70.Controls.Add(Me.cboEndPeriod)
        Me.Frame70.Controls.Add(Me.PeriodReport)
        Me.Frame70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame70.Location = New System.Drawing.Point(6, 125)
        Me.Frame70.Name = "Frame70"
        Me.Frame70.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame70.Size = New System.Drawing.Size(314, 158)
        Me.Frame70.TabIndex = 3
        Me.Frame70.TabStop = False
        Me.Frame70.Text = "Certifiace Period"
        Me.Frame70.UseCompatibleTextRendering = True
        '
        'ChangePeriod
        '
        Me.ChangePeriod.Location = New System.Drawing.Point(6, 42)
        Me.ChangePeriod.Name = "ChangePeriod"
        Me.ChangePeriod.Size = New System.Drawing.Size(147, 23)
        Me.ChangePeriod.TabIndex = 5
        Me.ChangePeriod.Text = "Change Certificate Period"
        Me.ChangePeriod.UseVisualStyleBackColor = True
        '
        'Label462
        '
        Me.Label462.AutoSize = True
        Me.Label462.BackColor = System.Drawing.SystemColors.Control
        Me.Label462.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label462.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label462.Location = New System.Drawing.Point(7, 74)
        Me.Label462.Name = "Label462"
        Me.Label462.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label462.Size = New System.Drawing.Size(109, 17)
        Me.Label462.TabIndex = 0
        Me.Label462.Text = "Certificate Start Date"
        Me.Label462.UseCompatibleTextRendering = True
        '
        'Label463
        '
        Me.Label463.AutoSize = True
        Me.Label463.BackColor = System.Drawing.SystemColors.Control
        Me.Label463.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label463.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label463.Location = New System.Drawing.Point(7, 101)
        Me.Label463.Name = "Label463"
        Me.Label463.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label463.Size = New System.Drawing.Size(105, 17)
        Me.Label463.TabIndex = 2
        Me.Label463.Text = "Certificate End Date"
        Me.Label463.UseCompatibleTextRendering = True
        '
        'cboStartPeriod
        '
        Me.cboStartPeriod.BackColor = System.Drawing.SystemColors.Window
        Me.cboStartPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboStartPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartPeriod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboStartPeriod.Location = New System.Drawing.Point(122, 71)
        Me.cboStartPeriod.Name = "cboStartPeriod"
        Me.cboStartPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboStartPeriod.Size = New System.Drawing.Size(171, 21)
        Me.cboStartPeriod.TabIndex = 1
        '
        'cboEndPeriod
        '
        Me.cboEndPeriod.BackColor = System.Drawing.SystemColors.Window
        Me.cboEndPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEndPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEndPeriod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEndPeriod.Location = New System.Drawing.Point(122, 98)
        Me.cboEndPeriod.Name = "cboEndPeriod"
        Me.cboEndPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEndPeriod.Size = New System.Drawing.Size(171, 21)
        Me.cboEndPeriod.TabIndex = 3
        '
        'PeriodReport
        '
        Me.PeriodReport.AutoSize = True
        Me.PeriodReport.BackColor = System.Drawing.SystemColors.Control
        Me.PeriodReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.PeriodReport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PeriodReport.Location = New System.Drawing.Point(6, 22)
        Me.PeriodReport.Name = "PeriodReport"
        Me.PeriodReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PeriodReport.Size = New System.Drawing.Size(74, 17)
        Me.PeriodReport.TabIndex = 4
        Me.PeriodReport.Text = "Report Period"
        Me.PeriodReport.UseCompatibleTextRendering = True
        '
        'fraDeductions
        '
        Me.fraDeductions.BackColor = System.Drawing.SystemColors.Control
        Me.fraDeductions.Controls.Add(Me.Label464)
        Me.fraDeductions.Controls.Add(Me.txtRetentionPercent)
        Me.fraDeductions.Controls.Add(Me.Label465)
        Me.fraDeductions.Controls.Add(Me.txtOtherAdjustment)
        Me.fraDeductions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDeductions.Location = New System.Drawing.Point(348, 268)
        Me.fraDeductions.Name = "fraDeductions"
        Me.fraDeductions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDeductions.Size = New System.Drawing.Size(353, 85)
        Me.fraDeductions.TabIndex = 5
        Me.fraDeductions.TabStop = False
        Me.fraDeductions.Text = "Adjustments"
        Me.fraDeductions.UseCompatibleTextRendering = True
        '
        'Label464
        '
        Me.Label464.AutoSize = True
        Me.Label464.BackColor = System.Drawing.SystemColors.Control
        Me.Label464.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label464.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label464.Location = New System.Drawing.Point(6, 24)
        Me.Label464.Name = "Label464"
        Me.Label464.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label464.Size = New System.Drawing.Size(95, 17)
        Me.Label464.TabIndex = 0
        Me.Label464.Text = "Retention Percent"
        Me.Label464.UseCompatibleTextRendering = True
        '
        'txtRetentionPercent
        '
        Me.txtRetentionPercent.AcceptsReturn = True
        Me.txtRetentionPercent.BackColor = System.Drawing.SystemColors.Window
        Me.txtRetentionPercent.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRetentionPercent.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRetentionPercent.Location = New System.Drawing.Point(139, 20)
        Me.txtRetentionPercent.MaxLength = 0
        Me.txtRetentionPercent.Name = "txtRetentionPercent"
        Me.txtRetentionPercent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRetentionPercent.Size = New System.Drawing.Size(208, 20)
        Me.txtRetentionPercent.TabIndex = 1
        Me.txtRetentionPercent.Text = "0"
        '
        'Label465
        '
        Me.Label465.AutoSize = True
        Me.Label465.BackColor = System.Drawing.SystemColors.Control
        Me.Label465.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label465.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label465.Location = New System.Drawing.Point(6, 49)
        Me.Label465.Name = "Label465"
        Me.Label465.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label465.Size = New System.Drawing.Size(127, 17)
        Me.Label465.TabIndex = 2
        Me.Label465.Text = "This Period Adjustments"
        Me.Label465.UseCompatibleTextRendering = True
        '
        'txtOtherAdjustment
        '
        Me.txtOtherAdjustment.AcceptsReturn = True
        Me.txtOtherAdjustment.BackColor = System.Drawing.SystemColors.Window
        Me.txtOtherAdjustment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOtherAdjustment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOtherAdjustment.Location = New System.Drawing.Point(139, 46)
        Me.txtOtherAdjustment.MaxLength = 0
        Me.txtOtherAdjustment.Name = "txtOtherAdjustment"
        Me.txtOtherAdjustment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOtherAdjustment.Size = New System.Drawing.Size(208, 20)
        Me.txtOtherAdjustment.TabIndex = 3
        Me.txtOtherAdjustment.Text = "0"
        '
        'Frame72
        '
        Me.Frame72.BackColor = System.Drawing.SystemColors.Control
        Me.Frame72.Controls.Add(Me.Label466)
        Me.Frame72.Controls.Add(Me.txtRetentionPrev)
        Me.Frame72.Controls.Add(Me.Label467)
        Me.Frame72.Controls.Add(Me.chkImport)
        Me.Frame72.Controls.Add(Me.Label472)
        Me.Frame72.Controls.Add(Me.txtCumTotalEarnedPrev)
        Me.Frame72.Controls.Add(Me.txtCarry)
        Me.Frame72.Controls.Add(Me.cboPrevBook)
        Me.Frame72.Controls.Add(Me.cboPrevSheet)
        Me.Frame72.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame72.Location = New System.Drawing.Point(348, 66)
        Me.Frame72.Name = "Frame72"
        Me.Frame72.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame72.Size = New System.Drawing.Size(353, 196)
        Me.Frame72.TabIndex = 6
        Me.Frame72.TabStop = False
        Me.Frame72.Text = "Previous Certificate"
        Me.Frame72.UseCompatibleTextRendering = True
        '
        'Label466
        '
        Me.Label466.AutoSize = True
        Me.Label466.BackColor = System.Drawing.SystemColors.Control
        Me.Label466.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label466.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label466.Location = New System.Drawing.Point(6, 49)
        Me.Label466.Name = "Label466"
        Me.Label466.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label466.Size = New System.Drawing.Size(95, 17)
        Me.Label466.TabIndex = 2
        Me.Label466.Text = "Retention Percent"
        Me.Label466.UseCompatibleTextRendering = True
        '
        'txtRetentionPrev
        '
        Me.txtRetentionPrev.AcceptsReturn = True
        Me.txtRetentionPrev.BackColor = System.Drawing.SystemColors.Window
        Me.txtRetentionPrev.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRetentionPrev.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRetentionPrev.Location = New System.Drawing.Point(141, 45)
        Me.txtRetentionPrev.MaxLength = 0
        Me.txtRetentionPrev.Name = "txtRetentionPrev"
        Me.txtRetentionPrev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRetentionPrev.Size = New System.Drawing.Size(206, 20)
        Me.txtRetentionPrev.TabIndex = 3
        Me.txtRetentionPrev.Text = "0"
        '
        'Label467
        '
        Me.Label467.BackColor = System.Drawing.SystemColors.Control
        Me.Label467.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label467.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label467.Location = New System.Drawing.Point(6, 75)
        Me.Label467.Name = "Label467"
        Me.Label467.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label467.Size = New System.Drawing.Size(120, 24)
        Me.Label467.TabIndex = 4
        Me.Label467.Text = "Deductions Carried Over from Last Period"
        Me.Label467.UseCompatibleTextRendering = True
        '
        'chkImport
        '
        Me.chkImport.AutoSize = True
        Me.chkImport.BackColor = System.Drawing.SystemColors.Control
        Me.chkImport.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkImport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkImport.Location = New System.Drawing.Point(6, 112)
        Me.chkImport.Name = "chkImport"
        Me.chkImport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkImport.Size = New System.Drawing.Size(213, 18)
        Me.chkImport.TabIndex = 6
        Me.chkImport.Text = "Import Previous Certificate Cost Data "
        Me.chkImport.UseCompatibleTextRendering = True
        Me.chkImport.UseVisualStyleBackColor = True
        '
        'Label472
        '
        Me.Label472.AutoSize = True
        Me.Label472.BackColor = System.Drawing.SystemColors.Control
        Me.Label472.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label472.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label472.Location = New System.Drawing.Point(6, 23)
        Me.Label472.Name = "Label472"
        Me.Label472.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label472.Size = New System.Drawing.Size(129, 17)
        Me.Label472.TabIndex = 0
        Me.Label472.Text = "Cumulative Total Earned"
        Me.Label472.UseCompatibleTextRendering = True
        '
        'txtCumTotalEarnedPrev
        '
        Me.txtCumTotalEarnedPrev.AcceptsReturn = True
        Me.txtCumTotalEarnedPrev.BackColor = System.Drawing.SystemColors.Window
        Me.txtCumTotalEarnedPrev.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCumTotalEarnedPrev.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCumTotalEarnedPrev.Location = New System.Drawing.Point(141, 19)
        Me.txtCumTotalEarnedPrev.MaxLength = 0
        Me.txtCumTotalEarnedPrev.Name = "txtCumTotalEarnedPrev"
        Me.txtCumTotalEarnedPrev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCumTotalEarnedPrev.Size = New System.Drawing.Size(206, 20)
        Me.txtCumTotalEarnedPrev.TabIndex = 1
        Me.txtCumTotalEarnedPrev.Text = "0"
        '
        'txtCarry
        '
        Me.txtCarry.AcceptsReturn = True
        Me.txtCarry.BackColor = System.Drawing.SystemColors.Window
        Me.txtCarry.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCarry.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCarry.Location = New System.Drawing.Point(141, 71)
        Me.txtCarry.MaxLength = 0
        Me.txtCarry.Name = "txtCarry"
        Me.txtCarry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCarry.Size = New System.Drawing.Size(206, 20)
        Me.txtCarry.TabIndex = 5
        Me.txtCarry.Text = "0"
        '
        'cboPrevBook
        '
        Me.cboPrevBook.BackColor = System.Drawing.SystemColors.Window
        Me.cboPrevBook.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPrevBook.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrevBook.Enabled = False
        Me.cboPrevBook.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPrevBook.Location = New System.Drawing.Point(6, 136)
        Me.cboPrevBook.Name = "cboPrevBook"
        Me.cboPrevBook.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPrevBook.Size = New System.Drawing.Size(341, 21)
        Me.cboPrevBook.TabIndex = 7
        '
        'cboPrevSheet
        '
        Me.cboPrevSheet.BackColor = System.Drawing.SystemColors.Window
        Me.cboPrevSheet.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPrevSheet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrevSheet.Enabled = False
        Me.cboPrevSheet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPrevSheet.Location = New System.Drawing.Point(6, 164)
        Me.cboPrevSheet.Name = "cboPrevSheet"
        Me.cboPrevSheet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPrevSheet.Size = New System.Drawing.Size(341, 21)
        Me.cboPrevSheet.TabIndex = 8
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(12, 15)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(55, 17)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Workbook"
        Me.Label20.UseCompatibleTextRendering = True
        '
        'CboFiles
        '
        Me.CboFiles.BackColor = System.Drawing.SystemColors.Window
        Me.CboFiles.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboFiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboFiles.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboFiles.Location = New System.Drawing.Point(122, 12)
        Me.CboFiles.Name = "CboFiles"
        Me.CboFiles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboFiles.Size = New System.Drawing.Size(579, 21)
        Me.CboFiles.TabIndex = 1
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(545, 510)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 8
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseCompatibleTextRendering = True
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(626, 510)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseCompatibleTextRendering = True
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'Label475
        '
        Me.Label475.AutoSize = True
        Me.Label475.BackColor = System.Drawing.SystemColors.Control
        Me.Label475.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label475.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label475.Location = New System.Drawing.Point(12, 42)
        Me.Label475.Name = "Label475"
        Me.Label475.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label475.Size = New System.Drawing.Size(104, 17)
        Me.Label475.TabIndex = 2
        Me.Label475.Text = "Place Certificates in"
        Me.Label475.UseCompatibleTextRendering = True
        '
        'cboDestFile
        '
        Me.cboDestFile.BackColor = System.Drawing.SystemColors.Window
        Me.cboDestFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDestFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDestFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDestFile.Location = New System.Drawing.Point(122, 39)
        Me.cboDestFile.Name = "cboDestFile"
        Me.cboDestFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDestFile.Size = New System.Drawing.Size(579, 21)
        Me.cboDestFile.TabIndex = 3
        '
        'frmCertificate
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(715, 542)
        Me.Controls.Add(Me.Frame73)
        Me.Controls.Add(Me.Frame68)
        Me.Controls.Add(Me.fraDeductions)
        Me.Controls.Add(Me.Frame72)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.CboFiles)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.Label475)
        Me.Controls.Add(Me.cboDestFile)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCertificate"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Certificates of Payment"
        Me.Frame73.ResumeLayout(False)
        Me.Frame73.PerformLayout()
        Me.Frame68.ResumeLayout(False)
        Me.Frame69.ResumeLayout(False)
        Me.Frame69.PerformLayout()
        Me.Frame70.ResumeLayout(False)
        Me.Frame70.PerformLayout()
        Me.fraDeductions.ResumeLayout(False)
        Me.fraDeductions.PerformLayout()
        Me.Frame72.ResumeLayout(False)
        Me.Frame72.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Private components As System.ComponentModel.IContainer
    Public WithEvents chkContSheet As System.Windows.Forms.CheckBox
    Public WithEvents optcertOfClaim As System.Windows.Forms.RadioButton
    Public WithEvents optCertOfPayment As System.Windows.Forms.RadioButton
    Public WithEvents Label471 As System.Windows.Forms.Label
    Public WithEvents txtCertNumber As System.Windows.Forms.TextBox
    Public WithEvents chkIncludeAuthority As System.Windows.Forms.CheckBox
    Public WithEvents chkIncludeOfficer As System.Windows.Forms.CheckBox
    Public WithEvents chkIncldueDate As System.Windows.Forms.CheckBox
    Public WithEvents txtCertificationAuthority As System.Windows.Forms.TextBox
    Public WithEvents Frame73 As System.Windows.Forms.GroupBox
    Public WithEvents cboCA As System.Windows.Forms.ComboBox
    Public WithEvents optBAC As System.Windows.Forms.RadioButton
    Public WithEvents optEac As System.Windows.Forms.RadioButton
    Public WithEvents optSP As System.Windows.Forms.RadioButton
    Public WithEvents Frame69 As System.Windows.Forms.GroupBox
    Public WithEvents Label462 As System.Windows.Forms.Label
    Public WithEvents Label463 As System.Windows.Forms.Label
    Public WithEvents cboStartPeriod As System.Windows.Forms.ComboBox
    Public WithEvents cboEndPeriod As System.Windows.Forms.ComboBox
    Public WithEvents Frame70 As System.Windows.Forms.GroupBox
    Public WithEvents PeriodReport As System.Windows.Forms.Label
    Public WithEvents Frame68 As System.Windows.Forms.GroupBox
    Public WithEvents Label464 As System.Windows.Forms.Label
    Public WithEvents txtRetentionPercent As System.Windows.Forms.TextBox
    Public WithEvents Label465 As System.Windows.Forms.Label
    Public WithEvents txtOtherAdjustment As System.Windows.Forms.TextBox
    Public WithEvents fraDeductions As System.Windows.Forms.GroupBox
    Public WithEvents Label466 As System.Windows.Forms.Label
    Public WithEvents txtRetentionPrev As System.Windows.Forms.TextBox
    Public WithEvents Label467 As System.Windows.Forms.Label
    Public WithEvents chkImport As System.Windows.Forms.CheckBox
    Public WithEvents Label472 As System.Windows.Forms.Label
    Public WithEvents txtCumTotalEarnedPrev As System.Windows.Forms.TextBox
    Public WithEvents txtCarry As System.Windows.Forms.TextBox
    Public WithEvents cboPrevBook As System.Windows.Forms.ComboBox
    Public WithEvents cboPrevSheet As System.Windows.Forms.ComboBox
    Public WithEvents Frame72 As System.Windows.Forms.GroupBox
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents CboFiles As System.Windows.Forms.ComboBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents Label475 As System.Windows.Forms.Label
    Public WithEvents cboDestFile As System.Windows.Forms.ComboBox
    Public WithEvents txtCertificationOfficer As System.Windows.Forms.TextBox
    Friend WithEvents chkByCA As System.Windows.Forms.CheckBox
    Friend WithEvents PercentComplete As System.Windows.Forms.CheckBox
    Friend WithEvents txtCertificateDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboReportingField As System.Windows.Forms.ComboBox
    Friend WithEvents ChangePeriod As System.Windows.Forms.Button
    Friend WithEvents chkUseActual As System.Windows.Forms.CheckBox
#End Region 
End Class
