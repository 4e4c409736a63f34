<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrimaveraOptions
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
        Me.colImport = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colProject = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colBaseline = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.colBaselineDates = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.colBaseline2 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.colBaseline2Dates = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.dgvProjects = New System.Windows.Forms.DataGridView
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.cboCA = New System.Windows.Forms.ComboBox
        Me.cboOBS = New System.Windows.Forms.ComboBox
        Me.cboStage = New System.Windows.Forms.ComboBox
        Me.cboArea = New System.Windows.Forms.ComboBox
        Me.cboUser1 = New System.Windows.Forms.ComboBox
        Me.cboUser2 = New System.Windows.Forms.ComboBox
        Me.cboProfile = New System.Windows.Forms.ComboBox
        Me.cboSP = New System.Windows.Forms.ComboBox
        Me.cboResourceCode = New System.Windows.Forms.ComboBox
        Me.PctCompleteCType = New System.Windows.Forms.ComboBox
        Me.PctCompleteWType = New System.Windows.Forms.ComboBox
        Me.PctCompleteQType = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.dtpStatusDate = New System.Windows.Forms.DateTimePicker
        Me.chkCostAccounts = New System.Windows.Forms.CheckBox
        Me.chkRoles = New System.Windows.Forms.CheckBox
        Me.chkFlattenOutline = New System.Windows.Forms.CheckBox
        Me.cboimportType = New System.Windows.Forms.ComboBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dgvProjects, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'colImport
        '
        Me.colImport.HeaderText = "Import"
        Me.colImport.Name = "colImport"
        Me.colImport.Width = 50
        '
        'colProject
        '
        Me.colProject.HeaderText = "Project"
        Me.colProject.Name = "colProject"
        Me.colProject.Width = 80
        Me.colProject.ReadOnly = True
        '
        'colName
        '
        Me.colName.HeaderText = "Name in EVEngine"
        Me.colName.Name = "colName"
        Me.colName.Width = 100
        '
        'colBaseline
        '
        Me.colBaseline.Items.AddRange(New Object() {"(none)"})
        Me.colBaseline.HeaderText = "Baseline Project"
        Me.colBaseline.Name = "colBaseline"
        Me.colBaseline.Width = 100
        '
        'colBaselineDates
        '
        Me.colBaselineDates.Items.AddRange(New Object() {"Planned", "Early", "Late"})
        Me.colBaselineDates.HeaderText = "Baseline Dates"
        Me.colBaselineDates.Name = "colBaselineDates"
        Me.colBaselineDates.Width = 80
        '
        'colBaseline2
        '
        Me.colBaseline2.Items.AddRange(New Object() {"(none)"})
        Me.colBaseline2.HeaderText = "Baseline2 Project"
        Me.colBaseline2.Name = "colBaseline2"
        Me.colBaseline2.Width = 100
        '
        'colBaseline2Dates
        '
        Me.colBaseline2Dates.Items.AddRange(New Object() {"Planned", "Early", "Late"})
        Me.colBaseline2Dates.HeaderText = "Baseline2 Dates"
        Me.colBaseline2Dates.Name = "colBaseline2Dates"
        Me.colBaseline2Dates.Width = 80
        '
        'dgvProjects
        '
        Me.dgvProjects.AllowUserToAddRows = False
        Me.dgvProjects.AllowUserToDeleteRows = False
        Me.dgvProjects.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colImport, Me.colProject, Me.colName, Me.colBaseline, Me.colBaselineDates, Me.colBaseline2, Me.colBaseline2Dates})
        Me.dgvProjects.Location = New System.Drawing.Point(6, 19)
        Me.dgvProjects.Name = "dgvProjects"
        Me.dgvProjects.RowHeadersVisible = False
        Me.dgvProjects.Size = New System.Drawing.Size(604, 145)
        Me.dgvProjects.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "CA Field"
        '
        'cboCA
        '
        Me.cboCA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCA.Location = New System.Drawing.Point(110, 19)
        Me.cboCA.Name = "cboCA"
        Me.cboCA.Size = New System.Drawing.Size(180, 21)
        Me.cboCA.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "OBS Field"
        '
        'cboOBS
        '
        Me.cboOBS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOBS.Location = New System.Drawing.Point(110, 46)
        Me.cboOBS.Name = "cboOBS"
        Me.cboOBS.Size = New System.Drawing.Size(180, 21)
        Me.cboOBS.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Stage Field"
        '
        'cboStage
        '
        Me.cboStage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStage.Location = New System.Drawing.Point(110, 73)
        Me.cboStage.Name = "cboStage"
        Me.cboStage.Size = New System.Drawing.Size(180, 21)
        Me.cboStage.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Area Field"
        '
        'cboArea
        '
        Me.cboArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboArea.Location = New System.Drawing.Point(110, 100)
        Me.cboArea.Name = "cboArea"
        Me.cboArea.Size = New System.Drawing.Size(180, 21)
        Me.cboArea.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Custom 1"
        '
        'cboUser1
        '
        Me.cboUser1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUser1.Location = New System.Drawing.Point(110, 127)
        Me.cboUser1.Name = "cboUser1"
        Me.cboUser1.Size = New System.Drawing.Size(180, 21)
        Me.cboUser1.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 157)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Custom 2"
        '
        'cboUser2
        '
        Me.cboUser2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUser2.Location = New System.Drawing.Point(110, 154)
        Me.cboUser2.Name = "cboUser2"
        Me.cboUser2.Size = New System.Drawing.Size(180, 21)
        Me.cboUser2.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 184)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Profile Field"
        '
        'cboProfile
        '
        Me.cboProfile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProfile.Location = New System.Drawing.Point(110, 181)
        Me.cboProfile.Name = "cboProfile"
        Me.cboProfile.Size = New System.Drawing.Size(180, 21)
        Me.cboProfile.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 211)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "SP Field"
        '
        'cboSP
        '
        Me.cboSP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSP.Location = New System.Drawing.Point(110, 208)
        Me.cboSP.Name = "cboSP"
        Me.cboSP.Size = New System.Drawing.Size(180, 21)
        Me.cboSP.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 238)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Resource Group"
        '
        'cboResourceCode
        '
        Me.cboResourceCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResourceCode.Location = New System.Drawing.Point(110, 235)
        Me.cboResourceCode.Name = "cboResourceCode"
        Me.cboResourceCode.Size = New System.Drawing.Size(180, 21)
        Me.cboResourceCode.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Percent Complete (Cost)"
        '
        'PctCompleteCType
        '
        Me.PctCompleteCType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PctCompleteCType.Items.AddRange(New Object() {"Activity's Percent Complete Type", "Physical Percent Complete", "Cost Percent Complete", "Units Percent Complete", "Duration Percent Complete"})
        Me.PctCompleteCType.Location = New System.Drawing.Point(165, 19)
        Me.PctCompleteCType.Name = "PctCompleteCType"
        Me.PctCompleteCType.Size = New System.Drawing.Size(135, 21)
        Me.PctCompleteCType.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 47)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Percent Complete (Work)"
        '
        'PctCompleteWType
        '
        Me.PctCompleteWType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PctCompleteWType.Items.AddRange(New Object() {"Activity's Percent Complete Type", "Physical Percent Complete", "Cost Percent Complete", "Units Percent Complete", "Duration Percent Complete"})
        Me.PctCompleteWType.Location = New System.Drawing.Point(165, 44)
        Me.PctCompleteWType.Name = "PctCompleteWType"
        Me.PctCompleteWType.Size = New System.Drawing.Size(135, 21)
        Me.PctCompleteWType.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 72)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Percent Complete (Quantity)"
        '
        'PctCompleteQType
        '
        Me.PctCompleteQType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PctCompleteQType.Items.AddRange(New Object() {"Activity's Percent Complete Type", "Physical Percent Complete", "Cost Percent Complete", "Units Percent Complete", "Duration Percent Complete"})
        Me.PctCompleteQType.Location = New System.Drawing.Point(165, 69)
        Me.PctCompleteQType.Name = "PctCompleteQType"
        Me.PctCompleteQType.Size = New System.Drawing.Size(135, 21)
        Me.PctCompleteQType.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 194)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Status Date"
        '
        'dtpStatusDate
        '
        Me.dtpStatusDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpStatusDate.Location = New System.Drawing.Point(110, 190)
        Me.dtpStatusDate.Name = "dtpStatusDate"
        Me.dtpStatusDate.Size = New System.Drawing.Size(120, 20)
        Me.dtpStatusDate.TabIndex = 1
        '
        'chkCostAccounts
        '
        Me.chkCostAccounts.AutoSize = True
        Me.chkCostAccounts.Location = New System.Drawing.Point(8, 20)
        Me.chkCostAccounts.Name = "chkCostAccounts"
        Me.chkCostAccounts.TabIndex = 0
        Me.chkCostAccounts.Text = "Add Cost Accounts to the CA"
        '
        'chkRoles
        '
        Me.chkRoles.AutoSize = True
        Me.chkRoles.Location = New System.Drawing.Point(8, 44)
        Me.chkRoles.Name = "chkRoles"
        Me.chkRoles.TabIndex = 1
        Me.chkRoles.Text = "Add Roles to the OBS"
        '
        'chkFlattenOutline
        '
        Me.chkFlattenOutline.AutoSize = True
        Me.chkFlattenOutline.Location = New System.Drawing.Point(8, 68)
        Me.chkFlattenOutline.Name = "chkFlattenOutline"
        Me.chkFlattenOutline.TabIndex = 2
        Me.chkFlattenOutline.Text = "Remove Outline Structure"
        '
        'cboimportType
        '
        Me.cboimportType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboimportType.Items.AddRange(New Object() {"Import/Replace Project Data", "Update Project Data"})
        Me.cboimportType.Location = New System.Drawing.Point(8, 22)
        Me.cboimportType.Name = "cboimportType"
        Me.cboimportType.Size = New System.Drawing.Size(202, 21)
        Me.cboimportType.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvProjects)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(616, 170)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Projects"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cboCA)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.cboOBS)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.cboStage)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.cboArea)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.cboUser1)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.cboUser2)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.cboProfile)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.cboSP)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.cboResourceCode)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 222)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(300, 262)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Fields"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.PctCompleteCType)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.PctCompleteWType)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.PctCompleteQType)
        Me.GroupBox3.Location = New System.Drawing.Point(320, 222)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(308, 100)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Percent Complete"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkCostAccounts)
        Me.GroupBox4.Controls.Add(Me.chkRoles)
        Me.GroupBox4.Controls.Add(Me.chkFlattenOutline)
        Me.GroupBox4.Location = New System.Drawing.Point(320, 326)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(308, 96)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Import Options"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cboimportType)
        Me.GroupBox5.Location = New System.Drawing.Point(320, 426)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(308, 58)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Import Type"
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(553, 492)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "OK"
        '
        'PrimaveraOptions
        '
        Me.AcceptButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(640, 527)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.dtpStatusDate)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "PrimaveraOptions"
        Me.Text = "Primavera Import Options"
        CType(Me.dgvProjects, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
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
    Friend WithEvents colImport As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colProject As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBaseline As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colBaselineDates As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colBaseline2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colBaseline2Dates As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents dgvProjects As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cboCA As System.Windows.Forms.ComboBox
    Friend WithEvents cboOBS As System.Windows.Forms.ComboBox
    Friend WithEvents cboStage As System.Windows.Forms.ComboBox
    Friend WithEvents cboArea As System.Windows.Forms.ComboBox
    Friend WithEvents cboUser1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboUser2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboProfile As System.Windows.Forms.ComboBox
    Friend WithEvents cboSP As System.Windows.Forms.ComboBox
    Friend WithEvents cboResourceCode As System.Windows.Forms.ComboBox
    Friend WithEvents PctCompleteCType As System.Windows.Forms.ComboBox
    Friend WithEvents PctCompleteWType As System.Windows.Forms.ComboBox
    Friend WithEvents PctCompleteQType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents dtpStatusDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkCostAccounts As System.Windows.Forms.CheckBox
    Friend WithEvents chkRoles As System.Windows.Forms.CheckBox
    Friend WithEvents chkFlattenOutline As System.Windows.Forms.CheckBox
    Friend WithEvents cboimportType As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
End Class
