<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MPXMLImportOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MPXMLImportOptions))
        Me.ChkResources = New System.Windows.Forms.CheckBox
        Me.cboCA = New System.Windows.Forms.ComboBox
        Me.cboProfile = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboBACQ = New System.Windows.Forms.ComboBox
        Me.cboEACQ = New System.Windows.Forms.ComboBox
        Me.cboSP = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboResourceCode = New System.Windows.Forms.ComboBox
        Me.cboUnits = New System.Windows.Forms.ComboBox
        Me.cboimportType = New System.Windows.Forms.ComboBox
        Me.cboOBS = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.PctCompleteQType = New System.Windows.Forms.ComboBox
        Me.PctCompleteWType = New System.Windows.Forms.ComboBox
        Me.PctCompleteCType = New System.Windows.Forms.ComboBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ChkInactive = New System.Windows.Forms.CheckBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.ChkManual = New System.Windows.Forms.CheckBox
        Me.Baseline = New System.Windows.Forms.ComboBox
        Me.projName = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.chkFlattenOutline = New System.Windows.Forms.CheckBox
        Me.Baseline2 = New System.Windows.Forms.ComboBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboUser2 = New System.Windows.Forms.ComboBox
        Me.cboUser1 = New System.Windows.Forms.ComboBox
        Me.cboArea = New System.Windows.Forms.ComboBox
        Me.cboStage = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'ChkResources
        '
        Me.ChkResources.AutoSize = True
        Me.ChkResources.Location = New System.Drawing.Point(6, 19)
        Me.ChkResources.Name = "ChkResources"
        Me.ChkResources.Size = New System.Drawing.Size(112, 18)
        Me.ChkResources.TabIndex = 0
        Me.ChkResources.Text = "Import Resources"
        Me.ChkResources.UseCompatibleTextRendering = True
        '
        'cboCA
        '
        Me.cboCA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCA.Items.AddRange(New Object() {"Text1", "Text2", "Text3", "Text4", "Text5", "Text6", "Text7", "Text8", "Text9", "Text10", "Text11", "Text12", "Text13", "Text14", "Text15", "Text16", "Text17", "Text18", "Text19", "Text20", "Text21", "Text22", "Text23", "Text24", "Text25", "Text26", "Text27", "Text28", "Text29", "Text30", "Outline1", "Outline2", "Outline3", "Outline4", "Outline5", "Outline6", "Outline7", "Outline8", "Outline9", "Outline10"})
        Me.cboCA.Location = New System.Drawing.Point(76, 22)
        Me.cboCA.Name = "cboCA"
        Me.cboCA.Size = New System.Drawing.Size(132, 21)
        Me.cboCA.TabIndex = 1
        '
        'cboProfile
        '
        Me.cboProfile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProfile.Items.AddRange(New Object() {"Text1", "Text2", "Text3", "Text4", "Text5", "Text6", "Text7", "Text8", "Text9", "Text10", "Text11", "Text12", "Text13", "Text14", "Text15", "Text16", "Text17", "Text18", "Text19", "Text20", "Text21", "Text22", "Text23", "Text24", "Text25", "Text26", "Text27", "Text28", "Text29", "Text30", "Outline1", "Outline2", "Outline3", "Outline4", "Outline5", "Outline6", "Outline7", "Outline8", "Outline9", "Outline10"})
        Me.cboProfile.Location = New System.Drawing.Point(76, 76)
        Me.cboProfile.Name = "cboProfile"
        Me.cboProfile.Size = New System.Drawing.Size(132, 21)
        Me.cboProfile.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "CA Field"
        Me.Label1.UseCompatibleTextRendering = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Profile Field"
        Me.Label2.UseCompatibleTextRendering = True
        '
        'cboBACQ
        '
        Me.cboBACQ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBACQ.Items.AddRange(New Object() {"Number1", "Number2", "Number3", "Number4", "Number5", "Number6", "Number7", "Number8", "Number9", "Number10", "Number11", "Number12", "Number13", "Number14", "Number15", "Number16", "Number17", "Number18", "Number19", "Number20"})
        Me.cboBACQ.Location = New System.Drawing.Point(73, 44)
        Me.cboBACQ.Name = "cboBACQ"
        Me.cboBACQ.Size = New System.Drawing.Size(135, 21)
        Me.cboBACQ.TabIndex = 2
        '
        'cboEACQ
        '
        Me.cboEACQ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEACQ.Items.AddRange(New Object() {"Number1", "Number2", "Number3", "Number4", "Number5", "Number6", "Number7", "Number8", "Number9", "Number10", "Number11", "Number12", "Number13", "Number14", "Number15", "Number16", "Number17", "Number18", "Number19", "Number20"})
        Me.cboEACQ.Location = New System.Drawing.Point(73, 71)
        Me.cboEACQ.Name = "cboEACQ"
        Me.cboEACQ.Size = New System.Drawing.Size(135, 21)
        Me.cboEACQ.TabIndex = 4
        '
        'cboSP
        '
        Me.cboSP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSP.Items.AddRange(New Object() {"Cost1", "Cost2", "Cost3", "Cost4", "Cost5", "Cost6", "Cost7", "Cost8", "Cost9", "Cost10"})
        Me.cboSP.Location = New System.Drawing.Point(76, 103)
        Me.cboSP.Name = "cboSP"
        Me.cboSP.Size = New System.Drawing.Size(132, 21)
        Me.cboSP.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 17)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "BACQ Field"
        Me.Label3.UseCompatibleTextRendering = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 17)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "EACQ Field"
        Me.Label4.UseCompatibleTextRendering = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 17)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "SP Field"
        Me.Label5.UseCompatibleTextRendering = True
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(371, 468)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseCompatibleTextRendering = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ChkResources)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cboBACQ)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cboResourceCode)
        Me.GroupBox1.Controls.Add(Me.cboUnits)
        Me.GroupBox1.Controls.Add(Me.cboEACQ)
        Me.GroupBox1.Location = New System.Drawing.Point(232, 193)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(214, 155)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Resource Options"
        Me.GroupBox1.UseCompatibleTextRendering = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(2, 128)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 17)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "Code Field"
        Me.Label18.UseCompatibleTextRendering = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 101)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 17)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Units Field"
        Me.Label6.UseCompatibleTextRendering = True
        '
        'cboResourceCode
        '
        Me.cboResourceCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResourceCode.Enabled = False
        Me.cboResourceCode.Items.AddRange(New Object() {"Resource Code", "Resource Name", "Resource UID"})
        Me.cboResourceCode.Location = New System.Drawing.Point(72, 125)
        Me.cboResourceCode.Name = "cboResourceCode"
        Me.cboResourceCode.Size = New System.Drawing.Size(135, 21)
        Me.cboResourceCode.TabIndex = 6
        '
        'cboUnits
        '
        Me.cboUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnits.Items.AddRange(New Object() {"Text1", "Text2", "Text3", "Text4", "Text5", "Text6", "Text7", "Text8", "Text9", "Text10", "Text11", "Text12", "Text13", "Text14", "Text15", "Text16", "Text17", "Text18", "Text19", "Text20", "Text21", "Text22", "Text23", "Text24", "Text25", "Text26", "Text27", "Text28", "Text29", "Text30", "Outline1", "Outline2", "Outline3", "Outline4", "Outline5", "Outline6", "Outline7", "Outline8", "Outline9", "Outline10"})
        Me.cboUnits.Location = New System.Drawing.Point(73, 98)
        Me.cboUnits.Name = "cboUnits"
        Me.cboUnits.Size = New System.Drawing.Size(135, 21)
        Me.cboUnits.TabIndex = 6
        '
        'cboimportType
        '
        Me.cboimportType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboimportType.FormattingEnabled = True
        Me.cboimportType.Items.AddRange(New Object() {"Import/Replace Project Data", "Update Project Data"})
        Me.cboimportType.Location = New System.Drawing.Point(6, 19)
        Me.cboimportType.Name = "cboimportType"
        Me.cboimportType.Size = New System.Drawing.Size(202, 21)
        Me.cboimportType.TabIndex = 0
        '
        'cboOBS
        '
        Me.cboOBS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOBS.Items.AddRange(New Object() {"Text1", "Text2", "Text3", "Text4", "Text5", "Text6", "Text7", "Text8", "Text9", "Text10", "Text11", "Text12", "Text13", "Text14", "Text15", "Text16", "Text17", "Text18", "Text19", "Text20", "Text21", "Text22", "Text23", "Text24", "Text25", "Text26", "Text27", "Text28", "Text29", "Text30", "Outline1", "Outline2", "Outline3", "Outline4", "Outline5", "Outline6", "Outline7", "Outline8", "Outline9", "Outline10"})
        Me.cboOBS.Location = New System.Drawing.Point(76, 49)
        Me.cboOBS.Name = "cboOBS"
        Me.cboOBS.Size = New System.Drawing.Size(132, 21)
        Me.cboOBS.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 17)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "OBS Field"
        Me.Label8.UseCompatibleTextRendering = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.PctCompleteQType)
        Me.GroupBox3.Controls.Add(Me.PctCompleteWType)
        Me.GroupBox3.Controls.Add(Me.PctCompleteCType)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 354)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(434, 108)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Percent Complete"
        Me.GroupBox3.UseCompatibleTextRendering = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 76)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(148, 17)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Percent Complete (Quantity)"
        Me.Label16.UseCompatibleTextRendering = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 49)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(132, 17)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Percent Complete (Work)"
        Me.Label15.UseCompatibleTextRendering = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(129, 17)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Percent Complete (Cost)"
        Me.Label14.UseCompatibleTextRendering = True
        '
        'PctCompleteQType
        '
        Me.PctCompleteQType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PctCompleteQType.FormattingEnabled = True
        Me.PctCompleteQType.Items.AddRange(New Object() {"Percent Complete", "Percent Complete (Work)", "Percent Complete (Physical)", "Number1", "Number2", "Number3", "Number4", "Number5", "Number6", "Number7", "Number8", "Number9", "Number10", "Number11", "Number12", "Number13", "Number14", "Number15", "Number16", "Number17", "Number18", "Number19", "Number20"})
        Me.PctCompleteQType.Location = New System.Drawing.Point(160, 73)
        Me.PctCompleteQType.Name = "PctCompleteQType"
        Me.PctCompleteQType.Size = New System.Drawing.Size(267, 21)
        Me.PctCompleteQType.TabIndex = 5
        '
        'PctCompleteWType
        '
        Me.PctCompleteWType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PctCompleteWType.FormattingEnabled = True
        Me.PctCompleteWType.Items.AddRange(New Object() {"Percent Complete", "Percent Complete (Work)", "Percent Complete (Physical)", "Number1", "Number2", "Number3", "Number4", "Number5", "Number6", "Number7", "Number8", "Number9", "Number10", "Number11", "Number12", "Number13", "Number14", "Number15", "Number16", "Number17", "Number18", "Number19", "Number20"})
        Me.PctCompleteWType.Location = New System.Drawing.Point(160, 46)
        Me.PctCompleteWType.Name = "PctCompleteWType"
        Me.PctCompleteWType.Size = New System.Drawing.Size(267, 21)
        Me.PctCompleteWType.TabIndex = 3
        '
        'PctCompleteCType
        '
        Me.PctCompleteCType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PctCompleteCType.FormattingEnabled = True
        Me.PctCompleteCType.Items.AddRange(New Object() {"Percent Complete", "Percent Complete (Work)", "Percent Complete (Physical)", "Number1", "Number2", "Number3", "Number4", "Number5", "Number6", "Number7", "Number8", "Number9", "Number10", "Number11", "Number12", "Number13", "Number14", "Number15", "Number16", "Number17", "Number18", "Number19", "Number20"})
        Me.PctCompleteCType.Location = New System.Drawing.Point(160, 19)
        Me.PctCompleteCType.Name = "PctCompleteCType"
        Me.PctCompleteCType.Size = New System.Drawing.Size(267, 21)
        Me.PctCompleteCType.TabIndex = 1
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ChkInactive)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.ChkManual)
        Me.GroupBox4.Controls.Add(Me.Baseline)
        Me.GroupBox4.Controls.Add(Me.projName)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.chkFlattenOutline)
        Me.GroupBox4.Controls.Add(Me.Baseline2)
        Me.GroupBox4.Location = New System.Drawing.Point(232, 15)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(214, 172)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Import Options"
        Me.GroupBox4.UseCompatibleTextRendering = True
        '
        'ChkInactive
        '
        Me.ChkInactive.AutoSize = True
        Me.ChkInactive.Enabled = False
        Me.ChkInactive.Location = New System.Drawing.Point(6, 93)
        Me.ChkInactive.Name = "ChkInactive"
        Me.ChkInactive.Size = New System.Drawing.Size(135, 18)
        Me.ChkInactive.TabIndex = 0
        Me.ChkInactive.Text = "Include Inactive Tasks"
        Me.ChkInactive.UseCompatibleTextRendering = True
        Me.ChkInactive.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(5, 120)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(48, 17)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Baseline"
        Me.Label17.UseCompatibleTextRendering = True
        '
        'ChkManual
        '
        Me.ChkManual.AutoSize = True
        Me.ChkManual.Enabled = False
        Me.ChkManual.Location = New System.Drawing.Point(6, 69)
        Me.ChkManual.Name = "ChkManual"
        Me.ChkManual.Size = New System.Drawing.Size(198, 18)
        Me.ChkManual.TabIndex = 1
        Me.ChkManual.Text = "Include Manually Scheduled Tasks"
        Me.ChkManual.UseCompatibleTextRendering = True
        Me.ChkManual.UseVisualStyleBackColor = True
        '
        'Baseline
        '
        Me.Baseline.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Baseline.Items.AddRange(New Object() {"Baseline", "Baseline1", "Baseline2", "Baseline3", "Baseline4", "Baseline5", "Baseline6", "Baseline7", "Baseline8", "Baseline9", "Baseline10", "Early", "Late"})
        Me.Baseline.Location = New System.Drawing.Point(75, 117)
        Me.Baseline.Name = "Baseline"
        Me.Baseline.Size = New System.Drawing.Size(135, 21)
        Me.Baseline.TabIndex = 2
        '
        'projName
        '
        Me.projName.Location = New System.Drawing.Point(85, 43)
        Me.projName.Name = "projName"
        Me.projName.Size = New System.Drawing.Size(125, 20)
        Me.projName.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(5, 147)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 17)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Baseline2"
        Me.Label12.UseCompatibleTextRendering = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 46)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(73, 17)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Project Name"
        Me.Label13.UseCompatibleTextRendering = True
        '
        'chkFlattenOutline
        '
        Me.chkFlattenOutline.AutoSize = True
        Me.chkFlattenOutline.Location = New System.Drawing.Point(6, 19)
        Me.chkFlattenOutline.Name = "chkFlattenOutline"
        Me.chkFlattenOutline.Size = New System.Drawing.Size(153, 18)
        Me.chkFlattenOutline.TabIndex = 0
        Me.chkFlattenOutline.Text = "Remove Outline Structure"
        Me.chkFlattenOutline.UseCompatibleTextRendering = True
        Me.chkFlattenOutline.UseVisualStyleBackColor = True
        '
        'Baseline2
        '
        Me.Baseline2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Baseline2.Items.AddRange(New Object() {"Baseline", "Baseline1", "Baseline2", "Baseline3", "Baseline4", "Baseline5", "Baseline6", "Baseline7", "Baseline8", "Baseline9", "Baseline10", "Early", "Late"})
        Me.Baseline2.Location = New System.Drawing.Point(75, 144)
        Me.Baseline2.Name = "Baseline2"
        Me.Baseline2.Size = New System.Drawing.Size(135, 21)
        Me.Baseline2.TabIndex = 4
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cboimportType)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(214, 53)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Import Type"
        Me.GroupBox5.UseCompatibleTextRendering = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.cboUser2)
        Me.GroupBox6.Controls.Add(Me.cboUser1)
        Me.GroupBox6.Controls.Add(Me.cboArea)
        Me.GroupBox6.Controls.Add(Me.cboStage)
        Me.GroupBox6.Controls.Add(Me.cboProfile)
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Controls.Add(Me.cboSP)
        Me.GroupBox6.Controls.Add(Me.cboCA)
        Me.GroupBox6.Controls.Add(Me.cboOBS)
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 71)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(214, 277)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Additional fields"
        Me.GroupBox6.UseCompatibleTextRendering = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 214)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 17)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Custom 2"
        Me.Label11.UseCompatibleTextRendering = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 160)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 17)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Area Field"
        Me.Label9.UseCompatibleTextRendering = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 187)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 17)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Custom 1"
        Me.Label10.UseCompatibleTextRendering = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 133)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 17)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Stage Field"
        Me.Label7.UseCompatibleTextRendering = True
        '
        'cboUser2
        '
        Me.cboUser2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUser2.Items.AddRange(New Object() {"Text1", "Text2", "Text3", "Text4", "Text5", "Text6", "Text7", "Text8", "Text9", "Text10", "Text11", "Text12", "Text13", "Text14", "Text15", "Text16", "Text17", "Text18", "Text19", "Text20", "Text21", "Text22", "Text23", "Text24", "Text25", "Text26", "Text27", "Text28", "Text29", "Text30", "Outline1", "Outline2", "Outline3", "Outline4", "Outline5", "Outline6", "Outline7", "Outline8", "Outline9", "Outline10"})
        Me.cboUser2.Location = New System.Drawing.Point(76, 211)
        Me.cboUser2.Name = "cboUser2"
        Me.cboUser2.Size = New System.Drawing.Size(132, 21)
        Me.cboUser2.TabIndex = 15
        '
        'cboUser1
        '
        Me.cboUser1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUser1.Items.AddRange(New Object() {"Text1", "Text2", "Text3", "Text4", "Text5", "Text6", "Text7", "Text8", "Text9", "Text10", "Text11", "Text12", "Text13", "Text14", "Text15", "Text16", "Text17", "Text18", "Text19", "Text20", "Text21", "Text22", "Text23", "Text24", "Text25", "Text26", "Text27", "Text28", "Text29", "Text30", "Outline1", "Outline2", "Outline3", "Outline4", "Outline5", "Outline6", "Outline7", "Outline8", "Outline9", "Outline10"})
        Me.cboUser1.Location = New System.Drawing.Point(76, 184)
        Me.cboUser1.Name = "cboUser1"
        Me.cboUser1.Size = New System.Drawing.Size(132, 21)
        Me.cboUser1.TabIndex = 13
        '
        'cboArea
        '
        Me.cboArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboArea.Items.AddRange(New Object() {"Text1", "Text2", "Text3", "Text4", "Text5", "Text6", "Text7", "Text8", "Text9", "Text10", "Text11", "Text12", "Text13", "Text14", "Text15", "Text16", "Text17", "Text18", "Text19", "Text20", "Text21", "Text22", "Text23", "Text24", "Text25", "Text26", "Text27", "Text28", "Text29", "Text30", "Outline1", "Outline2", "Outline3", "Outline4", "Outline5", "Outline6", "Outline7", "Outline8", "Outline9", "Outline10"})
        Me.cboArea.Location = New System.Drawing.Point(76, 157)
        Me.cboArea.Name = "cboArea"
        Me.cboArea.Size = New System.Drawing.Size(132, 21)
        Me.cboArea.TabIndex = 11
        '
        'cboStage
        '
        Me.cboStage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStage.Items.AddRange(New Object() {"Text1", "Text2", "Text3", "Text4", "Text5", "Text6", "Text7", "Text8", "Text9", "Text10", "Text11", "Text12", "Text13", "Text14", "Text15", "Text16", "Text17", "Text18", "Text19", "Text20", "Text21", "Text22", "Text23", "Text24", "Text25", "Text26", "Text27", "Text28", "Text29", "Text30", "Outline1", "Outline2", "Outline3", "Outline4", "Outline5", "Outline6", "Outline7", "Outline8", "Outline9", "Outline10"})
        Me.cboStage.Location = New System.Drawing.Point(76, 130)
        Me.cboStage.Name = "cboStage"
        Me.cboStage.Size = New System.Drawing.Size(132, 21)
        Me.cboStage.TabIndex = 9
        '
        'MPXMLImportOptions
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(457, 506)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MPXMLImportOptions"
        Me.Text = "Project XML Import Options"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Protected WithEvents ChkResources As System.Windows.Forms.CheckBox
    Protected WithEvents cboCA As System.Windows.Forms.ComboBox
    Protected WithEvents cboProfile As System.Windows.Forms.ComboBox
    Protected WithEvents cboBACQ As System.Windows.Forms.ComboBox
    Protected WithEvents cboEACQ As System.Windows.Forms.ComboBox
    Protected WithEvents cboSP As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Protected WithEvents cboUnits As System.Windows.Forms.ComboBox
    Protected WithEvents cboOBS As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents PctCompleteCType As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkFlattenOutline As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Protected WithEvents cboUser2 As System.Windows.Forms.ComboBox
    Protected WithEvents cboUser1 As System.Windows.Forms.ComboBox
    Protected WithEvents cboArea As System.Windows.Forms.ComboBox
    Protected WithEvents cboStage As System.Windows.Forms.ComboBox
    Friend WithEvents ChkManual As System.Windows.Forms.CheckBox
    Friend WithEvents ChkInactive As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents projName As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PctCompleteQType As System.Windows.Forms.ComboBox
    Friend WithEvents PctCompleteWType As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Protected WithEvents Baseline As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Protected WithEvents Baseline2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Protected WithEvents cboResourceCode As System.Windows.Forms.ComboBox
    Friend WithEvents cboimportType As System.Windows.Forms.ComboBox
End Class
