<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCADetails
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCADetails))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.txtdescription = New System.Windows.Forms.TextBox
		Me.txtnotes = New System.Windows.Forms.TextBox
		Me.cboCA = New System.Windows.Forms.ComboBox
		Me.txtqtyunit = New System.Windows.Forms.TextBox
		Me.CboFiles = New System.Windows.Forms.ComboBox
		Me.Label19 = New System.Windows.Forms.Label
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.txtcostwork = New System.Windows.Forms.TextBox
		Me.txtcostQty = New System.Windows.Forms.TextBox
		Me.txtqtywork = New System.Windows.Forms.TextBox
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.txttermsBAC = New System.Windows.Forms.TextBox
		Me.txttermseac = New System.Windows.Forms.TextBox
		Me.txttermssp = New System.Windows.Forms.TextBox
		Me.Label17 = New System.Windows.Forms.Label
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.Label6 = New System.Windows.Forms.Label
		Me.Contractor = New System.Windows.Forms.TextBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.Contact = New System.Windows.Forms.TextBox
		Me.Label12 = New System.Windows.Forms.Label
		Me.Phone = New System.Windows.Forms.TextBox
		Me.Label13 = New System.Windows.Forms.Label
		Me.EMail = New System.Windows.Forms.TextBox
		Me.Label14 = New System.Windows.Forms.Label
		Me.Website = New System.Windows.Forms.TextBox
		Me.Label15 = New System.Windows.Forms.Label
		Me.Address = New System.Windows.Forms.TextBox
		Me.Contract = New System.Windows.Forms.RadioButton
		Me.PurchseOrder = New System.Windows.Forms.RadioButton
		Me.Unknown = New System.Windows.Forms.RadioButton
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.AwardedDate = New System.Windows.Forms.DateTimePicker
		Me.Awarded = New System.Windows.Forms.CheckBox
		Me.commitmentDate = New System.Windows.Forms.DateTimePicker
		Me.committed = New System.Windows.Forms.CheckBox
		Me.commitmentLead = New System.Windows.Forms.TextBox
		Me.Label16 = New System.Windows.Forms.Label
		Me.cmdSave = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.NewCA = New System.Windows.Forms.Button
		Me.GroupBox3 = New System.Windows.Forms.GroupBox
		Me.EscalationGroup = New System.Windows.Forms.GroupBox
		Me.Label25 = New System.Windows.Forms.Label
		Me.Label24 = New System.Windows.Forms.Label
		Me.Label23 = New System.Windows.Forms.Label
		Me.Label22 = New System.Windows.Forms.Label
		Me.Label28 = New System.Windows.Forms.Label
		Me.Label27 = New System.Windows.Forms.Label
		Me.Label26 = New System.Windows.Forms.Label
		Me.Label21 = New System.Windows.Forms.Label
		Me.Label20 = New System.Windows.Forms.Label
		Me.WeightTotal = New System.Windows.Forms.Label
		Me.WeightingF = New System.Windows.Forms.TextBox
		Me.WeightingD = New System.Windows.Forms.TextBox
		Me.WeightingB = New System.Windows.Forms.TextBox
		Me.WeightingG = New System.Windows.Forms.TextBox
		Me.WeightingE = New System.Windows.Forms.TextBox
		Me.WeightingC = New System.Windows.Forms.TextBox
		Me.WeightingA = New System.Windows.Forms.TextBox
		Me.BaseDate = New System.Windows.Forms.DateTimePicker
		Me.EnableEscalation = New System.Windows.Forms.CheckBox
		Me.Frame1.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		Me.EscalationGroup.SuspendLayout()
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(12, 42)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(20, 17)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "CA"
		Me.Label1.UseCompatibleTextRendering = True
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(402, 42)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(61, 17)
		Me.Label2.TabIndex = 4
		Me.Label2.Text = "Description"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label2.UseCompatibleTextRendering = True
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(6, 22)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(88, 17)
		Me.Label8.TabIndex = 0
		Me.Label8.Text = "Units of Quantity"
		Me.Label8.UseCompatibleTextRendering = True
		'
		'txtdescription
		'
		Me.txtdescription.AcceptsReturn = True
		Me.txtdescription.BackColor = System.Drawing.SystemColors.Window
		Me.txtdescription.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtdescription.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtdescription.Location = New System.Drawing.Point(469, 39)
		Me.txtdescription.MaxLength = 0
		Me.txtdescription.Name = "txtdescription"
		Me.txtdescription.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtdescription.Size = New System.Drawing.Size(374, 20)
		Me.txtdescription.TabIndex = 2
		'
		'txtnotes
		'
		Me.txtnotes.AcceptsReturn = True
		Me.txtnotes.BackColor = System.Drawing.SystemColors.Window
		Me.txtnotes.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtnotes.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtnotes.Location = New System.Drawing.Point(131, 206)
		Me.txtnotes.MaxLength = 0
		Me.txtnotes.Multiline = True
		Me.txtnotes.Name = "txtnotes"
		Me.txtnotes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtnotes.Size = New System.Drawing.Size(237, 68)
		Me.txtnotes.TabIndex = 6
		'
		'cboCA
		'
		Me.cboCA.BackColor = System.Drawing.SystemColors.Window
		Me.cboCA.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboCA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCA.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboCA.Location = New System.Drawing.Point(41, 39)
		Me.cboCA.Name = "cboCA"
		Me.cboCA.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboCA.Size = New System.Drawing.Size(355, 21)
		Me.cboCA.Sorted = True
		Me.cboCA.TabIndex = 1
		'
		'txtqtyunit
		'
		Me.txtqtyunit.AcceptsReturn = True
		Me.txtqtyunit.BackColor = System.Drawing.SystemColors.Window
		Me.txtqtyunit.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtqtyunit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtqtyunit.Location = New System.Drawing.Point(100, 19)
		Me.txtqtyunit.MaxLength = 0
		Me.txtqtyunit.Name = "txtqtyunit"
		Me.txtqtyunit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtqtyunit.Size = New System.Drawing.Size(345, 20)
		Me.txtqtyunit.TabIndex = 1
		'
		'CboFiles
		'
		Me.CboFiles.BackColor = System.Drawing.SystemColors.Window
		Me.CboFiles.Cursor = System.Windows.Forms.Cursors.Default
		Me.CboFiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CboFiles.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CboFiles.Location = New System.Drawing.Point(41, 12)
		Me.CboFiles.Name = "CboFiles"
		Me.CboFiles.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CboFiles.Size = New System.Drawing.Size(802, 21)
		Me.CboFiles.TabIndex = 0
		'
		'Label19
		'
		Me.Label19.AutoSize = True
		Me.Label19.BackColor = System.Drawing.SystemColors.Control
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(12, 16)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(23, 17)
		Me.Label19.TabIndex = 0
		Me.Label19.Text = "File"
		Me.Label19.UseCompatibleTextRendering = True
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Controls.Add(Me.Label4)
		Me.Frame1.Controls.Add(Me.Label5)
		Me.Frame1.Controls.Add(Me.txtcostwork)
		Me.Frame1.Controls.Add(Me.txtcostQty)
		Me.Frame1.Controls.Add(Me.txtqtywork)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(600, 90)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(243, 99)
		Me.Frame1.TabIndex = 8
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Industry Averages"
		Me.Frame1.UseCompatibleTextRendering = True
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(6, 22)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(72, 17)
		Me.Label3.TabIndex = 0
		Me.Label3.Text = "Cost by Work"
		Me.Label3.UseCompatibleTextRendering = True
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(6, 48)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(88, 17)
		Me.Label4.TabIndex = 2
		Me.Label4.Text = "Cost by Quantity"
		Me.Label4.UseCompatibleTextRendering = True
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(6, 74)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(91, 17)
		Me.Label5.TabIndex = 4
		Me.Label5.Text = "Quantity by Work"
		Me.Label5.UseCompatibleTextRendering = True
		'
		'txtcostwork
		'
		Me.txtcostwork.AcceptsReturn = True
		Me.txtcostwork.BackColor = System.Drawing.SystemColors.Window
		Me.txtcostwork.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtcostwork.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtcostwork.Location = New System.Drawing.Point(103, 19)
		Me.txtcostwork.MaxLength = 0
		Me.txtcostwork.Name = "txtcostwork"
		Me.txtcostwork.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtcostwork.Size = New System.Drawing.Size(135, 20)
		Me.txtcostwork.TabIndex = 1
		'
		'txtcostQty
		'
		Me.txtcostQty.AcceptsReturn = True
		Me.txtcostQty.BackColor = System.Drawing.SystemColors.Window
		Me.txtcostQty.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtcostQty.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtcostQty.Location = New System.Drawing.Point(103, 45)
		Me.txtcostQty.MaxLength = 0
		Me.txtcostQty.Name = "txtcostQty"
		Me.txtcostQty.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtcostQty.Size = New System.Drawing.Size(135, 20)
		Me.txtcostQty.TabIndex = 3
		'
		'txtqtywork
		'
		Me.txtqtywork.AcceptsReturn = True
		Me.txtqtywork.BackColor = System.Drawing.SystemColors.Window
		Me.txtqtywork.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtqtywork.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtqtywork.Location = New System.Drawing.Point(103, 71)
		Me.txtqtywork.MaxLength = 0
		Me.txtqtywork.Name = "txtqtywork"
		Me.txtqtywork.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtqtywork.Size = New System.Drawing.Size(135, 20)
		Me.txtqtywork.TabIndex = 5
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.Label9)
		Me.Frame2.Controls.Add(Me.Label10)
		Me.Frame2.Controls.Add(Me.Label11)
		Me.Frame2.Controls.Add(Me.txttermsBAC)
		Me.Frame2.Controls.Add(Me.txttermseac)
		Me.Frame2.Controls.Add(Me.txttermssp)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(322, 90)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(272, 99)
		Me.Frame2.TabIndex = 7
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Payment Terms"
		Me.Frame2.UseCompatibleTextRendering = True
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(6, 22)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(133, 17)
		Me.Label9.TabIndex = 0
		Me.Label9.Text = "Terms on EV && PV (days)"
		Me.Label9.UseCompatibleTextRendering = True
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(6, 48)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(105, 17)
		Me.Label10.TabIndex = 2
		Me.Label10.Text = "Terms on AC (days)"
		Me.Label10.UseCompatibleTextRendering = True
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(6, 74)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(148, 17)
		Me.Label11.TabIndex = 4
		Me.Label11.Text = "Terms on ESP && PSP (days)"
		Me.Label11.UseCompatibleTextRendering = True
		'
		'txttermsBAC
		'
		Me.txttermsBAC.AcceptsReturn = True
		Me.txttermsBAC.BackColor = System.Drawing.SystemColors.Window
		Me.txttermsBAC.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txttermsBAC.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txttermsBAC.Location = New System.Drawing.Point(160, 19)
		Me.txttermsBAC.MaxLength = 0
		Me.txttermsBAC.Name = "txttermsBAC"
		Me.txttermsBAC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txttermsBAC.Size = New System.Drawing.Size(106, 20)
		Me.txttermsBAC.TabIndex = 1
		'
		'txttermseac
		'
		Me.txttermseac.AcceptsReturn = True
		Me.txttermseac.BackColor = System.Drawing.SystemColors.Window
		Me.txttermseac.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txttermseac.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txttermseac.Location = New System.Drawing.Point(160, 45)
		Me.txttermseac.MaxLength = 0
		Me.txttermseac.Name = "txttermseac"
		Me.txttermseac.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txttermseac.Size = New System.Drawing.Size(106, 20)
		Me.txttermseac.TabIndex = 3
		'
		'txttermssp
		'
		Me.txttermssp.AcceptsReturn = True
		Me.txttermssp.BackColor = System.Drawing.SystemColors.Window
		Me.txttermssp.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txttermssp.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txttermssp.Location = New System.Drawing.Point(160, 71)
		Me.txttermssp.MaxLength = 0
		Me.txttermssp.Name = "txttermssp"
		Me.txttermssp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txttermssp.Size = New System.Drawing.Size(106, 20)
		Me.txttermssp.TabIndex = 5
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(8, 209)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(34, 17)
		Me.Label17.TabIndex = 25
		Me.Label17.Text = "Notes"
		Me.Label17.UseCompatibleTextRendering = True
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.Label8)
		Me.GroupBox1.Controls.Add(Me.txtqtyunit)
		Me.GroupBox1.Location = New System.Drawing.Point(12, 195)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(451, 50)
		Me.GroupBox1.TabIndex = 9
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Units"
		Me.GroupBox1.UseCompatibleTextRendering = True
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(6, 22)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(97, 17)
		Me.Label6.TabIndex = 13
		Me.Label6.Text = "Contractor/Vendor"
		Me.Label6.UseCompatibleTextRendering = True
		'
		'Contractor
		'
		Me.Contractor.Location = New System.Drawing.Point(131, 19)
		Me.Contractor.Name = "Contractor"
		Me.Contractor.Size = New System.Drawing.Size(237, 20)
		Me.Contractor.TabIndex = 0
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Location = New System.Drawing.Point(6, 48)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(76, 17)
		Me.Label7.TabIndex = 15
		Me.Label7.Text = "Contact Name"
		Me.Label7.UseCompatibleTextRendering = True
		'
		'Contact
		'
		Me.Contact.Location = New System.Drawing.Point(131, 45)
		Me.Contact.Name = "Contact"
		Me.Contact.Size = New System.Drawing.Size(237, 20)
		Me.Contact.TabIndex = 1
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.Location = New System.Drawing.Point(6, 74)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(58, 17)
		Me.Label12.TabIndex = 17
		Me.Label12.Text = "Telephone"
		Me.Label12.UseCompatibleTextRendering = True
		'
		'Phone
		'
		Me.Phone.Location = New System.Drawing.Point(131, 71)
		Me.Phone.Name = "Phone"
		Me.Phone.Size = New System.Drawing.Size(237, 20)
		Me.Phone.TabIndex = 2
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.Location = New System.Drawing.Point(6, 100)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(36, 17)
		Me.Label13.TabIndex = 19
		Me.Label13.Text = "E-Mail"
		Me.Label13.UseCompatibleTextRendering = True
		'
		'EMail
		'
		Me.EMail.Location = New System.Drawing.Point(131, 97)
		Me.EMail.Name = "EMail"
		Me.EMail.Size = New System.Drawing.Size(237, 20)
		Me.EMail.TabIndex = 3
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.Location = New System.Drawing.Point(6, 126)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(45, 17)
		Me.Label14.TabIndex = 21
		Me.Label14.Text = "Website"
		Me.Label14.UseCompatibleTextRendering = True
		'
		'Website
		'
		Me.Website.Location = New System.Drawing.Point(131, 123)
		Me.Website.Name = "Website"
		Me.Website.Size = New System.Drawing.Size(237, 20)
		Me.Website.TabIndex = 4
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.Location = New System.Drawing.Point(6, 152)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(46, 17)
		Me.Label15.TabIndex = 23
		Me.Label15.Text = "Address"
		Me.Label15.UseCompatibleTextRendering = True
		'
		'Address
		'
		Me.Address.AcceptsReturn = True
		Me.Address.Location = New System.Drawing.Point(131, 149)
		Me.Address.Multiline = True
		Me.Address.Name = "Address"
		Me.Address.Size = New System.Drawing.Size(237, 51)
		Me.Address.TabIndex = 5
		'
		'Contract
		'
		Me.Contract.AutoSize = True
		Me.Contract.Location = New System.Drawing.Point(12, 66)
		Me.Contract.Name = "Contract"
		Me.Contract.Size = New System.Drawing.Size(65, 18)
		Me.Contract.TabIndex = 3
		Me.Contract.TabStop = True
		Me.Contract.Text = "Contract"
		Me.Contract.UseCompatibleTextRendering = True
		Me.Contract.UseVisualStyleBackColor = True
		'
		'PurchseOrder
		'
		Me.PurchseOrder.AutoSize = True
		Me.PurchseOrder.Location = New System.Drawing.Point(83, 66)
		Me.PurchseOrder.Name = "PurchseOrder"
		Me.PurchseOrder.Size = New System.Drawing.Size(102, 18)
		Me.PurchseOrder.TabIndex = 4
		Me.PurchseOrder.TabStop = True
		Me.PurchseOrder.Text = "Purchase Order"
		Me.PurchseOrder.UseCompatibleTextRendering = True
		Me.PurchseOrder.UseVisualStyleBackColor = True
		'
		'Unknown
		'
		Me.Unknown.AutoSize = True
		Me.Unknown.Location = New System.Drawing.Point(191, 66)
		Me.Unknown.Name = "Unknown"
		Me.Unknown.Size = New System.Drawing.Size(113, 18)
		Me.Unknown.TabIndex = 5
		Me.Unknown.TabStop = True
		Me.Unknown.Text = "Unspecified/Other"
		Me.Unknown.UseCompatibleTextRendering = True
		Me.Unknown.UseVisualStyleBackColor = True
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.AwardedDate)
		Me.GroupBox2.Controls.Add(Me.Awarded)
		Me.GroupBox2.Controls.Add(Me.commitmentDate)
		Me.GroupBox2.Controls.Add(Me.committed)
		Me.GroupBox2.Controls.Add(Me.commitmentLead)
		Me.GroupBox2.Controls.Add(Me.Label16)
		Me.GroupBox2.Location = New System.Drawing.Point(12, 90)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(304, 99)
		Me.GroupBox2.TabIndex = 6
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Commitments"
		'
		'AwardedDate
		'
		Me.AwardedDate.Location = New System.Drawing.Point(90, 44)
		Me.AwardedDate.Name = "AwardedDate"
		Me.AwardedDate.Size = New System.Drawing.Size(200, 20)
		Me.AwardedDate.TabIndex = 3
		'
		'Awarded
		'
		Me.Awarded.AutoSize = True
		Me.Awarded.Location = New System.Drawing.Point(6, 48)
		Me.Awarded.Name = "Awarded"
		Me.Awarded.Size = New System.Drawing.Size(68, 18)
		Me.Awarded.TabIndex = 2
		Me.Awarded.Text = "Awarded"
		Me.Awarded.UseCompatibleTextRendering = True
		Me.Awarded.UseVisualStyleBackColor = True
		'
		'commitmentDate
		'
		Me.commitmentDate.Location = New System.Drawing.Point(90, 19)
		Me.commitmentDate.Name = "commitmentDate"
		Me.commitmentDate.Size = New System.Drawing.Size(200, 20)
		Me.commitmentDate.TabIndex = 1
		'
		'committed
		'
		Me.committed.AutoSize = True
		Me.committed.Location = New System.Drawing.Point(6, 23)
		Me.committed.Name = "committed"
		Me.committed.Size = New System.Drawing.Size(78, 18)
		Me.committed.TabIndex = 0
		Me.committed.Text = "Committed"
		Me.committed.UseCompatibleTextRendering = True
		Me.committed.UseVisualStyleBackColor = True
		'
		'commitmentLead
		'
		Me.commitmentLead.Location = New System.Drawing.Point(109, 70)
		Me.commitmentLead.Name = "commitmentLead"
		Me.commitmentLead.Size = New System.Drawing.Size(100, 20)
		Me.commitmentLead.TabIndex = 5
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.Location = New System.Drawing.Point(6, 73)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(97, 17)
		Me.Label16.TabIndex = 4
		Me.Label16.Text = "Commitment Lead"
		Me.Label16.UseCompatibleTextRendering = True
		'
		'cmdSave
		'
		Me.cmdSave.Location = New System.Drawing.Point(687, 483)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.Size = New System.Drawing.Size(75, 23)
		Me.cmdSave.TabIndex = 13
		Me.cmdSave.Text = "Save"
		Me.cmdSave.UseCompatibleTextRendering = True
		Me.cmdSave.UseVisualStyleBackColor = True
		'
		'cmdOK
		'
		Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.cmdOK.Location = New System.Drawing.Point(768, 483)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(75, 23)
		Me.cmdOK.TabIndex = 14
		Me.cmdOK.Text = "Close"
		Me.cmdOK.UseCompatibleTextRendering = True
		Me.cmdOK.UseVisualStyleBackColor = True
		'
		'NewCA
		'
		Me.NewCA.Location = New System.Drawing.Point(12, 483)
		Me.NewCA.Name = "NewCA"
		Me.NewCA.Size = New System.Drawing.Size(75, 23)
		Me.NewCA.TabIndex = 12
		Me.NewCA.Text = "Create CA"
		Me.NewCA.UseCompatibleTextRendering = True
		Me.NewCA.UseVisualStyleBackColor = True
		'
		'GroupBox3
		'
		Me.GroupBox3.Controls.Add(Me.Contractor)
		Me.GroupBox3.Controls.Add(Me.Label17)
		Me.GroupBox3.Controls.Add(Me.txtnotes)
		Me.GroupBox3.Controls.Add(Me.Label6)
		Me.GroupBox3.Controls.Add(Me.Label7)
		Me.GroupBox3.Controls.Add(Me.Contact)
		Me.GroupBox3.Controls.Add(Me.Label12)
		Me.GroupBox3.Controls.Add(Me.Phone)
		Me.GroupBox3.Controls.Add(Me.Address)
		Me.GroupBox3.Controls.Add(Me.Label13)
		Me.GroupBox3.Controls.Add(Me.Label15)
		Me.GroupBox3.Controls.Add(Me.EMail)
		Me.GroupBox3.Controls.Add(Me.Website)
		Me.GroupBox3.Controls.Add(Me.Label14)
		Me.GroupBox3.Location = New System.Drawing.Point(469, 195)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(374, 282)
		Me.GroupBox3.TabIndex = 11
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = "Contractor Data"
		'
		'EscalationGroup
		'
		Me.EscalationGroup.Controls.Add(Me.Label25)
		Me.EscalationGroup.Controls.Add(Me.Label24)
		Me.EscalationGroup.Controls.Add(Me.Label23)
		Me.EscalationGroup.Controls.Add(Me.Label22)
		Me.EscalationGroup.Controls.Add(Me.Label28)
		Me.EscalationGroup.Controls.Add(Me.Label27)
		Me.EscalationGroup.Controls.Add(Me.Label26)
		Me.EscalationGroup.Controls.Add(Me.Label21)
		Me.EscalationGroup.Controls.Add(Me.Label20)
		Me.EscalationGroup.Controls.Add(Me.WeightTotal)
		Me.EscalationGroup.Controls.Add(Me.WeightingF)
		Me.EscalationGroup.Controls.Add(Me.WeightingD)
		Me.EscalationGroup.Controls.Add(Me.WeightingB)
		Me.EscalationGroup.Controls.Add(Me.WeightingG)
		Me.EscalationGroup.Controls.Add(Me.WeightingE)
		Me.EscalationGroup.Controls.Add(Me.WeightingC)
		Me.EscalationGroup.Controls.Add(Me.WeightingA)
		Me.EscalationGroup.Controls.Add(Me.BaseDate)
		Me.EscalationGroup.Controls.Add(Me.EnableEscalation)
		Me.EscalationGroup.Location = New System.Drawing.Point(12, 251)
		Me.EscalationGroup.Name = "EscalationGroup"
		Me.EscalationGroup.Size = New System.Drawing.Size(451, 226)
		Me.EscalationGroup.TabIndex = 10
		Me.EscalationGroup.TabStop = False
		Me.EscalationGroup.Text = "Escalation Weightings"
		'
		'Label25
		'
		Me.Label25.AutoSize = True
		Me.Label25.Location = New System.Drawing.Point(6, 152)
		Me.Label25.Name = "Label25"
		Me.Label25.Size = New System.Drawing.Size(66, 13)
		Me.Label25.TabIndex = 5
		Me.Label25.Text = "Weighting G"
		'
		'Label24
		'
		Me.Label24.AutoSize = True
		Me.Label24.Location = New System.Drawing.Point(6, 126)
		Me.Label24.Name = "Label24"
		Me.Label24.Size = New System.Drawing.Size(65, 13)
		Me.Label24.TabIndex = 5
		Me.Label24.Text = "Weighting E"
		'
		'Label23
		'
		Me.Label23.AutoSize = True
		Me.Label23.Location = New System.Drawing.Point(6, 100)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(65, 13)
		Me.Label23.TabIndex = 5
		Me.Label23.Text = "Weighting C"
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.Location = New System.Drawing.Point(6, 74)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(65, 13)
		Me.Label22.TabIndex = 5
		Me.Label22.Text = "Weighting A"
		'
		'Label28
		'
		Me.Label28.AutoSize = True
		Me.Label28.Location = New System.Drawing.Point(192, 152)
		Me.Label28.Name = "Label28"
		Me.Label28.Size = New System.Drawing.Size(31, 13)
		Me.Label28.TabIndex = 5
		Me.Label28.Text = "Total"
		'
		'Label27
		'
		Me.Label27.AutoSize = True
		Me.Label27.Location = New System.Drawing.Point(192, 126)
		Me.Label27.Name = "Label27"
		Me.Label27.Size = New System.Drawing.Size(64, 13)
		Me.Label27.TabIndex = 5
		Me.Label27.Text = "Weighting F"
		'
		'Label26
		'
		Me.Label26.AutoSize = True
		Me.Label26.Location = New System.Drawing.Point(192, 100)
		Me.Label26.Name = "Label26"
		Me.Label26.Size = New System.Drawing.Size(66, 13)
		Me.Label26.TabIndex = 5
		Me.Label26.Text = "Weighting D"
		'
		'Label21
		'
		Me.Label21.AutoSize = True
		Me.Label21.Location = New System.Drawing.Point(192, 74)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(65, 13)
		Me.Label21.TabIndex = 5
		Me.Label21.Text = "Weighting B"
		'
		'Label20
		'
		Me.Label20.AutoSize = True
		Me.Label20.Location = New System.Drawing.Point(6, 48)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(57, 13)
		Me.Label20.TabIndex = 4
		Me.Label20.Text = "Base Date"
		'
		'WeightTotal
		'
		Me.WeightTotal.AutoSize = True
		Me.WeightTotal.Location = New System.Drawing.Point(261, 152)
		Me.WeightTotal.Name = "WeightTotal"
		Me.WeightTotal.Size = New System.Drawing.Size(33, 13)
		Me.WeightTotal.TabIndex = 3
		Me.WeightTotal.Text = "100%"
		'
		'WeightingF
		'
		Me.WeightingF.Location = New System.Drawing.Point(263, 123)
		Me.WeightingF.Name = "WeightingF"
		Me.WeightingF.Size = New System.Drawing.Size(100, 20)
		Me.WeightingF.TabIndex = 7
		'
		'WeightingD
		'
		Me.WeightingD.Location = New System.Drawing.Point(263, 97)
		Me.WeightingD.Name = "WeightingD"
		Me.WeightingD.Size = New System.Drawing.Size(100, 20)
		Me.WeightingD.TabIndex = 5
		'
		'WeightingB
		'
		Me.WeightingB.Location = New System.Drawing.Point(263, 71)
		Me.WeightingB.Name = "WeightingB"
		Me.WeightingB.Size = New System.Drawing.Size(100, 20)
		Me.WeightingB.TabIndex = 3
		'
		'WeightingG
		'
		Me.WeightingG.Location = New System.Drawing.Point(77, 149)
		Me.WeightingG.Name = "WeightingG"
		Me.WeightingG.Size = New System.Drawing.Size(100, 20)
		Me.WeightingG.TabIndex = 8
		'
		'WeightingE
		'
		Me.WeightingE.Location = New System.Drawing.Point(77, 123)
		Me.WeightingE.Name = "WeightingE"
		Me.WeightingE.Size = New System.Drawing.Size(100, 20)
		Me.WeightingE.TabIndex = 6
		'
		'WeightingC
		'
		Me.WeightingC.Location = New System.Drawing.Point(77, 97)
		Me.WeightingC.Name = "WeightingC"
		Me.WeightingC.Size = New System.Drawing.Size(100, 20)
		Me.WeightingC.TabIndex = 4
		'
		'WeightingA
		'
		Me.WeightingA.Location = New System.Drawing.Point(77, 71)
		Me.WeightingA.Name = "WeightingA"
		Me.WeightingA.Size = New System.Drawing.Size(100, 20)
		Me.WeightingA.TabIndex = 2
		'
		'BaseDate
		'
		Me.BaseDate.Location = New System.Drawing.Point(77, 45)
		Me.BaseDate.Name = "BaseDate"
		Me.BaseDate.Size = New System.Drawing.Size(200, 20)
		Me.BaseDate.TabIndex = 1
		'
		'EnableEscalation
		'
		Me.EnableEscalation.AutoSize = True
		Me.EnableEscalation.Location = New System.Drawing.Point(7, 20)
		Me.EnableEscalation.Name = "EnableEscalation"
		Me.EnableEscalation.Size = New System.Drawing.Size(148, 17)
		Me.EnableEscalation.TabIndex = 0
		Me.EnableEscalation.Text = "Use Escalation for this CA"
		Me.EnableEscalation.UseVisualStyleBackColor = True
		'
		'frmCADetails
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(855, 516)
		Me.Controls.Add(Me.EscalationGroup)
		Me.Controls.Add(Me.GroupBox3)
		Me.Controls.Add(Me.NewCA)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.GroupBox2)
		Me.Controls.Add(Me.Unknown)
		Me.Controls.Add(Me.PurchseOrder)
		Me.Controls.Add(Me.Contract)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.txtdescription)
		Me.Controls.Add(Me.cboCA)
		Me.Controls.Add(Me.CboFiles)
		Me.Controls.Add(Me.Label19)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Frame2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCADetails"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Edit CA Details"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox3.PerformLayout()
		Me.EscalationGroup.ResumeLayout(False)
		Me.EscalationGroup.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents txtdescription As System.Windows.Forms.TextBox
	Public WithEvents txtnotes As System.Windows.Forms.TextBox
	Public WithEvents cboCA As System.Windows.Forms.ComboBox
	Public WithEvents txtqtyunit As System.Windows.Forms.TextBox
	Public WithEvents CboFiles As System.Windows.Forms.ComboBox
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents txtcostwork As System.Windows.Forms.TextBox
	Public WithEvents txtcostQty As System.Windows.Forms.TextBox
	Public WithEvents txtqtywork As System.Windows.Forms.TextBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents txttermsBAC As System.Windows.Forms.TextBox
	Public WithEvents txttermseac As System.Windows.Forms.TextBox
	Public WithEvents txttermssp As System.Windows.Forms.TextBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Contractor As System.Windows.Forms.TextBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Contact As System.Windows.Forms.TextBox
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Phone As System.Windows.Forms.TextBox
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents EMail As System.Windows.Forms.TextBox
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents Website As System.Windows.Forms.TextBox
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents Address As System.Windows.Forms.TextBox
	Friend WithEvents Contract As System.Windows.Forms.RadioButton
	Friend WithEvents PurchseOrder As System.Windows.Forms.RadioButton
	Friend WithEvents Unknown As System.Windows.Forms.RadioButton
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents commitmentLead As System.Windows.Forms.TextBox
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents commitmentDate As System.Windows.Forms.DateTimePicker
	Friend WithEvents committed As System.Windows.Forms.CheckBox
	Friend WithEvents AwardedDate As System.Windows.Forms.DateTimePicker
	Friend WithEvents Awarded As System.Windows.Forms.CheckBox
	Friend WithEvents cmdSave As System.Windows.Forms.Button
	Friend WithEvents cmdOK As System.Windows.Forms.Button
	Friend WithEvents NewCA As System.Windows.Forms.Button
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Friend WithEvents EscalationGroup As System.Windows.Forms.GroupBox
	Friend WithEvents BaseDate As System.Windows.Forms.DateTimePicker
	Friend WithEvents EnableEscalation As System.Windows.Forms.CheckBox
	Friend WithEvents Label21 As System.Windows.Forms.Label
	Friend WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents WeightTotal As System.Windows.Forms.Label
	Friend WithEvents WeightingF As System.Windows.Forms.TextBox
	Friend WithEvents WeightingD As System.Windows.Forms.TextBox
	Friend WithEvents WeightingB As System.Windows.Forms.TextBox
	Friend WithEvents WeightingG As System.Windows.Forms.TextBox
	Friend WithEvents WeightingE As System.Windows.Forms.TextBox
	Friend WithEvents WeightingC As System.Windows.Forms.TextBox
	Friend WithEvents WeightingA As System.Windows.Forms.TextBox
	Friend WithEvents Label25 As System.Windows.Forms.Label
	Friend WithEvents Label24 As System.Windows.Forms.Label
	Friend WithEvents Label23 As System.Windows.Forms.Label
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents Label28 As System.Windows.Forms.Label
	Friend WithEvents Label27 As System.Windows.Forms.Label
	Friend WithEvents Label26 As System.Windows.Forms.Label
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
#End Region 
End Class
