<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlsEntryForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ControlsEntryForm))
        Me.AC = New System.Windows.Forms.TextBox()
        Me.ETC = New System.Windows.Forms.TextBox()
        Me.f = New System.Windows.Forms.TextBox()
        Me.ACW = New System.Windows.Forms.TextBox()
        Me.ETCW = New System.Windows.Forms.TextBox()
        Me.FW = New System.Windows.Forms.TextBox()
        Me.ACQ = New System.Windows.Forms.TextBox()
        Me.ETCQ = New System.Windows.Forms.TextBox()
        Me.FQ = New System.Windows.Forms.TextBox()
        Me.ScheduleOfRates = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.BACRate = New System.Windows.Forms.TextBox()
        Me.EACRate = New System.Windows.Forms.TextBox()
        Me.BAC2Rate = New System.Windows.Forms.TextBox()
        Me.nextButton = New System.Windows.Forms.Button()
        Me.previousButton = New System.Windows.Forms.Button()
        Me.Project = New System.Windows.Forms.Label()
        Me.UID = New System.Windows.Forms.Label()
        Me.Level = New System.Windows.Forms.Label()
        Me.Summary = New System.Windows.Forms.Label()
        Me.Task = New System.Windows.Forms.Label()
        Me.EVPercentCompC = New System.Windows.Forms.Label()
        Me.EarlyStart = New System.Windows.Forms.Label()
        Me.EarlyFinish = New System.Windows.Forms.Label()
        Me.EV = New System.Windows.Forms.Label()
        Me.BAC = New System.Windows.Forms.Label()
        Me.BAC2 = New System.Windows.Forms.Label()
        Me.ACPercentComp = New System.Windows.Forms.Label()
        Me.EAC = New System.Windows.Forms.Label()
        Me.CPI = New System.Windows.Forms.Label()
        Me.CPR = New System.Windows.Forms.Label()
        Me.EACnew = New System.Windows.Forms.Label()
        Me.ETCnew = New System.Windows.Forms.Label()
        Me.ESP = New System.Windows.Forms.Label()
        Me.SP = New System.Windows.Forms.Label()
        Me.EVW = New System.Windows.Forms.Label()
        Me.BACW = New System.Windows.Forms.Label()
        Me.BACW2 = New System.Windows.Forms.Label()
        Me.ACWPercentComp = New System.Windows.Forms.Label()
        Me.EACW = New System.Windows.Forms.Label()
        Me.CPIW = New System.Windows.Forms.Label()
        Me.CPRW = New System.Windows.Forms.Label()
        Me.EACWnew = New System.Windows.Forms.Label()
        Me.ETCWnew = New System.Windows.Forms.Label()
        Me.EVQ = New System.Windows.Forms.Label()
        Me.BACQ = New System.Windows.Forms.Label()
        Me.BACQ2 = New System.Windows.Forms.Label()
        Me.ACQPercentComp = New System.Windows.Forms.Label()
        Me.EACQ = New System.Windows.Forms.Label()
        Me.CPIQ = New System.Windows.Forms.Label()
        Me.CPRQ = New System.Windows.Forms.Label()
        Me.EACQnew = New System.Windows.Forms.Label()
        Me.ETCQnew = New System.Windows.Forms.Label()
        Me.QtyUnit = New System.Windows.Forms.Label()
        Me.WBS = New System.Windows.Forms.Label()
        Me.CA = New System.Windows.Forms.Label()
        Me.OBS = New System.Windows.Forms.Label()
        Me.Resource = New System.Windows.Forms.Label()
        Me.Stage = New System.Windows.Forms.Label()
        Me.Area = New System.Windows.Forms.Label()
        Me.User1 = New System.Windows.Forms.Label()
        Me.User2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.EVPercentCompW = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.EVPercentCompQ = New System.Windows.Forms.Label()
        Me.ScheduleOfRates.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'AC
        '
        Me.AC.Location = New System.Drawing.Point(97, 111)
        Me.AC.Name = "AC"
        Me.AC.Size = New System.Drawing.Size(100, 20)
        Me.AC.TabIndex = 9
        Me.AC.Text = "#AC"
        '
        'ETC
        '
        Me.ETC.Location = New System.Drawing.Point(97, 137)
        Me.ETC.Name = "ETC"
        Me.ETC.Size = New System.Drawing.Size(100, 20)
        Me.ETC.TabIndex = 11
        Me.ETC.Text = "#ETC"
        '
        'f
        '
        Me.f.Location = New System.Drawing.Point(97, 255)
        Me.f.Name = "f"
        Me.f.Size = New System.Drawing.Size(45, 20)
        Me.f.TabIndex = 21
        Me.f.Text = "#F"
        '
        'ACW
        '
        Me.ACW.Location = New System.Drawing.Point(99, 111)
        Me.ACW.Name = "ACW"
        Me.ACW.Size = New System.Drawing.Size(100, 20)
        Me.ACW.TabIndex = 9
        Me.ACW.Text = "#ACW"
        '
        'ETCW
        '
        Me.ETCW.Location = New System.Drawing.Point(99, 137)
        Me.ETCW.Name = "ETCW"
        Me.ETCW.Size = New System.Drawing.Size(100, 20)
        Me.ETCW.TabIndex = 11
        Me.ETCW.Text = "#ETCW"
        '
        'FW
        '
        Me.FW.Location = New System.Drawing.Point(99, 255)
        Me.FW.Name = "FW"
        Me.FW.Size = New System.Drawing.Size(45, 20)
        Me.FW.TabIndex = 21
        Me.FW.Text = "#FW"
        '
        'ACQ
        '
        Me.ACQ.Location = New System.Drawing.Point(97, 111)
        Me.ACQ.Name = "ACQ"
        Me.ACQ.Size = New System.Drawing.Size(75, 20)
        Me.ACQ.TabIndex = 9
        Me.ACQ.Text = "#ACQ"
        '
        'ETCQ
        '
        Me.ETCQ.Location = New System.Drawing.Point(97, 137)
        Me.ETCQ.Name = "ETCQ"
        Me.ETCQ.Size = New System.Drawing.Size(75, 20)
        Me.ETCQ.TabIndex = 11
        Me.ETCQ.Text = "#ETCQ"
        '
        'FQ
        '
        Me.FQ.Location = New System.Drawing.Point(97, 255)
        Me.FQ.Name = "FQ"
        Me.FQ.Size = New System.Drawing.Size(45, 20)
        Me.FQ.TabIndex = 21
        Me.FQ.Text = "#FQ"
        '
        'ScheduleOfRates
        '
        Me.ScheduleOfRates.Controls.Add(Me.Label19)
        Me.ScheduleOfRates.Controls.Add(Me.Label18)
        Me.ScheduleOfRates.Controls.Add(Me.Label17)
        Me.ScheduleOfRates.Controls.Add(Me.BACRate)
        Me.ScheduleOfRates.Controls.Add(Me.EACRate)
        Me.ScheduleOfRates.Controls.Add(Me.BAC2Rate)
        Me.ScheduleOfRates.Location = New System.Drawing.Point(12, 629)
        Me.ScheduleOfRates.Name = "ScheduleOfRates"
        Me.ScheduleOfRates.Size = New System.Drawing.Size(646, 50)
        Me.ScheduleOfRates.TabIndex = 4
        Me.ScheduleOfRates.TabStop = False
        Me.ScheduleOfRates.Text = "Schedule of Rates"
        Me.ScheduleOfRates.UseCompatibleTextRendering = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(437, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(54, 17)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "EAC Rate"
        Me.Label19.UseCompatibleTextRendering = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(219, 22)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(61, 17)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "BAC2 Rate"
        Me.Label18.UseCompatibleTextRendering = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 22)
        Me.Label17.Margin = New System.Windows.Forms.Padding(3)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(54, 17)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "BAC Rate"
        Me.Label17.UseCompatibleTextRendering = True
        '
        'BACRate
        '
        Me.BACRate.Location = New System.Drawing.Point(66, 19)
        Me.BACRate.Name = "BACRate"
        Me.BACRate.Size = New System.Drawing.Size(100, 20)
        Me.BACRate.TabIndex = 1
        Me.BACRate.Text = "#BACRate"
        '
        'EACRate
        '
        Me.EACRate.Location = New System.Drawing.Point(497, 19)
        Me.EACRate.Name = "EACRate"
        Me.EACRate.Size = New System.Drawing.Size(100, 20)
        Me.EACRate.TabIndex = 5
        Me.EACRate.Text = "#EACRate"
        '
        'BAC2Rate
        '
        Me.BAC2Rate.Location = New System.Drawing.Point(286, 19)
        Me.BAC2Rate.Name = "BAC2Rate"
        Me.BAC2Rate.Size = New System.Drawing.Size(100, 20)
        Me.BAC2Rate.TabIndex = 3
        Me.BAC2Rate.Text = "#BAC2Rate"
        '
        'nextButton
        '
        Me.nextButton.Location = New System.Drawing.Point(583, 685)
        Me.nextButton.Name = "nextButton"
        Me.nextButton.Size = New System.Drawing.Size(75, 23)
        Me.nextButton.TabIndex = 6
        Me.nextButton.Text = "Next"
        Me.nextButton.UseCompatibleTextRendering = True
        Me.nextButton.UseVisualStyleBackColor = True
        '
        'previousButton
        '
        Me.previousButton.Location = New System.Drawing.Point(502, 685)
        Me.previousButton.Name = "previousButton"
        Me.previousButton.Size = New System.Drawing.Size(75, 23)
        Me.previousButton.TabIndex = 5
        Me.previousButton.Text = "Previous"
        Me.previousButton.UseCompatibleTextRendering = True
        Me.previousButton.UseVisualStyleBackColor = True
        '
        'Project
        '
        Me.Project.AutoSize = True
        Me.Project.Location = New System.Drawing.Point(101, 19)
        Me.Project.Margin = New System.Windows.Forms.Padding(3)
        Me.Project.Name = "Project"
        Me.Project.Size = New System.Drawing.Size(46, 17)
        Me.Project.TabIndex = 1
        Me.Project.Text = "#Project"
        Me.Project.UseCompatibleTextRendering = True
        '
        'UID
        '
        Me.UID.AutoSize = True
        Me.UID.Location = New System.Drawing.Point(101, 65)
        Me.UID.Margin = New System.Windows.Forms.Padding(3)
        Me.UID.Name = "UID"
        Me.UID.Size = New System.Drawing.Size(30, 17)
        Me.UID.TabIndex = 5
        Me.UID.Text = "#UID"
        Me.UID.UseCompatibleTextRendering = True
        '
        'Level
        '
        Me.Level.AutoSize = True
        Me.Level.Location = New System.Drawing.Point(454, 65)
        Me.Level.Margin = New System.Windows.Forms.Padding(3)
        Me.Level.Name = "Level"
        Me.Level.Size = New System.Drawing.Size(38, 17)
        Me.Level.TabIndex = 19
        Me.Level.Text = "#Level"
        Me.Level.UseCompatibleTextRendering = True
        '
        'Summary
        '
        Me.Summary.AutoSize = True
        Me.Summary.Location = New System.Drawing.Point(454, 88)
        Me.Summary.Margin = New System.Windows.Forms.Padding(3)
        Me.Summary.Name = "Summary"
        Me.Summary.Size = New System.Drawing.Size(59, 17)
        Me.Summary.TabIndex = 21
        Me.Summary.Text = "#Summary"
        Me.Summary.UseCompatibleTextRendering = True
        '
        'Task
        '
        Me.Task.AutoSize = True
        Me.Task.Location = New System.Drawing.Point(101, 42)
        Me.Task.Margin = New System.Windows.Forms.Padding(3)
        Me.Task.Name = "Task"
        Me.Task.Size = New System.Drawing.Size(35, 17)
        Me.Task.TabIndex = 3
        Me.Task.Text = "#Task"
        Me.Task.UseCompatibleTextRendering = True
        '
        'EVPercentCompC
        '
        Me.EVPercentCompC.AutoSize = True
        Me.EVPercentCompC.Location = New System.Drawing.Point(97, 19)
        Me.EVPercentCompC.Margin = New System.Windows.Forms.Padding(3)
        Me.EVPercentCompC.Name = "EVPercentCompC"
        Me.EVPercentCompC.Size = New System.Drawing.Size(103, 17)
        Me.EVPercentCompC.TabIndex = 1
        Me.EVPercentCompC.Text = "#EVPercentCompC"
        Me.EVPercentCompC.UseCompatibleTextRendering = True
        '
        'EarlyStart
        '
        Me.EarlyStart.AutoSize = True
        Me.EarlyStart.Location = New System.Drawing.Point(101, 180)
        Me.EarlyStart.Margin = New System.Windows.Forms.Padding(3)
        Me.EarlyStart.Name = "EarlyStart"
        Me.EarlyStart.Size = New System.Drawing.Size(60, 17)
        Me.EarlyStart.TabIndex = 15
        Me.EarlyStart.Text = "#EarlyStart"
        Me.EarlyStart.UseCompatibleTextRendering = True
        '
        'EarlyFinish
        '
        Me.EarlyFinish.AutoSize = True
        Me.EarlyFinish.Location = New System.Drawing.Point(101, 203)
        Me.EarlyFinish.Margin = New System.Windows.Forms.Padding(3)
        Me.EarlyFinish.Name = "EarlyFinish"
        Me.EarlyFinish.Size = New System.Drawing.Size(67, 17)
        Me.EarlyFinish.TabIndex = 17
        Me.EarlyFinish.Text = "#EarlyFinish"
        Me.EarlyFinish.UseCompatibleTextRendering = True
        '
        'EV
        '
        Me.EV.AutoSize = True
        Me.EV.Location = New System.Drawing.Point(97, 42)
        Me.EV.Margin = New System.Windows.Forms.Padding(3)
        Me.EV.Name = "EV"
        Me.EV.Size = New System.Drawing.Size(26, 17)
        Me.EV.TabIndex = 3
        Me.EV.Text = "#EV"
        Me.EV.UseCompatibleTextRendering = True
        '
        'BAC
        '
        Me.BAC.AutoSize = True
        Me.BAC.Location = New System.Drawing.Point(97, 65)
        Me.BAC.Margin = New System.Windows.Forms.Padding(3)
        Me.BAC.Name = "BAC"
        Me.BAC.Size = New System.Drawing.Size(34, 17)
        Me.BAC.TabIndex = 5
        Me.BAC.Text = "#BAC"
        Me.BAC.UseCompatibleTextRendering = True
        '
        'BAC2
        '
        Me.BAC2.AutoSize = True
        Me.BAC2.Location = New System.Drawing.Point(97, 88)
        Me.BAC2.Margin = New System.Windows.Forms.Padding(3)
        Me.BAC2.Name = "BAC2"
        Me.BAC2.Size = New System.Drawing.Size(40, 17)
        Me.BAC2.TabIndex = 7
        Me.BAC2.Text = "#BAC2"
        Me.BAC2.UseCompatibleTextRendering = True
        '
        'ACPercentComp
        '
        Me.ACPercentComp.AutoSize = True
        Me.ACPercentComp.Location = New System.Drawing.Point(97, 186)
        Me.ACPercentComp.Margin = New System.Windows.Forms.Padding(3)
        Me.ACPercentComp.Name = "ACPercentComp"
        Me.ACPercentComp.Size = New System.Drawing.Size(95, 17)
        Me.ACPercentComp.TabIndex = 15
        Me.ACPercentComp.Text = "#ACPercentComp"
        Me.ACPercentComp.UseCompatibleTextRendering = True
        '
        'EAC
        '
        Me.EAC.AutoSize = True
        Me.EAC.Location = New System.Drawing.Point(97, 163)
        Me.EAC.Margin = New System.Windows.Forms.Padding(3)
        Me.EAC.Name = "EAC"
        Me.EAC.Size = New System.Drawing.Size(34, 17)
        Me.EAC.TabIndex = 13
        Me.EAC.Text = "#EAC"
        Me.EAC.UseCompatibleTextRendering = True
        '
        'CPI
        '
        Me.CPI.AutoSize = True
        Me.CPI.Location = New System.Drawing.Point(97, 209)
        Me.CPI.Margin = New System.Windows.Forms.Padding(3)
        Me.CPI.Name = "CPI"
        Me.CPI.Size = New System.Drawing.Size(29, 17)
        Me.CPI.TabIndex = 17
        Me.CPI.Text = "#CPI"
        Me.CPI.UseCompatibleTextRendering = True
        '
        'CPR
        '
        Me.CPR.AutoSize = True
        Me.CPR.Location = New System.Drawing.Point(97, 232)
        Me.CPR.Margin = New System.Windows.Forms.Padding(3)
        Me.CPR.Name = "CPR"
        Me.CPR.Size = New System.Drawing.Size(34, 17)
        Me.CPR.TabIndex = 19
        Me.CPR.Text = "#CPR"
        Me.CPR.UseCompatibleTextRendering = True
        '
        'EACnew
        '
        Me.EACnew.AutoSize = True
        Me.EACnew.Location = New System.Drawing.Point(97, 304)
        Me.EACnew.Margin = New System.Windows.Forms.Padding(3)
        Me.EACnew.Name = "EACnew"
        Me.EACnew.Size = New System.Drawing.Size(55, 17)
        Me.EACnew.TabIndex = 25
        Me.EACnew.Text = "#EACnew"
        Me.EACnew.UseCompatibleTextRendering = True
        '
        'ETCnew
        '
        Me.ETCnew.AutoSize = True
        Me.ETCnew.Location = New System.Drawing.Point(97, 281)
        Me.ETCnew.Margin = New System.Windows.Forms.Padding(3)
        Me.ETCnew.Name = "ETCnew"
        Me.ETCnew.Size = New System.Drawing.Size(54, 17)
        Me.ETCnew.TabIndex = 23
        Me.ETCnew.Text = "#ETCnew"
        Me.ETCnew.UseCompatibleTextRendering = True
        '
        'ESP
        '
        Me.ESP.AutoSize = True
        Me.ESP.Location = New System.Drawing.Point(97, 327)
        Me.ESP.Margin = New System.Windows.Forms.Padding(3)
        Me.ESP.Name = "ESP"
        Me.ESP.Size = New System.Drawing.Size(33, 17)
        Me.ESP.TabIndex = 27
        Me.ESP.Text = "#ESP"
        Me.ESP.UseCompatibleTextRendering = True
        '
        'SP
        '
        Me.SP.AutoSize = True
        Me.SP.Location = New System.Drawing.Point(97, 350)
        Me.SP.Margin = New System.Windows.Forms.Padding(3)
        Me.SP.Name = "SP"
        Me.SP.Size = New System.Drawing.Size(26, 17)
        Me.SP.TabIndex = 29
        Me.SP.Text = "#SP"
        Me.SP.UseCompatibleTextRendering = True
        '
        'EVW
        '
        Me.EVW.AutoSize = True
        Me.EVW.Location = New System.Drawing.Point(99, 42)
        Me.EVW.Margin = New System.Windows.Forms.Padding(3)
        Me.EVW.Name = "EVW"
        Me.EVW.Size = New System.Drawing.Size(36, 17)
        Me.EVW.TabIndex = 3
        Me.EVW.Text = "#EVW"
        Me.EVW.UseCompatibleTextRendering = True
        '
        'BACW
        '
        Me.BACW.AutoSize = True
        Me.BACW.Location = New System.Drawing.Point(99, 65)
        Me.BACW.Margin = New System.Windows.Forms.Padding(3)
        Me.BACW.Name = "BACW"
        Me.BACW.Size = New System.Drawing.Size(44, 17)
        Me.BACW.TabIndex = 5
        Me.BACW.Text = "#BACW"
        Me.BACW.UseCompatibleTextRendering = True
        '
        'BACW2
        '
        Me.BACW2.AutoSize = True
        Me.BACW2.Location = New System.Drawing.Point(99, 88)
        Me.BACW2.Margin = New System.Windows.Forms.Padding(3)
        Me.BACW2.Name = "BACW2"
        Me.BACW2.Size = New System.Drawing.Size(51, 17)
        Me.BACW2.TabIndex = 7
        Me.BACW2.Text = "#BACW2"
        Me.BACW2.UseCompatibleTextRendering = True
        '
        'ACWPercentComp
        '
        Me.ACWPercentComp.AutoSize = True
        Me.ACWPercentComp.Location = New System.Drawing.Point(99, 186)
        Me.ACWPercentComp.Margin = New System.Windows.Forms.Padding(3)
        Me.ACWPercentComp.Name = "ACWPercentComp"
        Me.ACWPercentComp.Size = New System.Drawing.Size(106, 17)
        Me.ACWPercentComp.TabIndex = 15
        Me.ACWPercentComp.Text = "#ACWPercentComp"
        Me.ACWPercentComp.UseCompatibleTextRendering = True
        '
        'EACW
        '
        Me.EACW.AutoSize = True
        Me.EACW.Location = New System.Drawing.Point(99, 163)
        Me.EACW.Margin = New System.Windows.Forms.Padding(3)
        Me.EACW.Name = "EACW"
        Me.EACW.Size = New System.Drawing.Size(44, 17)
        Me.EACW.TabIndex = 13
        Me.EACW.Text = "#EACW"
        Me.EACW.UseCompatibleTextRendering = True
        '
        'CPIW
        '
        Me.CPIW.AutoSize = True
        Me.CPIW.Location = New System.Drawing.Point(99, 209)
        Me.CPIW.Margin = New System.Windows.Forms.Padding(3)
        Me.CPIW.Name = "CPIW"
        Me.CPIW.Size = New System.Drawing.Size(40, 17)
        Me.CPIW.TabIndex = 17
        Me.CPIW.Text = "#CPIW"
        Me.CPIW.UseCompatibleTextRendering = True
        '
        'CPRW
        '
        Me.CPRW.AutoSize = True
        Me.CPRW.Location = New System.Drawing.Point(99, 232)
        Me.CPRW.Margin = New System.Windows.Forms.Padding(3)
        Me.CPRW.Name = "CPRW"
        Me.CPRW.Size = New System.Drawing.Size(45, 17)
        Me.CPRW.TabIndex = 19
        Me.CPRW.Text = "#CPRW"
        Me.CPRW.UseCompatibleTextRendering = True
        '
        'EACWnew
        '
        Me.EACWnew.AutoSize = True
        Me.EACWnew.Location = New System.Drawing.Point(99, 304)
        Me.EACWnew.Margin = New System.Windows.Forms.Padding(3)
        Me.EACWnew.Name = "EACWnew"
        Me.EACWnew.Size = New System.Drawing.Size(65, 17)
        Me.EACWnew.TabIndex = 25
        Me.EACWnew.Text = "#EACWnew"
        Me.EACWnew.UseCompatibleTextRendering = True
        '
        'ETCWnew
        '
        Me.ETCWnew.AutoSize = True
        Me.ETCWnew.Location = New System.Drawing.Point(99, 281)
        Me.ETCWnew.Margin = New System.Windows.Forms.Padding(3)
        Me.ETCWnew.Name = "ETCWnew"
        Me.ETCWnew.Size = New System.Drawing.Size(65, 17)
        Me.ETCWnew.TabIndex = 23
        Me.ETCWnew.Text = "#ETCWnew"
        Me.ETCWnew.UseCompatibleTextRendering = True
        '
        'EVQ
        '
        Me.EVQ.AutoSize = True
        Me.EVQ.Location = New System.Drawing.Point(97, 42)
        Me.EVQ.Margin = New System.Windows.Forms.Padding(3)
        Me.EVQ.Name = "EVQ"
        Me.EVQ.Size = New System.Drawing.Size(34, 17)
        Me.EVQ.TabIndex = 3
        Me.EVQ.Text = "#EVQ"
        Me.EVQ.UseCompatibleTextRendering = True
        '
        'BACQ
        '
        Me.BACQ.AutoSize = True
        Me.BACQ.Location = New System.Drawing.Point(97, 65)
        Me.BACQ.Margin = New System.Windows.Forms.Padding(3)
        Me.BACQ.Name = "BACQ"
        Me.BACQ.Size = New System.Drawing.Size(43, 17)
        Me.BACQ.TabIndex = 5
        Me.BACQ.Text = "#BACQ"
        Me.BACQ.UseCompatibleTextRendering = True
        '
        'BACQ2
        '
        Me.BACQ2.AutoSize = True
        Me.BACQ2.Location = New System.Drawing.Point(97, 88)
        Me.BACQ2.Margin = New System.Windows.Forms.Padding(3)
        Me.BACQ2.Name = "BACQ2"
        Me.BACQ2.Size = New System.Drawing.Size(49, 17)
        Me.BACQ2.TabIndex = 7
        Me.BACQ2.Text = "#BACQ2"
        Me.BACQ2.UseCompatibleTextRendering = True
        '
        'ACQPercentComp
        '
        Me.ACQPercentComp.AutoSize = True
        Me.ACQPercentComp.Location = New System.Drawing.Point(97, 186)
        Me.ACQPercentComp.Margin = New System.Windows.Forms.Padding(3)
        Me.ACQPercentComp.Name = "ACQPercentComp"
        Me.ACQPercentComp.Size = New System.Drawing.Size(104, 17)
        Me.ACQPercentComp.TabIndex = 15
        Me.ACQPercentComp.Text = "#ACQPercentComp"
        Me.ACQPercentComp.UseCompatibleTextRendering = True
        '
        'EACQ
        '
        Me.EACQ.AutoSize = True
        Me.EACQ.Location = New System.Drawing.Point(97, 163)
        Me.EACQ.Margin = New System.Windows.Forms.Padding(3)
        Me.EACQ.Name = "EACQ"
        Me.EACQ.Size = New System.Drawing.Size(43, 17)
        Me.EACQ.TabIndex = 13
        Me.EACQ.Text = "#EACQ"
        Me.EACQ.UseCompatibleTextRendering = True
        '
        'CPIQ
        '
        Me.CPIQ.AutoSize = True
        Me.CPIQ.Location = New System.Drawing.Point(97, 209)
        Me.CPIQ.Margin = New System.Windows.Forms.Padding(3)
        Me.CPIQ.Name = "CPIQ"
        Me.CPIQ.Size = New System.Drawing.Size(38, 17)
        Me.CPIQ.TabIndex = 17
        Me.CPIQ.Text = "#CPIQ"
        Me.CPIQ.UseCompatibleTextRendering = True
        '
        'CPRQ
        '
        Me.CPRQ.AutoSize = True
        Me.CPRQ.Location = New System.Drawing.Point(97, 232)
        Me.CPRQ.Margin = New System.Windows.Forms.Padding(3)
        Me.CPRQ.Name = "CPRQ"
        Me.CPRQ.Size = New System.Drawing.Size(43, 17)
        Me.CPRQ.TabIndex = 19
        Me.CPRQ.Text = "#CPRQ"
        Me.CPRQ.UseCompatibleTextRendering = True
        '
        'EACQnew
        '
        Me.EACQnew.AutoSize = True
        Me.EACQnew.Location = New System.Drawing.Point(97, 304)
        Me.EACQnew.Margin = New System.Windows.Forms.Padding(3)
        Me.EACQnew.Name = "EACQnew"
        Me.EACQnew.Size = New System.Drawing.Size(63, 17)
        Me.EACQnew.TabIndex = 25
        Me.EACQnew.Text = "#EACQnew"
        Me.EACQnew.UseCompatibleTextRendering = True
        '
        'ETCQnew
        '
        Me.ETCQnew.AutoSize = True
        Me.ETCQnew.Location = New System.Drawing.Point(97, 281)
        Me.ETCQnew.Margin = New System.Windows.Forms.Padding(3)
        Me.ETCQnew.Name = "ETCQnew"
        Me.ETCQnew.Size = New System.Drawing.Size(63, 17)
        Me.ETCQnew.TabIndex = 23
        Me.ETCQnew.Text = "#ETCQnew"
        Me.ETCQnew.UseCompatibleTextRendering = True
        '
        'QtyUnit
        '
        Me.QtyUnit.AutoSize = True
        Me.QtyUnit.Location = New System.Drawing.Point(454, 203)
        Me.QtyUnit.Margin = New System.Windows.Forms.Padding(3)
        Me.QtyUnit.Name = "QtyUnit"
        Me.QtyUnit.Size = New System.Drawing.Size(48, 17)
        Me.QtyUnit.TabIndex = 31
        Me.QtyUnit.Text = "#QtyUnit"
        Me.QtyUnit.UseCompatibleTextRendering = True
        '
        'WBS
        '
        Me.WBS.AutoSize = True
        Me.WBS.Location = New System.Drawing.Point(101, 88)
        Me.WBS.Margin = New System.Windows.Forms.Padding(3)
        Me.WBS.Name = "WBS"
        Me.WBS.Size = New System.Drawing.Size(36, 17)
        Me.WBS.TabIndex = 7
        Me.WBS.Text = "#WBS"
        Me.WBS.UseCompatibleTextRendering = True
        '
        'CA
        '
        Me.CA.AutoSize = True
        Me.CA.Location = New System.Drawing.Point(101, 111)
        Me.CA.Margin = New System.Windows.Forms.Padding(3)
        Me.CA.Name = "CA"
        Me.CA.Size = New System.Drawing.Size(26, 17)
        Me.CA.TabIndex = 9
        Me.CA.Text = "#CA"
        Me.CA.UseCompatibleTextRendering = True
        '
        'OBS
        '
        Me.OBS.AutoSize = True
        Me.OBS.Location = New System.Drawing.Point(101, 134)
        Me.OBS.Margin = New System.Windows.Forms.Padding(3)
        Me.OBS.Name = "OBS"
        Me.OBS.Size = New System.Drawing.Size(34, 17)
        Me.OBS.TabIndex = 11
        Me.OBS.Text = "#OBS"
        Me.OBS.UseCompatibleTextRendering = True
        '
        'Resource
        '
        Me.Resource.AutoSize = True
        Me.Resource.Location = New System.Drawing.Point(101, 157)
        Me.Resource.Margin = New System.Windows.Forms.Padding(3)
        Me.Resource.Name = "Resource"
        Me.Resource.Size = New System.Drawing.Size(59, 17)
        Me.Resource.TabIndex = 13
        Me.Resource.Text = "#Resource"
        Me.Resource.UseCompatibleTextRendering = True
        '
        'Stage
        '
        Me.Stage.AutoSize = True
        Me.Stage.Location = New System.Drawing.Point(454, 111)
        Me.Stage.Margin = New System.Windows.Forms.Padding(3)
        Me.Stage.Name = "Stage"
        Me.Stage.Size = New System.Drawing.Size(40, 17)
        Me.Stage.TabIndex = 23
        Me.Stage.Text = "#Stage"
        Me.Stage.UseCompatibleTextRendering = True
        '
        'Area
        '
        Me.Area.AutoSize = True
        Me.Area.Location = New System.Drawing.Point(454, 134)
        Me.Area.Margin = New System.Windows.Forms.Padding(3)
        Me.Area.Name = "Area"
        Me.Area.Size = New System.Drawing.Size(34, 17)
        Me.Area.TabIndex = 25
        Me.Area.Text = "#Area"
        Me.Area.UseCompatibleTextRendering = True
        '
        'User1
        '
        Me.User1.AutoSize = True
        Me.User1.Location = New System.Drawing.Point(454, 157)
        Me.User1.Margin = New System.Windows.Forms.Padding(3)
        Me.User1.Name = "User1"
        Me.User1.Size = New System.Drawing.Size(41, 17)
        Me.User1.TabIndex = 27
        Me.User1.Text = "#User1"
        Me.User1.UseCompatibleTextRendering = True
        '
        'User2
        '
        Me.User2.AutoSize = True
        Me.User2.Location = New System.Drawing.Point(454, 180)
        Me.User2.Margin = New System.Windows.Forms.Padding(3)
        Me.User2.Name = "User2"
        Me.User2.Size = New System.Drawing.Size(41, 17)
        Me.User2.TabIndex = 29
        Me.User2.Text = "#User2"
        Me.User2.UseCompatibleTextRendering = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 19)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Project"
        Me.Label1.UseCompatibleTextRendering = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 42)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Task Description"
        Me.Label2.UseCompatibleTextRendering = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.User2)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.QtyUnit)
        Me.GroupBox1.Controls.Add(Me.User1)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Area)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Stage)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Resource)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Project)
        Me.GroupBox1.Controls.Add(Me.OBS)
        Me.GroupBox1.Controls.Add(Me.Task)
        Me.GroupBox1.Controls.Add(Me.WBS)
        Me.GroupBox1.Controls.Add(Me.CA)
        Me.GroupBox1.Controls.Add(Me.EarlyFinish)
        Me.GroupBox1.Controls.Add(Me.EarlyStart)
        Me.GroupBox1.Controls.Add(Me.UID)
        Me.GroupBox1.Controls.Add(Me.Level)
        Me.GroupBox1.Controls.Add(Me.Summary)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(648, 233)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Task Information"
        Me.GroupBox1.UseCompatibleTextRendering = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(358, 203)
        Me.Label34.Margin = New System.Windows.Forms.Padding(3)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(90, 17)
        Me.Label34.TabIndex = 30
        Me.Label34.Text = "Units of Measure"
        Me.Label34.UseCompatibleTextRendering = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(358, 180)
        Me.Label16.Margin = New System.Windows.Forms.Padding(3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 17)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "User Defined 2"
        Me.Label16.UseCompatibleTextRendering = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(358, 157)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 17)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "User Defined 1"
        Me.Label15.UseCompatibleTextRendering = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(358, 134)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(67, 17)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Area/Facility"
        Me.Label14.UseCompatibleTextRendering = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(358, 111)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 17)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Stage/Phase"
        Me.Label13.UseCompatibleTextRendering = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(358, 88)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 17)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Summary"
        Me.Label12.UseCompatibleTextRendering = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(358, 65)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 17)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Outline Level"
        Me.Label11.UseCompatibleTextRendering = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 65)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 17)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Task Unique ID"
        Me.Label10.UseCompatibleTextRendering = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 203)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 17)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Early Finish"
        Me.Label8.UseCompatibleTextRendering = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 180)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 17)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Early Start"
        Me.Label7.UseCompatibleTextRendering = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 157)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 17)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Resource"
        Me.Label6.UseCompatibleTextRendering = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 134)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 17)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "OBS"
        Me.Label5.UseCompatibleTextRendering = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 111)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 17)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "CA"
        Me.Label4.UseCompatibleTextRendering = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 88)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 17)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "WBS"
        Me.Label3.UseCompatibleTextRendering = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 19)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 17)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "EV % Complete"
        Me.Label9.UseCompatibleTextRendering = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.SP)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.ESP)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.ETCnew)
        Me.GroupBox2.Controls.Add(Me.EACnew)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.EV)
        Me.GroupBox2.Controls.Add(Me.BAC)
        Me.GroupBox2.Controls.Add(Me.BAC2)
        Me.GroupBox2.Controls.Add(Me.AC)
        Me.GroupBox2.Controls.Add(Me.ETC)
        Me.GroupBox2.Controls.Add(Me.EAC)
        Me.GroupBox2.Controls.Add(Me.ACPercentComp)
        Me.GroupBox2.Controls.Add(Me.CPI)
        Me.GroupBox2.Controls.Add(Me.CPR)
        Me.GroupBox2.Controls.Add(Me.f)
        Me.GroupBox2.Controls.Add(Me.EVPercentCompC)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 251)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(212, 372)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Cost"
        Me.GroupBox2.UseCompatibleTextRendering = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(6, 350)
        Me.Label33.Margin = New System.Windows.Forms.Padding(3)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(19, 17)
        Me.Label33.TabIndex = 28
        Me.Label33.Text = "SP"
        Me.Label33.UseCompatibleTextRendering = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(6, 327)
        Me.Label32.Margin = New System.Windows.Forms.Padding(3)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(38, 17)
        Me.Label32.TabIndex = 26
        Me.Label32.Text = "ESP/R"
        Me.Label32.UseCompatibleTextRendering = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 304)
        Me.Label31.Margin = New System.Windows.Forms.Padding(3)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(30, 17)
        Me.Label31.TabIndex = 24
        Me.Label31.Text = "EAC'"
        Me.Label31.UseCompatibleTextRendering = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(6, 281)
        Me.Label30.Margin = New System.Windows.Forms.Padding(3)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(29, 17)
        Me.Label30.TabIndex = 22
        Me.Label30.Text = "ETC'"
        Me.Label30.UseCompatibleTextRendering = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 258)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(7, 17)
        Me.Label29.TabIndex = 20
        Me.Label29.Text = "f"
        Me.Label29.UseCompatibleTextRendering = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 232)
        Me.Label28.Margin = New System.Windows.Forms.Padding(3)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(28, 17)
        Me.Label28.TabIndex = 18
        Me.Label28.Text = "CPR"
        Me.Label28.UseCompatibleTextRendering = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 209)
        Me.Label27.Margin = New System.Windows.Forms.Padding(3)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(23, 17)
        Me.Label27.TabIndex = 16
        Me.Label27.Text = "CPI"
        Me.Label27.UseCompatibleTextRendering = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 163)
        Me.Label26.Margin = New System.Windows.Forms.Padding(3)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(27, 17)
        Me.Label26.TabIndex = 12
        Me.Label26.Text = "EAC"
        Me.Label26.UseCompatibleTextRendering = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 140)
        Me.Label25.Margin = New System.Windows.Forms.Padding(3)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(27, 17)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "ETC"
        Me.Label25.UseCompatibleTextRendering = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 114)
        Me.Label24.Margin = New System.Windows.Forms.Padding(3)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 17)
        Me.Label24.TabIndex = 8
        Me.Label24.Text = "AC"
        Me.Label24.UseCompatibleTextRendering = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 186)
        Me.Label23.Margin = New System.Windows.Forms.Padding(3)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(85, 17)
        Me.Label23.TabIndex = 14
        Me.Label23.Text = "AC % Complete"
        Me.Label23.UseCompatibleTextRendering = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 88)
        Me.Label22.Margin = New System.Windows.Forms.Padding(3)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(34, 17)
        Me.Label22.TabIndex = 6
        Me.Label22.Text = "BAC2"
        Me.Label22.UseCompatibleTextRendering = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 65)
        Me.Label21.Margin = New System.Windows.Forms.Padding(3)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(27, 17)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "BAC"
        Me.Label21.UseCompatibleTextRendering = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 42)
        Me.Label20.Margin = New System.Windows.Forms.Padding(3)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(19, 17)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "EV"
        Me.Label20.UseCompatibleTextRendering = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.Label38)
        Me.GroupBox3.Controls.Add(Me.ETCWnew)
        Me.GroupBox3.Controls.Add(Me.EACWnew)
        Me.GroupBox3.Controls.Add(Me.Label39)
        Me.GroupBox3.Controls.Add(Me.ACWPercentComp)
        Me.GroupBox3.Controls.Add(Me.Label41)
        Me.GroupBox3.Controls.Add(Me.Label42)
        Me.GroupBox3.Controls.Add(Me.Label43)
        Me.GroupBox3.Controls.Add(Me.CPRW)
        Me.GroupBox3.Controls.Add(Me.Label44)
        Me.GroupBox3.Controls.Add(Me.CPIW)
        Me.GroupBox3.Controls.Add(Me.Label45)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.Label46)
        Me.GroupBox3.Controls.Add(Me.EACW)
        Me.GroupBox3.Controls.Add(Me.Label49)
        Me.GroupBox3.Controls.Add(Me.Label50)
        Me.GroupBox3.Controls.Add(Me.Label51)
        Me.GroupBox3.Controls.Add(Me.FW)
        Me.GroupBox3.Controls.Add(Me.EVW)
        Me.GroupBox3.Controls.Add(Me.BACW)
        Me.GroupBox3.Controls.Add(Me.BACW2)
        Me.GroupBox3.Controls.Add(Me.ACW)
        Me.GroupBox3.Controls.Add(Me.ETCW)
        Me.GroupBox3.Controls.Add(Me.EVPercentCompW)
        Me.GroupBox3.Location = New System.Drawing.Point(228, 251)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(212, 372)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Work"
        Me.GroupBox3.UseCompatibleTextRendering = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 304)
        Me.Label36.Margin = New System.Windows.Forms.Padding(3)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(30, 17)
        Me.Label36.TabIndex = 24
        Me.Label36.Text = "EAC'"
        Me.Label36.UseCompatibleTextRendering = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(6, 281)
        Me.Label38.Margin = New System.Windows.Forms.Padding(3)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(29, 17)
        Me.Label38.TabIndex = 22
        Me.Label38.Text = "ETC'"
        Me.Label38.UseCompatibleTextRendering = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(6, 258)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(7, 17)
        Me.Label39.TabIndex = 20
        Me.Label39.Text = "f"
        Me.Label39.UseCompatibleTextRendering = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 232)
        Me.Label41.Margin = New System.Windows.Forms.Padding(3)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(31, 17)
        Me.Label41.TabIndex = 18
        Me.Label41.Text = "WPR"
        Me.Label41.UseCompatibleTextRendering = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(6, 209)
        Me.Label42.Margin = New System.Windows.Forms.Padding(3)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(26, 17)
        Me.Label42.TabIndex = 16
        Me.Label42.Text = "WPI"
        Me.Label42.UseCompatibleTextRendering = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 163)
        Me.Label43.Margin = New System.Windows.Forms.Padding(3)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(27, 17)
        Me.Label43.TabIndex = 12
        Me.Label43.Text = "EAC"
        Me.Label43.UseCompatibleTextRendering = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(6, 140)
        Me.Label44.Margin = New System.Windows.Forms.Padding(3)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(27, 17)
        Me.Label44.TabIndex = 10
        Me.Label44.Text = "ETC"
        Me.Label44.UseCompatibleTextRendering = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(6, 114)
        Me.Label45.Margin = New System.Windows.Forms.Padding(3)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(22, 17)
        Me.Label45.TabIndex = 8
        Me.Label45.Text = "AW"
        Me.Label45.UseCompatibleTextRendering = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(6, 19)
        Me.Label37.Margin = New System.Windows.Forms.Padding(3)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(84, 17)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "EV % Complete"
        Me.Label37.UseCompatibleTextRendering = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(6, 186)
        Me.Label46.Margin = New System.Windows.Forms.Padding(3)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(87, 17)
        Me.Label46.TabIndex = 14
        Me.Label46.Text = "AW % Complete"
        Me.Label46.UseCompatibleTextRendering = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(6, 88)
        Me.Label49.Margin = New System.Windows.Forms.Padding(3)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(34, 17)
        Me.Label49.TabIndex = 6
        Me.Label49.Text = "BAC2"
        Me.Label49.UseCompatibleTextRendering = True
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(6, 65)
        Me.Label50.Margin = New System.Windows.Forms.Padding(3)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(27, 17)
        Me.Label50.TabIndex = 4
        Me.Label50.Text = "BAC"
        Me.Label50.UseCompatibleTextRendering = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(6, 42)
        Me.Label51.Margin = New System.Windows.Forms.Padding(3)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(19, 17)
        Me.Label51.TabIndex = 2
        Me.Label51.Text = "EV"
        Me.Label51.UseCompatibleTextRendering = True
        '
        'EVPercentCompW
        '
        Me.EVPercentCompW.AutoSize = True
        Me.EVPercentCompW.Location = New System.Drawing.Point(99, 19)
        Me.EVPercentCompW.Margin = New System.Windows.Forms.Padding(3)
        Me.EVPercentCompW.Name = "EVPercentCompW"
        Me.EVPercentCompW.Size = New System.Drawing.Size(106, 17)
        Me.EVPercentCompW.TabIndex = 1
        Me.EVPercentCompW.Text = "#EVPercentCompW"
        Me.EVPercentCompW.UseCompatibleTextRendering = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label48)
        Me.GroupBox4.Controls.Add(Me.Label53)
        Me.GroupBox4.Controls.Add(Me.EACQnew)
        Me.GroupBox4.Controls.Add(Me.ETCQnew)
        Me.GroupBox4.Controls.Add(Me.Label56)
        Me.GroupBox4.Controls.Add(Me.Label58)
        Me.GroupBox4.Controls.Add(Me.CPRQ)
        Me.GroupBox4.Controls.Add(Me.Label59)
        Me.GroupBox4.Controls.Add(Me.CPIQ)
        Me.GroupBox4.Controls.Add(Me.FQ)
        Me.GroupBox4.Controls.Add(Me.Label60)
        Me.GroupBox4.Controls.Add(Me.EACQ)
        Me.GroupBox4.Controls.Add(Me.Label62)
        Me.GroupBox4.Controls.Add(Me.Label47)
        Me.GroupBox4.Controls.Add(Me.ACQPercentComp)
        Me.GroupBox4.Controls.Add(Me.Label64)
        Me.GroupBox4.Controls.Add(Me.BACQ2)
        Me.GroupBox4.Controls.Add(Me.Label65)
        Me.GroupBox4.Controls.Add(Me.ETCQ)
        Me.GroupBox4.Controls.Add(Me.BACQ)
        Me.GroupBox4.Controls.Add(Me.ACQ)
        Me.GroupBox4.Controls.Add(Me.Label67)
        Me.GroupBox4.Controls.Add(Me.EVQ)
        Me.GroupBox4.Controls.Add(Me.Label68)
        Me.GroupBox4.Controls.Add(Me.Label69)
        Me.GroupBox4.Controls.Add(Me.EVPercentCompQ)
        Me.GroupBox4.Location = New System.Drawing.Point(446, 251)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(212, 372)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Quantity"
        Me.GroupBox4.UseCompatibleTextRendering = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(6, 304)
        Me.Label48.Margin = New System.Windows.Forms.Padding(3)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(30, 17)
        Me.Label48.TabIndex = 24
        Me.Label48.Text = "EAC'"
        Me.Label48.UseCompatibleTextRendering = True
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(6, 281)
        Me.Label53.Margin = New System.Windows.Forms.Padding(3)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(29, 17)
        Me.Label53.TabIndex = 22
        Me.Label53.Text = "ETC'"
        Me.Label53.UseCompatibleTextRendering = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(6, 258)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(7, 17)
        Me.Label56.TabIndex = 20
        Me.Label56.Text = "f"
        Me.Label56.UseCompatibleTextRendering = True
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(6, 232)
        Me.Label58.Margin = New System.Windows.Forms.Padding(3)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(29, 17)
        Me.Label58.TabIndex = 18
        Me.Label58.Text = "QPR"
        Me.Label58.UseCompatibleTextRendering = True
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(6, 209)
        Me.Label59.Margin = New System.Windows.Forms.Padding(3)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(24, 17)
        Me.Label59.TabIndex = 16
        Me.Label59.Text = "QPI"
        Me.Label59.UseCompatibleTextRendering = True
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(6, 163)
        Me.Label60.Margin = New System.Windows.Forms.Padding(3)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(27, 17)
        Me.Label60.TabIndex = 12
        Me.Label60.Text = "EAC"
        Me.Label60.UseCompatibleTextRendering = True
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(6, 140)
        Me.Label62.Margin = New System.Windows.Forms.Padding(3)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(27, 17)
        Me.Label62.TabIndex = 10
        Me.Label62.Text = "ETC"
        Me.Label62.UseCompatibleTextRendering = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(6, 19)
        Me.Label47.Margin = New System.Windows.Forms.Padding(3)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(84, 17)
        Me.Label47.TabIndex = 0
        Me.Label47.Text = "EV % Complete"
        Me.Label47.UseCompatibleTextRendering = True
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(6, 114)
        Me.Label64.Margin = New System.Windows.Forms.Padding(3)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(21, 17)
        Me.Label64.TabIndex = 8
        Me.Label64.Text = "AQ"
        Me.Label64.UseCompatibleTextRendering = True
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(6, 186)
        Me.Label65.Margin = New System.Windows.Forms.Padding(3)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(85, 17)
        Me.Label65.TabIndex = 14
        Me.Label65.Text = "AQ % Complete"
        Me.Label65.UseCompatibleTextRendering = True
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(6, 88)
        Me.Label67.Margin = New System.Windows.Forms.Padding(3)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(34, 17)
        Me.Label67.TabIndex = 6
        Me.Label67.Text = "BAC2"
        Me.Label67.UseCompatibleTextRendering = True
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(6, 65)
        Me.Label68.Margin = New System.Windows.Forms.Padding(3)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(27, 17)
        Me.Label68.TabIndex = 4
        Me.Label68.Text = "BAC"
        Me.Label68.UseCompatibleTextRendering = True
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(6, 42)
        Me.Label69.Margin = New System.Windows.Forms.Padding(3)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(19, 17)
        Me.Label69.TabIndex = 2
        Me.Label69.Text = "EV"
        Me.Label69.UseCompatibleTextRendering = True
        '
        'EVPercentCompQ
        '
        Me.EVPercentCompQ.AutoSize = True
        Me.EVPercentCompQ.Location = New System.Drawing.Point(97, 19)
        Me.EVPercentCompQ.Margin = New System.Windows.Forms.Padding(3)
        Me.EVPercentCompQ.Name = "EVPercentCompQ"
        Me.EVPercentCompQ.Size = New System.Drawing.Size(104, 17)
        Me.EVPercentCompQ.TabIndex = 1
        Me.EVPercentCompQ.Text = "#EVPercentCompQ"
        Me.EVPercentCompQ.UseCompatibleTextRendering = True
        '
        'ControlsEntryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(670, 716)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.previousButton)
        Me.Controls.Add(Me.nextButton)
        Me.Controls.Add(Me.ScheduleOfRates)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ControlsEntryForm"
        Me.Text = "Project Control Sheet Data Entry Form"
        Me.ScheduleOfRates.ResumeLayout(False)
        Me.ScheduleOfRates.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AC As System.Windows.Forms.TextBox
    Friend WithEvents ETC As System.Windows.Forms.TextBox
    Friend WithEvents f As System.Windows.Forms.TextBox
    Friend WithEvents ACW As System.Windows.Forms.TextBox
    Friend WithEvents ETCW As System.Windows.Forms.TextBox
    Friend WithEvents FW As System.Windows.Forms.TextBox
    Friend WithEvents ACQ As System.Windows.Forms.TextBox
    Friend WithEvents ETCQ As System.Windows.Forms.TextBox
    Friend WithEvents FQ As System.Windows.Forms.TextBox
    Friend WithEvents ScheduleOfRates As System.Windows.Forms.GroupBox
    Friend WithEvents BACRate As System.Windows.Forms.TextBox
    Friend WithEvents EACRate As System.Windows.Forms.TextBox
    Friend WithEvents BAC2Rate As System.Windows.Forms.TextBox
    Friend WithEvents nextButton As System.Windows.Forms.Button
    Friend WithEvents previousButton As System.Windows.Forms.Button
    Friend WithEvents Project As System.Windows.Forms.Label
    Friend WithEvents UID As System.Windows.Forms.Label
    Friend WithEvents Level As System.Windows.Forms.Label
    Friend WithEvents Summary As System.Windows.Forms.Label
    Friend WithEvents Task As System.Windows.Forms.Label
    Friend WithEvents EVPercentCompC As System.Windows.Forms.Label
    Friend WithEvents EarlyStart As System.Windows.Forms.Label
    Friend WithEvents EarlyFinish As System.Windows.Forms.Label
    Friend WithEvents EV As System.Windows.Forms.Label
    Friend WithEvents BAC As System.Windows.Forms.Label
    Friend WithEvents BAC2 As System.Windows.Forms.Label
    Friend WithEvents ACPercentComp As System.Windows.Forms.Label
    Friend WithEvents EAC As System.Windows.Forms.Label
    Friend WithEvents CPI As System.Windows.Forms.Label
    Friend WithEvents CPR As System.Windows.Forms.Label
    Friend WithEvents EACnew As System.Windows.Forms.Label
    Friend WithEvents ETCnew As System.Windows.Forms.Label
    Friend WithEvents ESP As System.Windows.Forms.Label
    Friend WithEvents SP As System.Windows.Forms.Label
    Friend WithEvents EVW As System.Windows.Forms.Label
    Friend WithEvents BACW As System.Windows.Forms.Label
    Friend WithEvents BACW2 As System.Windows.Forms.Label
    Friend WithEvents ACWPercentComp As System.Windows.Forms.Label
    Friend WithEvents EACW As System.Windows.Forms.Label
    Friend WithEvents CPIW As System.Windows.Forms.Label
    Friend WithEvents CPRW As System.Windows.Forms.Label
    Friend WithEvents EACWnew As System.Windows.Forms.Label
    Friend WithEvents ETCWnew As System.Windows.Forms.Label
    Friend WithEvents EVQ As System.Windows.Forms.Label
    Friend WithEvents BACQ As System.Windows.Forms.Label
    Friend WithEvents BACQ2 As System.Windows.Forms.Label
    Friend WithEvents ACQPercentComp As System.Windows.Forms.Label
    Friend WithEvents EACQ As System.Windows.Forms.Label
    Friend WithEvents CPIQ As System.Windows.Forms.Label
    Friend WithEvents CPRQ As System.Windows.Forms.Label
    Friend WithEvents EACQnew As System.Windows.Forms.Label
    Friend WithEvents ETCQnew As System.Windows.Forms.Label
    Friend WithEvents QtyUnit As System.Windows.Forms.Label
    Friend WithEvents WBS As System.Windows.Forms.Label
    Friend WithEvents CA As System.Windows.Forms.Label
    Friend WithEvents OBS As System.Windows.Forms.Label
    Friend WithEvents Resource As System.Windows.Forms.Label
    Friend WithEvents Stage As System.Windows.Forms.Label
    Friend WithEvents Area As System.Windows.Forms.Label
    Friend WithEvents User1 As System.Windows.Forms.Label
    Friend WithEvents User2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents EVPercentCompW As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents EVPercentCompQ As System.Windows.Forms.Label
End Class
