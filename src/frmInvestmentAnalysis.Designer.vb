Partial Class frmInvestmentAnalysis
#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Label271 As System.Windows.Forms.Label
    Public WithEvents Label272 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Label283 As System.Windows.Forms.Label
    Public WithEvents Label486 As System.Windows.Forms.Label
    Public WithEvents Label488 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Label298 As System.Windows.Forms.Label
    Public WithEvents Label299 As System.Windows.Forms.Label
    Public WithEvents chkSpPgHtESPE As System.Windows.Forms.CheckBox
    Public WithEvents chkSpPgHtESPL As System.Windows.Forms.CheckBox
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents Label308 As System.Windows.Forms.Label
    Public WithEvents Label487 As System.Windows.Forms.Label
    Public WithEvents Label489 As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents Label334 As System.Windows.Forms.Label
    Public WithEvents Label335 As System.Windows.Forms.Label
    Public WithEvents chkCSTcdrACE As System.Windows.Forms.CheckBox
    Public WithEvents chkCSTcdrACL As System.Windows.Forms.CheckBox
    Public WithEvents Label461 As System.Windows.Forms.Label
    Public WithEvents Label462 As System.Windows.Forms.Label
    Public WithEvents Label463 As System.Windows.Forms.Label
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Label310 As System.Windows.Forms.Label
    Public WithEvents Label311 As System.Windows.Forms.Label
    Public WithEvents Label312 As System.Windows.Forms.Label
    Public WithEvents Label313 As System.Windows.Forms.Label
    Public WithEvents Label314 As System.Windows.Forms.Label
    Public WithEvents txtTermSubstEAC As System.Windows.Forms.TextBox
    Public WithEvents txtTermSubstSP As System.Windows.Forms.TextBox
    Public WithEvents txtTermSubstP As System.Windows.Forms.TextBox
    Public WithEvents txtTermSubstI As System.Windows.Forms.TextBox
    Public WithEvents txtTermSubstFI As System.Windows.Forms.TextBox
    Public WithEvents Frame8 As System.Windows.Forms.GroupBox
    Public WithEvents txtFinanceInterest As System.Windows.Forms.TextBox
    Public WithEvents txtDiscountRate As System.Windows.Forms.TextBox
    Public WithEvents Label459 As System.Windows.Forms.Label
    Public WithEvents Label460 As System.Windows.Forms.Label
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents CboFiles As System.Windows.Forms.ComboBox
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label431 As System.Windows.Forms.Label
    Public WithEvents cboPeriod As System.Windows.Forms.ComboBox
    Public WithEvents Label475 As System.Windows.Forms.Label
    Public WithEvents cboDestFile As System.Windows.Forms.ComboBox
    Protected WithEvents txtfilterWBS As System.Windows.Forms.TextBox
    Protected WithEvents cboFilterCA As System.Windows.Forms.ComboBox
    Protected WithEvents cboCAFilterOperation As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboProject As System.Windows.Forms.ComboBox
    Public WithEvents chkSPcdrESPE As CheckBox
    Public WithEvents chkSPcdrESPL As CheckBox
    Public WithEvents chkspcdrPE As CheckBox
    Public WithEvents chkspcdrPL As CheckBox
    Protected WithEvents chkSpPgCSESPE As CheckBox
    Protected WithEvents chkSpPgCSESPL As CheckBox
    Protected WithEvents chkSpPgCSPE As CheckBox
    Protected WithEvents chkSPPgCSPL As CheckBox
    Protected WithEvents chkCstPgCSACL As CheckBox
    Protected WithEvents chkCstPgCSACE As CheckBox
    Public WithEvents chkCstPgHtACL As CheckBox
    Public WithEvents chkCstPgHtACE As CheckBox
    Public WithEvents chkSpPgHtPE As CheckBox
    Protected WithEvents cboFilterOBS As ComboBox
    Protected WithEvents cboOBSFilterOperation As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents IncludeUndiscounted As CheckBox
    Friend WithEvents IncludeUndiscountedWithInterest As CheckBox
    Friend WithEvents chkspcdrIRRl As CheckBox
    Friend WithEvents chkspcdrIRRe As CheckBox
    Public WithEvents Label6 As Label
    Public WithEvents Label5 As Label
    Public WithEvents Label8 As Label
    Public WithEvents Label7 As Label
    Public WithEvents chkSpPgHtPL As CheckBox
#End Region
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInvestmentAnalysis))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Label271 = New System.Windows.Forms.Label()
        Me.Label272 = New System.Windows.Forms.Label()
        Me.chkCstPgCSACL = New System.Windows.Forms.CheckBox()
        Me.chkSpPgCSESPE = New System.Windows.Forms.CheckBox()
        Me.chkSpPgCSESPL = New System.Windows.Forms.CheckBox()
        Me.chkCstPgCSACE = New System.Windows.Forms.CheckBox()
        Me.chkSpPgCSPE = New System.Windows.Forms.CheckBox()
        Me.chkSPPgCSPL = New System.Windows.Forms.CheckBox()
        Me.Label283 = New System.Windows.Forms.Label()
        Me.Label486 = New System.Windows.Forms.Label()
        Me.Label488 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.Label298 = New System.Windows.Forms.Label()
        Me.Label299 = New System.Windows.Forms.Label()
        Me.chkCstPgHtACL = New System.Windows.Forms.CheckBox()
        Me.chkSpPgHtESPE = New System.Windows.Forms.CheckBox()
        Me.chkSpPgHtESPL = New System.Windows.Forms.CheckBox()
        Me.chkCstPgHtACE = New System.Windows.Forms.CheckBox()
        Me.chkSpPgHtPE = New System.Windows.Forms.CheckBox()
        Me.chkSpPgHtPL = New System.Windows.Forms.CheckBox()
        Me.Label308 = New System.Windows.Forms.Label()
        Me.Label487 = New System.Windows.Forms.Label()
        Me.Label489 = New System.Windows.Forms.Label()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.chkspcdrIRRl = New System.Windows.Forms.CheckBox()
        Me.chkspcdrIRRe = New System.Windows.Forms.CheckBox()
        Me.IncludeUndiscountedWithInterest = New System.Windows.Forms.CheckBox()
        Me.IncludeUndiscounted = New System.Windows.Forms.CheckBox()
        Me.Label461 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label462 = New System.Windows.Forms.Label()
        Me.Label463 = New System.Windows.Forms.Label()
        Me.Label334 = New System.Windows.Forms.Label()
        Me.Label335 = New System.Windows.Forms.Label()
        Me.chkCSTcdrACE = New System.Windows.Forms.CheckBox()
        Me.chkCSTcdrACL = New System.Windows.Forms.CheckBox()
        Me.chkSPcdrESPE = New System.Windows.Forms.CheckBox()
        Me.chkSPcdrESPL = New System.Windows.Forms.CheckBox()
        Me.chkspcdrPE = New System.Windows.Forms.CheckBox()
        Me.chkspcdrPL = New System.Windows.Forms.CheckBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cboFilterOBS = New System.Windows.Forms.ComboBox()
        Me.cboOBSFilterOperation = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtfilterWBS = New System.Windows.Forms.TextBox()
        Me.cboFilterCA = New System.Windows.Forms.ComboBox()
        Me.cboCAFilterOperation = New System.Windows.Forms.ComboBox()
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me.Label310 = New System.Windows.Forms.Label()
        Me.Label311 = New System.Windows.Forms.Label()
        Me.Label312 = New System.Windows.Forms.Label()
        Me.Label313 = New System.Windows.Forms.Label()
        Me.Label314 = New System.Windows.Forms.Label()
        Me.txtTermSubstEAC = New System.Windows.Forms.TextBox()
        Me.txtTermSubstSP = New System.Windows.Forms.TextBox()
        Me.txtTermSubstP = New System.Windows.Forms.TextBox()
        Me.txtTermSubstI = New System.Windows.Forms.TextBox()
        Me.txtTermSubstFI = New System.Windows.Forms.TextBox()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.txtFinanceInterest = New System.Windows.Forms.TextBox()
        Me.txtDiscountRate = New System.Windows.Forms.TextBox()
        Me.Label459 = New System.Windows.Forms.Label()
        Me.Label460 = New System.Windows.Forms.Label()
        Me.Label431 = New System.Windows.Forms.Label()
        Me.cboPeriod = New System.Windows.Forms.ComboBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.CboFiles = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label475 = New System.Windows.Forms.Label()
        Me.cboDestFile = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboProject = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Frame3)
        Me.Frame2.Controls.Add(Me.Label283)
        Me.Frame2.Controls.Add(Me.Label486)
        Me.Frame2.Controls.Add(Me.Label488)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(12, 208)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(141, 127)
        Me.Frame2.TabIndex = 7
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Cumulative S-Curve"
        Me.Frame2.UseCompatibleTextRendering = True
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Label271)
        Me.Frame3.Controls.Add(Me.Label272)
        Me.Frame3.Controls.Add(Me.chkCstPgCSACL)
        Me.Frame3.Controls.Add(Me.chkSpPgCSESPE)
        Me.Frame3.Controls.Add(Me.chkSpPgCSESPL)
        Me.Frame3.Controls.Add(Me.chkCstPgCSACE)
        Me.Frame3.Controls.Add(Me.chkSpPgCSPE)
        Me.Frame3.Controls.Add(Me.chkSPPgCSPL)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(58, 19)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(74, 100)
        Me.Frame3.TabIndex = 3
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Cost"
        Me.Frame3.UseCompatibleTextRendering = True
        '
        'Label271
        '
        Me.Label271.AutoSize = True
        Me.Label271.BackColor = System.Drawing.SystemColors.Control
        Me.Label271.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label271.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label271.Location = New System.Drawing.Point(4, 16)
        Me.Label271.Name = "Label271"
        Me.Label271.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label271.Size = New System.Drawing.Size(30, 17)
        Me.Label271.TabIndex = 0
        Me.Label271.Text = "Early"
        Me.Label271.UseCompatibleTextRendering = True
        '
        'Label272
        '
        Me.Label272.AutoSize = True
        Me.Label272.BackColor = System.Drawing.SystemColors.Control
        Me.Label272.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label272.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label272.Location = New System.Drawing.Point(40, 16)
        Me.Label272.Name = "Label272"
        Me.Label272.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label272.Size = New System.Drawing.Size(26, 17)
        Me.Label272.TabIndex = 1
        Me.Label272.Text = "Late"
        Me.Label272.UseCompatibleTextRendering = True
        '
        'chkCstPgCSACL
        '
        Me.chkCstPgCSACL.AutoSize = True
        Me.chkCstPgCSACL.BackColor = System.Drawing.SystemColors.Control
        Me.chkCstPgCSACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCSACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCSACL.Location = New System.Drawing.Point(48, 36)
        Me.chkCstPgCSACL.Name = "chkCstPgCSACL"
        Me.chkCstPgCSACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCSACL.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCSACL.TabIndex = 3
        Me.chkCstPgCSACL.UseCompatibleTextRendering = True
        Me.chkCstPgCSACL.UseVisualStyleBackColor = True
        '
        'chkSpPgCSESPE
        '
        Me.chkSpPgCSESPE.AutoSize = True
        Me.chkSpPgCSESPE.BackColor = System.Drawing.SystemColors.Control
        Me.chkSpPgCSESPE.Checked = True
        Me.chkSpPgCSESPE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSpPgCSESPE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpPgCSESPE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpPgCSESPE.Location = New System.Drawing.Point(12, 56)
        Me.chkSpPgCSESPE.Name = "chkSpPgCSESPE"
        Me.chkSpPgCSESPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpPgCSESPE.Size = New System.Drawing.Size(15, 14)
        Me.chkSpPgCSESPE.TabIndex = 4
        Me.chkSpPgCSESPE.UseCompatibleTextRendering = True
        Me.chkSpPgCSESPE.UseVisualStyleBackColor = True
        '
        'chkSpPgCSESPL
        '
        Me.chkSpPgCSESPL.AutoSize = True
        Me.chkSpPgCSESPL.BackColor = System.Drawing.SystemColors.Control
        Me.chkSpPgCSESPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpPgCSESPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpPgCSESPL.Location = New System.Drawing.Point(48, 56)
        Me.chkSpPgCSESPL.Name = "chkSpPgCSESPL"
        Me.chkSpPgCSESPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpPgCSESPL.Size = New System.Drawing.Size(15, 14)
        Me.chkSpPgCSESPL.TabIndex = 5
        Me.chkSpPgCSESPL.UseCompatibleTextRendering = True
        Me.chkSpPgCSESPL.UseVisualStyleBackColor = True
        '
        'chkCstPgCSACE
        '
        Me.chkCstPgCSACE.AutoSize = True
        Me.chkCstPgCSACE.BackColor = System.Drawing.SystemColors.Control
        Me.chkCstPgCSACE.Checked = True
        Me.chkCstPgCSACE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCstPgCSACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCSACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCSACE.Location = New System.Drawing.Point(12, 36)
        Me.chkCstPgCSACE.Name = "chkCstPgCSACE"
        Me.chkCstPgCSACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCSACE.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCSACE.TabIndex = 2
        Me.chkCstPgCSACE.UseCompatibleTextRendering = True
        Me.chkCstPgCSACE.UseVisualStyleBackColor = True
        '
        'chkSpPgCSPE
        '
        Me.chkSpPgCSPE.AutoSize = True
        Me.chkSpPgCSPE.BackColor = System.Drawing.SystemColors.Control
        Me.chkSpPgCSPE.Checked = True
        Me.chkSpPgCSPE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSpPgCSPE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpPgCSPE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpPgCSPE.Location = New System.Drawing.Point(12, 76)
        Me.chkSpPgCSPE.Name = "chkSpPgCSPE"
        Me.chkSpPgCSPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpPgCSPE.Size = New System.Drawing.Size(15, 14)
        Me.chkSpPgCSPE.TabIndex = 6
        Me.chkSpPgCSPE.UseCompatibleTextRendering = True
        Me.chkSpPgCSPE.UseVisualStyleBackColor = True
        '
        'chkSPPgCSPL
        '
        Me.chkSPPgCSPL.AutoSize = True
        Me.chkSPPgCSPL.BackColor = System.Drawing.SystemColors.Control
        Me.chkSPPgCSPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPPgCSPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPPgCSPL.Location = New System.Drawing.Point(48, 76)
        Me.chkSPPgCSPL.Name = "chkSPPgCSPL"
        Me.chkSPPgCSPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPPgCSPL.Size = New System.Drawing.Size(15, 14)
        Me.chkSPPgCSPL.TabIndex = 7
        Me.chkSPPgCSPL.UseCompatibleTextRendering = True
        Me.chkSPPgCSPL.UseVisualStyleBackColor = True
        '
        'Label283
        '
        Me.Label283.AutoSize = True
        Me.Label283.BackColor = System.Drawing.SystemColors.Control
        Me.Label283.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label283.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label283.Location = New System.Drawing.Point(6, 75)
        Me.Label283.Name = "Label283"
        Me.Label283.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label283.Size = New System.Drawing.Size(27, 17)
        Me.Label283.TabIndex = 1
        Me.Label283.Text = "ESP"
        Me.Label283.UseCompatibleTextRendering = True
        '
        'Label486
        '
        Me.Label486.AutoSize = True
        Me.Label486.BackColor = System.Drawing.SystemColors.Control
        Me.Label486.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label486.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label486.Location = New System.Drawing.Point(6, 56)
        Me.Label486.Name = "Label486"
        Me.Label486.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label486.Size = New System.Drawing.Size(46, 17)
        Me.Label486.TabIndex = 0
        Me.Label486.Text = "AC/ETC"
        Me.Label486.UseCompatibleTextRendering = True
        '
        'Label488
        '
        Me.Label488.AutoSize = True
        Me.Label488.BackColor = System.Drawing.SystemColors.Control
        Me.Label488.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label488.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label488.Location = New System.Drawing.Point(6, 95)
        Me.Label488.Name = "Label488"
        Me.Label488.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label488.Size = New System.Drawing.Size(12, 17)
        Me.Label488.TabIndex = 2
        Me.Label488.Text = "P"
        Me.Label488.UseCompatibleTextRendering = True
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.Frame5)
        Me.Frame4.Controls.Add(Me.Label308)
        Me.Frame4.Controls.Add(Me.Label487)
        Me.Frame4.Controls.Add(Me.Label489)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(12, 341)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(141, 126)
        Me.Frame4.TabIndex = 8
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Histogram"
        Me.Frame4.UseCompatibleTextRendering = True
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.Label298)
        Me.Frame5.Controls.Add(Me.Label299)
        Me.Frame5.Controls.Add(Me.chkCstPgHtACL)
        Me.Frame5.Controls.Add(Me.chkSpPgHtESPE)
        Me.Frame5.Controls.Add(Me.chkSpPgHtESPL)
        Me.Frame5.Controls.Add(Me.chkCstPgHtACE)
        Me.Frame5.Controls.Add(Me.chkSpPgHtPE)
        Me.Frame5.Controls.Add(Me.chkSpPgHtPL)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(58, 19)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(74, 98)
        Me.Frame5.TabIndex = 3
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Cost"
        Me.Frame5.UseCompatibleTextRendering = True
        '
        'Label298
        '
        Me.Label298.AutoSize = True
        Me.Label298.BackColor = System.Drawing.SystemColors.Control
        Me.Label298.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label298.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label298.Location = New System.Drawing.Point(8, 15)
        Me.Label298.Name = "Label298"
        Me.Label298.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label298.Size = New System.Drawing.Size(30, 17)
        Me.Label298.TabIndex = 0
        Me.Label298.Text = "Early"
        Me.Label298.UseCompatibleTextRendering = True
        '
        'Label299
        '
        Me.Label299.AutoSize = True
        Me.Label299.BackColor = System.Drawing.SystemColors.Control
        Me.Label299.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label299.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label299.Location = New System.Drawing.Point(43, 15)
        Me.Label299.Name = "Label299"
        Me.Label299.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label299.Size = New System.Drawing.Size(26, 17)
        Me.Label299.TabIndex = 1
        Me.Label299.Text = "Late"
        Me.Label299.UseCompatibleTextRendering = True
        '
        'chkCstPgHtACL
        '
        Me.chkCstPgHtACL.AutoSize = True
        Me.chkCstPgHtACL.BackColor = System.Drawing.SystemColors.Control
        Me.chkCstPgHtACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgHtACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgHtACL.Location = New System.Drawing.Point(48, 35)
        Me.chkCstPgHtACL.Name = "chkCstPgHtACL"
        Me.chkCstPgHtACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgHtACL.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgHtACL.TabIndex = 3
        Me.chkCstPgHtACL.UseCompatibleTextRendering = True
        Me.chkCstPgHtACL.UseVisualStyleBackColor = True
        '
        'chkSpPgHtESPE
        '
        Me.chkSpPgHtESPE.AutoSize = True
        Me.chkSpPgHtESPE.BackColor = System.Drawing.SystemColors.Control
        Me.chkSpPgHtESPE.Checked = True
        Me.chkSpPgHtESPE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSpPgHtESPE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpPgHtESPE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpPgHtESPE.Location = New System.Drawing.Point(12, 55)
        Me.chkSpPgHtESPE.Name = "chkSpPgHtESPE"
        Me.chkSpPgHtESPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpPgHtESPE.Size = New System.Drawing.Size(15, 14)
        Me.chkSpPgHtESPE.TabIndex = 4
        Me.chkSpPgHtESPE.UseCompatibleTextRendering = True
        Me.chkSpPgHtESPE.UseVisualStyleBackColor = True
        '
        'chkSpPgHtESPL
        '
        Me.chkSpPgHtESPL.AutoSize = True
        Me.chkSpPgHtESPL.BackColor = System.Drawing.SystemColors.Control
        Me.chkSpPgHtESPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpPgHtESPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpPgHtESPL.Location = New System.Drawing.Point(48, 55)
        Me.chkSpPgHtESPL.Name = "chkSpPgHtESPL"
        Me.chkSpPgHtESPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpPgHtESPL.Size = New System.Drawing.Size(15, 14)
        Me.chkSpPgHtESPL.TabIndex = 5
        Me.chkSpPgHtESPL.UseCompatibleTextRendering = True
        Me.chkSpPgHtESPL.UseVisualStyleBackColor = True
        '
        'chkCstPgHtACE
        '
        Me.chkCstPgHtACE.AutoSize = True
        Me.chkCstPgHtACE.BackColor = System.Drawing.SystemColors.Control
        Me.chkCstPgHtACE.Checked = True
        Me.chkCstPgHtACE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCstPgHtACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgHtACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgHtACE.Location = New System.Drawing.Point(12, 35)
        Me.chkCstPgHtACE.Name = "chkCstPgHtACE"
        Me.chkCstPgHtACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgHtACE.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgHtACE.TabIndex = 2
        Me.chkCstPgHtACE.UseCompatibleTextRendering = True
        Me.chkCstPgHtACE.UseVisualStyleBackColor = True
        '
        'chkSpPgHtPE
        '
        Me.chkSpPgHtPE.AutoSize = True
        Me.chkSpPgHtPE.BackColor = System.Drawing.SystemColors.Control
        Me.chkSpPgHtPE.Checked = True
        Me.chkSpPgHtPE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSpPgHtPE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpPgHtPE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpPgHtPE.Location = New System.Drawing.Point(12, 75)
        Me.chkSpPgHtPE.Name = "chkSpPgHtPE"
        Me.chkSpPgHtPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpPgHtPE.Size = New System.Drawing.Size(15, 14)
        Me.chkSpPgHtPE.TabIndex = 6
        Me.chkSpPgHtPE.UseCompatibleTextRendering = True
        Me.chkSpPgHtPE.UseVisualStyleBackColor = True
        '
        'chkSpPgHtPL
        '
        Me.chkSpPgHtPL.AutoSize = True
        Me.chkSpPgHtPL.BackColor = System.Drawing.SystemColors.Control
        Me.chkSpPgHtPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpPgHtPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpPgHtPL.Location = New System.Drawing.Point(48, 75)
        Me.chkSpPgHtPL.Name = "chkSpPgHtPL"
        Me.chkSpPgHtPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpPgHtPL.Size = New System.Drawing.Size(15, 14)
        Me.chkSpPgHtPL.TabIndex = 7
        Me.chkSpPgHtPL.UseCompatibleTextRendering = True
        Me.chkSpPgHtPL.UseVisualStyleBackColor = True
        '
        'Label308
        '
        Me.Label308.AutoSize = True
        Me.Label308.BackColor = System.Drawing.SystemColors.Control
        Me.Label308.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label308.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label308.Location = New System.Drawing.Point(6, 74)
        Me.Label308.Name = "Label308"
        Me.Label308.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label308.Size = New System.Drawing.Size(27, 17)
        Me.Label308.TabIndex = 1
        Me.Label308.Text = "ESP"
        Me.Label308.UseCompatibleTextRendering = True
        '
        'Label487
        '
        Me.Label487.AutoSize = True
        Me.Label487.BackColor = System.Drawing.SystemColors.Control
        Me.Label487.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label487.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label487.Location = New System.Drawing.Point(6, 54)
        Me.Label487.Name = "Label487"
        Me.Label487.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label487.Size = New System.Drawing.Size(46, 17)
        Me.Label487.TabIndex = 0
        Me.Label487.Text = "AC/ETC"
        Me.Label487.UseCompatibleTextRendering = True
        '
        'Label489
        '
        Me.Label489.AutoSize = True
        Me.Label489.BackColor = System.Drawing.SystemColors.Control
        Me.Label489.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label489.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label489.Location = New System.Drawing.Point(6, 94)
        Me.Label489.Name = "Label489"
        Me.Label489.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label489.Size = New System.Drawing.Size(12, 17)
        Me.Label489.TabIndex = 2
        Me.Label489.Text = "P"
        Me.Label489.UseCompatibleTextRendering = True
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.chkspcdrIRRl)
        Me.Frame6.Controls.Add(Me.chkspcdrIRRe)
        Me.Frame6.Controls.Add(Me.IncludeUndiscountedWithInterest)
        Me.Frame6.Controls.Add(Me.IncludeUndiscounted)
        Me.Frame6.Controls.Add(Me.Label461)
        Me.Frame6.Controls.Add(Me.Label6)
        Me.Frame6.Controls.Add(Me.Label5)
        Me.Frame6.Controls.Add(Me.Label462)
        Me.Frame6.Controls.Add(Me.Label463)
        Me.Frame6.Controls.Add(Me.Label8)
        Me.Frame6.Controls.Add(Me.Label334)
        Me.Frame6.Controls.Add(Me.Label7)
        Me.Frame6.Controls.Add(Me.Label335)
        Me.Frame6.Controls.Add(Me.chkCSTcdrACE)
        Me.Frame6.Controls.Add(Me.chkCSTcdrACL)
        Me.Frame6.Controls.Add(Me.chkSPcdrESPE)
        Me.Frame6.Controls.Add(Me.chkSPcdrESPL)
        Me.Frame6.Controls.Add(Me.chkspcdrPE)
        Me.Frame6.Controls.Add(Me.chkspcdrPL)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(159, 208)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(145, 259)
        Me.Frame6.TabIndex = 9
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Report"
        Me.Frame6.UseCompatibleTextRendering = True
        '
        'chkspcdrIRRl
        '
        Me.chkspcdrIRRl.AutoSize = True
        Me.chkspcdrIRRl.Enabled = False
        Me.chkspcdrIRRl.Location = New System.Drawing.Point(93, 207)
        Me.chkspcdrIRRl.Name = "chkspcdrIRRl"
        Me.chkspcdrIRRl.Size = New System.Drawing.Size(15, 14)
        Me.chkspcdrIRRl.TabIndex = 12
        Me.chkspcdrIRRl.UseVisualStyleBackColor = True
        '
        'chkspcdrIRRe
        '
        Me.chkspcdrIRRe.AutoSize = True
        Me.chkspcdrIRRe.Enabled = False
        Me.chkspcdrIRRe.Location = New System.Drawing.Point(61, 207)
        Me.chkspcdrIRRe.Name = "chkspcdrIRRe"
        Me.chkspcdrIRRe.Size = New System.Drawing.Size(15, 14)
        Me.chkspcdrIRRe.TabIndex = 12
        Me.chkspcdrIRRe.UseVisualStyleBackColor = True
        '
        'IncludeUndiscountedWithInterest
        '
        Me.IncludeUndiscountedWithInterest.Location = New System.Drawing.Point(6, 143)
        Me.IncludeUndiscountedWithInterest.Name = "IncludeUndiscountedWithInterest"
        Me.IncludeUndiscountedWithInterest.Size = New System.Drawing.Size(134, 41)
        Me.IncludeUndiscountedWithInterest.TabIndex = 11
        Me.IncludeUndiscountedWithInterest.Text = "Include Undiscounted Cashflow With Interest in Report"
        Me.IncludeUndiscountedWithInterest.UseCompatibleTextRendering = True
        Me.IncludeUndiscountedWithInterest.UseVisualStyleBackColor = True
        '
        'IncludeUndiscounted
        '
        Me.IncludeUndiscounted.Location = New System.Drawing.Point(6, 96)
        Me.IncludeUndiscounted.Name = "IncludeUndiscounted"
        Me.IncludeUndiscounted.Size = New System.Drawing.Size(134, 41)
        Me.IncludeUndiscounted.TabIndex = 11
        Me.IncludeUndiscounted.Text = "Include Undiscounted Cashflow in Report"
        Me.IncludeUndiscounted.UseCompatibleTextRendering = True
        Me.IncludeUndiscounted.UseVisualStyleBackColor = True
        '
        'Label461
        '
        Me.Label461.AutoSize = True
        Me.Label461.BackColor = System.Drawing.SystemColors.Control
        Me.Label461.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label461.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label461.Location = New System.Drawing.Point(6, 36)
        Me.Label461.Name = "Label461"
        Me.Label461.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label461.Size = New System.Drawing.Size(49, 17)
        Me.Label461.TabIndex = 2
        Me.Label461.Text = "EAC, AC"
        Me.Label461.UseCompatibleTextRendering = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 224)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(133, 26)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Note: Calculating IRR may take a while"
        Me.Label6.UseCompatibleTextRendering = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 207)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(24, 17)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "IRR"
        Me.Label5.UseCompatibleTextRendering = True
        '
        'Label462
        '
        Me.Label462.AutoSize = True
        Me.Label462.BackColor = System.Drawing.SystemColors.Control
        Me.Label462.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label462.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label462.Location = New System.Drawing.Point(6, 56)
        Me.Label462.Name = "Label462"
        Me.Label462.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label462.Size = New System.Drawing.Size(27, 17)
        Me.Label462.TabIndex = 5
        Me.Label462.Text = "ESP"
        Me.Label462.UseCompatibleTextRendering = True
        '
        'Label463
        '
        Me.Label463.AutoSize = True
        Me.Label463.BackColor = System.Drawing.SystemColors.Control
        Me.Label463.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label463.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label463.Location = New System.Drawing.Point(6, 76)
        Me.Label463.Name = "Label463"
        Me.Label463.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label463.Size = New System.Drawing.Size(12, 17)
        Me.Label463.TabIndex = 8
        Me.Label463.Text = "P"
        Me.Label463.UseCompatibleTextRendering = True
        '
        'Label334
        '
        Me.Label334.AutoSize = True
        Me.Label334.BackColor = System.Drawing.SystemColors.Control
        Me.Label334.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label334.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label334.Location = New System.Drawing.Point(52, 16)
        Me.Label334.Name = "Label334"
        Me.Label334.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label334.Size = New System.Drawing.Size(30, 17)
        Me.Label334.TabIndex = 0
        Me.Label334.Text = "Early"
        Me.Label334.UseCompatibleTextRendering = True
        '
        'Label335
        '
        Me.Label335.AutoSize = True
        Me.Label335.BackColor = System.Drawing.SystemColors.Control
        Me.Label335.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label335.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label335.Location = New System.Drawing.Point(88, 16)
        Me.Label335.Name = "Label335"
        Me.Label335.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label335.Size = New System.Drawing.Size(26, 17)
        Me.Label335.TabIndex = 1
        Me.Label335.Text = "Late"
        Me.Label335.UseCompatibleTextRendering = True
        '
        'chkCSTcdrACE
        '
        Me.chkCSTcdrACE.AutoSize = True
        Me.chkCSTcdrACE.BackColor = System.Drawing.SystemColors.Control
        Me.chkCSTcdrACE.Checked = True
        Me.chkCSTcdrACE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTcdrACE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrACE.Location = New System.Drawing.Point(61, 36)
        Me.chkCSTcdrACE.Name = "chkCSTcdrACE"
        Me.chkCSTcdrACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrACE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrACE.TabIndex = 3
        Me.chkCSTcdrACE.UseCompatibleTextRendering = True
        Me.chkCSTcdrACE.UseVisualStyleBackColor = True
        '
        'chkCSTcdrACL
        '
        Me.chkCSTcdrACL.AutoSize = True
        Me.chkCSTcdrACL.BackColor = System.Drawing.SystemColors.Control
        Me.chkCSTcdrACL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTcdrACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTcdrACL.Location = New System.Drawing.Point(93, 36)
        Me.chkCSTcdrACL.Name = "chkCSTcdrACL"
        Me.chkCSTcdrACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTcdrACL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTcdrACL.TabIndex = 4
        Me.chkCSTcdrACL.UseCompatibleTextRendering = True
        Me.chkCSTcdrACL.UseVisualStyleBackColor = True
        '
        'chkSPcdrESPE
        '
        Me.chkSPcdrESPE.AutoSize = True
        Me.chkSPcdrESPE.BackColor = System.Drawing.SystemColors.Control
        Me.chkSPcdrESPE.Checked = True
        Me.chkSPcdrESPE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSPcdrESPE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrESPE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrESPE.Location = New System.Drawing.Point(61, 56)
        Me.chkSPcdrESPE.Name = "chkSPcdrESPE"
        Me.chkSPcdrESPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPcdrESPE.Size = New System.Drawing.Size(15, 14)
        Me.chkSPcdrESPE.TabIndex = 6
        Me.chkSPcdrESPE.UseCompatibleTextRendering = True
        Me.chkSPcdrESPE.UseVisualStyleBackColor = True
        '
        'chkSPcdrESPL
        '
        Me.chkSPcdrESPL.AutoSize = True
        Me.chkSPcdrESPL.BackColor = System.Drawing.SystemColors.Control
        Me.chkSPcdrESPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPcdrESPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPcdrESPL.Location = New System.Drawing.Point(93, 56)
        Me.chkSPcdrESPL.Name = "chkSPcdrESPL"
        Me.chkSPcdrESPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPcdrESPL.Size = New System.Drawing.Size(15, 14)
        Me.chkSPcdrESPL.TabIndex = 7
        Me.chkSPcdrESPL.UseCompatibleTextRendering = True
        Me.chkSPcdrESPL.UseVisualStyleBackColor = True
        '
        'chkspcdrPE
        '
        Me.chkspcdrPE.AutoSize = True
        Me.chkspcdrPE.BackColor = System.Drawing.SystemColors.Control
        Me.chkspcdrPE.Checked = True
        Me.chkspcdrPE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkspcdrPE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkspcdrPE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkspcdrPE.Location = New System.Drawing.Point(61, 76)
        Me.chkspcdrPE.Name = "chkspcdrPE"
        Me.chkspcdrPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkspcdrPE.Size = New System.Drawing.Size(15, 14)
        Me.chkspcdrPE.TabIndex = 9
        Me.chkspcdrPE.UseCompatibleTextRendering = True
        Me.chkspcdrPE.UseVisualStyleBackColor = True
        '
        'chkspcdrPL
        '
        Me.chkspcdrPL.AutoSize = True
        Me.chkspcdrPL.BackColor = System.Drawing.SystemColors.Control
        Me.chkspcdrPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkspcdrPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkspcdrPL.Location = New System.Drawing.Point(93, 76)
        Me.chkspcdrPL.Name = "chkspcdrPL"
        Me.chkspcdrPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkspcdrPL.Size = New System.Drawing.Size(15, 14)
        Me.chkspcdrPL.TabIndex = 10
        Me.chkspcdrPL.UseCompatibleTextRendering = True
        Me.chkspcdrPL.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cboFilterOBS)
        Me.Frame1.Controls.Add(Me.cboOBSFilterOperation)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.txtfilterWBS)
        Me.Frame1.Controls.Add(Me.cboFilterCA)
        Me.Frame1.Controls.Add(Me.cboCAFilterOperation)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 93)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(515, 109)
        Me.Frame1.TabIndex = 6
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Filter"
        Me.Frame1.UseCompatibleTextRendering = True
        '
        'cboFilterOBS
        '
        Me.cboFilterOBS.BackColor = System.Drawing.SystemColors.Window
        Me.cboFilterOBS.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFilterOBS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFilterOBS.Location = New System.Drawing.Point(170, 73)
        Me.cboFilterOBS.Name = "cboFilterOBS"
        Me.cboFilterOBS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFilterOBS.Size = New System.Drawing.Size(339, 21)
        Me.cboFilterOBS.TabIndex = 7
        '
        'cboOBSFilterOperation
        '
        Me.cboOBSFilterOperation.BackColor = System.Drawing.SystemColors.Window
        Me.cboOBSFilterOperation.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboOBSFilterOperation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOBSFilterOperation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOBSFilterOperation.Location = New System.Drawing.Point(68, 72)
        Me.cboOBSFilterOperation.Name = "cboOBSFilterOperation"
        Me.cboOBSFilterOperation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboOBSFilterOperation.Size = New System.Drawing.Size(96, 21)
        Me.cboOBSFilterOperation.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 17)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "OBS Filter"
        Me.Label4.UseCompatibleTextRendering = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "CA Filter"
        Me.Label3.UseCompatibleTextRendering = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "WBS Filter"
        Me.Label2.UseCompatibleTextRendering = True
        '
        'txtfilterWBS
        '
        Me.txtfilterWBS.AcceptsReturn = True
        Me.txtfilterWBS.BackColor = System.Drawing.SystemColors.Window
        Me.txtfilterWBS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtfilterWBS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtfilterWBS.Location = New System.Drawing.Point(70, 20)
        Me.txtfilterWBS.MaxLength = 0
        Me.txtfilterWBS.Name = "txtfilterWBS"
        Me.txtfilterWBS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtfilterWBS.Size = New System.Drawing.Size(439, 20)
        Me.txtfilterWBS.TabIndex = 1
        '
        'cboFilterCA
        '
        Me.cboFilterCA.BackColor = System.Drawing.SystemColors.Window
        Me.cboFilterCA.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFilterCA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFilterCA.Location = New System.Drawing.Point(170, 46)
        Me.cboFilterCA.Name = "cboFilterCA"
        Me.cboFilterCA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFilterCA.Size = New System.Drawing.Size(339, 21)
        Me.cboFilterCA.TabIndex = 4
        '
        'cboCAFilterOperation
        '
        Me.cboCAFilterOperation.BackColor = System.Drawing.SystemColors.Window
        Me.cboCAFilterOperation.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCAFilterOperation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCAFilterOperation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCAFilterOperation.Location = New System.Drawing.Point(70, 44)
        Me.cboCAFilterOperation.Name = "cboCAFilterOperation"
        Me.cboCAFilterOperation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCAFilterOperation.Size = New System.Drawing.Size(94, 21)
        Me.cboCAFilterOperation.TabIndex = 3
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.Label310)
        Me.Frame8.Controls.Add(Me.Label311)
        Me.Frame8.Controls.Add(Me.Label312)
        Me.Frame8.Controls.Add(Me.Label313)
        Me.Frame8.Controls.Add(Me.Label314)
        Me.Frame8.Controls.Add(Me.txtTermSubstEAC)
        Me.Frame8.Controls.Add(Me.txtTermSubstSP)
        Me.Frame8.Controls.Add(Me.txtTermSubstP)
        Me.Frame8.Controls.Add(Me.txtTermSubstI)
        Me.Frame8.Controls.Add(Me.txtTermSubstFI)
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(310, 314)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(217, 153)
        Me.Frame8.TabIndex = 11
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Terminology Substitution"
        Me.Frame8.UseCompatibleTextRendering = True
        '
        'Label310
        '
        Me.Label310.AutoSize = True
        Me.Label310.BackColor = System.Drawing.SystemColors.Control
        Me.Label310.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label310.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label310.Location = New System.Drawing.Point(6, 22)
        Me.Label310.Name = "Label310"
        Me.Label310.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label310.Size = New System.Drawing.Size(46, 17)
        Me.Label310.TabIndex = 0
        Me.Label310.Text = "AC/ETC"
        Me.Label310.UseCompatibleTextRendering = True
        '
        'Label311
        '
        Me.Label311.AutoSize = True
        Me.Label311.BackColor = System.Drawing.SystemColors.Control
        Me.Label311.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label311.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label311.Location = New System.Drawing.Point(6, 48)
        Me.Label311.Name = "Label311"
        Me.Label311.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label311.Size = New System.Drawing.Size(27, 17)
        Me.Label311.TabIndex = 2
        Me.Label311.Text = "ESP"
        Me.Label311.UseCompatibleTextRendering = True
        '
        'Label312
        '
        Me.Label312.AutoSize = True
        Me.Label312.BackColor = System.Drawing.SystemColors.Control
        Me.Label312.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label312.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label312.Location = New System.Drawing.Point(6, 74)
        Me.Label312.Name = "Label312"
        Me.Label312.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label312.Size = New System.Drawing.Size(12, 17)
        Me.Label312.TabIndex = 4
        Me.Label312.Text = "P"
        Me.Label312.UseCompatibleTextRendering = True
        '
        'Label313
        '
        Me.Label313.AutoSize = True
        Me.Label313.BackColor = System.Drawing.SystemColors.Control
        Me.Label313.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label313.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label313.Location = New System.Drawing.Point(6, 100)
        Me.Label313.Name = "Label313"
        Me.Label313.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label313.Size = New System.Drawing.Size(7, 17)
        Me.Label313.TabIndex = 6
        Me.Label313.Text = "I"
        Me.Label313.UseCompatibleTextRendering = True
        '
        'Label314
        '
        Me.Label314.AutoSize = True
        Me.Label314.BackColor = System.Drawing.SystemColors.Control
        Me.Label314.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label314.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label314.Location = New System.Drawing.Point(6, 126)
        Me.Label314.Name = "Label314"
        Me.Label314.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label314.Size = New System.Drawing.Size(14, 17)
        Me.Label314.TabIndex = 8
        Me.Label314.Text = "FI"
        Me.Label314.UseCompatibleTextRendering = True
        '
        'txtTermSubstEAC
        '
        Me.txtTermSubstEAC.AcceptsReturn = True
        Me.txtTermSubstEAC.BackColor = System.Drawing.SystemColors.Window
        Me.txtTermSubstEAC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTermSubstEAC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTermSubstEAC.Location = New System.Drawing.Point(58, 19)
        Me.txtTermSubstEAC.MaxLength = 0
        Me.txtTermSubstEAC.Name = "txtTermSubstEAC"
        Me.txtTermSubstEAC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTermSubstEAC.Size = New System.Drawing.Size(153, 20)
        Me.txtTermSubstEAC.TabIndex = 1
        Me.txtTermSubstEAC.Text = "Expenditure"
        '
        'txtTermSubstSP
        '
        Me.txtTermSubstSP.AcceptsReturn = True
        Me.txtTermSubstSP.BackColor = System.Drawing.SystemColors.Window
        Me.txtTermSubstSP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTermSubstSP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTermSubstSP.Location = New System.Drawing.Point(58, 45)
        Me.txtTermSubstSP.MaxLength = 0
        Me.txtTermSubstSP.Name = "txtTermSubstSP"
        Me.txtTermSubstSP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTermSubstSP.Size = New System.Drawing.Size(153, 20)
        Me.txtTermSubstSP.TabIndex = 3
        Me.txtTermSubstSP.Text = "Revenue"
        '
        'txtTermSubstP
        '
        Me.txtTermSubstP.AcceptsReturn = True
        Me.txtTermSubstP.BackColor = System.Drawing.SystemColors.Window
        Me.txtTermSubstP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTermSubstP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTermSubstP.Location = New System.Drawing.Point(58, 71)
        Me.txtTermSubstP.MaxLength = 0
        Me.txtTermSubstP.Name = "txtTermSubstP"
        Me.txtTermSubstP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTermSubstP.Size = New System.Drawing.Size(153, 20)
        Me.txtTermSubstP.TabIndex = 5
        Me.txtTermSubstP.Text = "Cash Position"
        '
        'txtTermSubstI
        '
        Me.txtTermSubstI.AcceptsReturn = True
        Me.txtTermSubstI.BackColor = System.Drawing.SystemColors.Window
        Me.txtTermSubstI.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTermSubstI.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTermSubstI.Location = New System.Drawing.Point(58, 97)
        Me.txtTermSubstI.MaxLength = 0
        Me.txtTermSubstI.Name = "txtTermSubstI"
        Me.txtTermSubstI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTermSubstI.Size = New System.Drawing.Size(153, 20)
        Me.txtTermSubstI.TabIndex = 7
        Me.txtTermSubstI.Text = "Discount Rate"
        '
        'txtTermSubstFI
        '
        Me.txtTermSubstFI.AcceptsReturn = True
        Me.txtTermSubstFI.BackColor = System.Drawing.SystemColors.Window
        Me.txtTermSubstFI.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTermSubstFI.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTermSubstFI.Location = New System.Drawing.Point(58, 123)
        Me.txtTermSubstFI.MaxLength = 0
        Me.txtTermSubstFI.Name = "txtTermSubstFI"
        Me.txtTermSubstFI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTermSubstFI.Size = New System.Drawing.Size(153, 20)
        Me.txtTermSubstFI.TabIndex = 9
        Me.txtTermSubstFI.Text = "Finance Interest"
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.txtFinanceInterest)
        Me.Frame7.Controls.Add(Me.txtDiscountRate)
        Me.Frame7.Controls.Add(Me.Label459)
        Me.Frame7.Controls.Add(Me.Label460)
        Me.Frame7.Controls.Add(Me.Label431)
        Me.Frame7.Controls.Add(Me.cboPeriod)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(310, 208)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(217, 100)
        Me.Frame7.TabIndex = 10
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Variables"
        Me.Frame7.UseCompatibleTextRendering = True
        '
        'txtFinanceInterest
        '
        Me.txtFinanceInterest.AcceptsReturn = True
        Me.txtFinanceInterest.BackColor = System.Drawing.SystemColors.Window
        Me.txtFinanceInterest.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFinanceInterest.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFinanceInterest.Location = New System.Drawing.Point(120, 72)
        Me.txtFinanceInterest.MaxLength = 0
        Me.txtFinanceInterest.Name = "txtFinanceInterest"
        Me.txtFinanceInterest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFinanceInterest.Size = New System.Drawing.Size(91, 20)
        Me.txtFinanceInterest.TabIndex = 5
        Me.txtFinanceInterest.Text = "0"
        '
        'txtDiscountRate
        '
        Me.txtDiscountRate.AcceptsReturn = True
        Me.txtDiscountRate.BackColor = System.Drawing.SystemColors.Window
        Me.txtDiscountRate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDiscountRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDiscountRate.Location = New System.Drawing.Point(120, 46)
        Me.txtDiscountRate.MaxLength = 0
        Me.txtDiscountRate.Name = "txtDiscountRate"
        Me.txtDiscountRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDiscountRate.Size = New System.Drawing.Size(91, 20)
        Me.txtDiscountRate.TabIndex = 3
        Me.txtDiscountRate.Text = "0"
        '
        'Label459
        '
        Me.Label459.AutoSize = True
        Me.Label459.BackColor = System.Drawing.SystemColors.Control
        Me.Label459.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label459.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label459.Location = New System.Drawing.Point(6, 49)
        Me.Label459.Name = "Label459"
        Me.Label459.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label459.Size = New System.Drawing.Size(91, 17)
        Me.Label459.TabIndex = 2
        Me.Label459.Text = "I% Discount Rate"
        Me.Label459.UseCompatibleTextRendering = True
        '
        'Label460
        '
        Me.Label460.AutoSize = True
        Me.Label460.BackColor = System.Drawing.SystemColors.Control
        Me.Label460.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label460.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label460.Location = New System.Drawing.Point(6, 75)
        Me.Label460.Name = "Label460"
        Me.Label460.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label460.Size = New System.Drawing.Size(108, 17)
        Me.Label460.TabIndex = 4
        Me.Label460.Text = "FI% Finance Interest"
        Me.Label460.UseCompatibleTextRendering = True
        '
        'Label431
        '
        Me.Label431.AutoSize = True
        Me.Label431.BackColor = System.Drawing.SystemColors.Control
        Me.Label431.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label431.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label431.Location = New System.Drawing.Point(6, 22)
        Me.Label431.Name = "Label431"
        Me.Label431.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label431.Size = New System.Drawing.Size(74, 17)
        Me.Label431.TabIndex = 0
        Me.Label431.Text = "Report Period"
        Me.Label431.UseCompatibleTextRendering = True
        '
        'cboPeriod
        '
        Me.cboPeriod.BackColor = System.Drawing.SystemColors.Window
        Me.cboPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPeriod.Location = New System.Drawing.Point(118, 18)
        Me.cboPeriod.Name = "cboPeriod"
        Me.cboPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPeriod.Size = New System.Drawing.Size(93, 21)
        Me.cboPeriod.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(452, 473)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseCompatibleTextRendering = True
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(371, 473)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 12
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseCompatibleTextRendering = True
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'CboFiles
        '
        Me.CboFiles.BackColor = System.Drawing.SystemColors.Window
        Me.CboFiles.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboFiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboFiles.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboFiles.Location = New System.Drawing.Point(105, 12)
        Me.CboFiles.Name = "CboFiles"
        Me.CboFiles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboFiles.Size = New System.Drawing.Size(422, 21)
        Me.CboFiles.TabIndex = 1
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
        'Label475
        '
        Me.Label475.AutoSize = True
        Me.Label475.BackColor = System.Drawing.SystemColors.Control
        Me.Label475.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label475.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label475.Location = New System.Drawing.Point(12, 42)
        Me.Label475.Name = "Label475"
        Me.Label475.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label475.Size = New System.Drawing.Size(87, 17)
        Me.Label475.TabIndex = 2
        Me.Label475.Text = "Place Reports in"
        Me.Label475.UseCompatibleTextRendering = True
        '
        'cboDestFile
        '
        Me.cboDestFile.BackColor = System.Drawing.SystemColors.Window
        Me.cboDestFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDestFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDestFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDestFile.Location = New System.Drawing.Point(105, 39)
        Me.cboDestFile.Name = "cboDestFile"
        Me.cboDestFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDestFile.Size = New System.Drawing.Size(422, 21)
        Me.cboDestFile.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Project"
        Me.Label1.UseCompatibleTextRendering = True
        '
        'cboProject
        '
        Me.cboProject.Location = New System.Drawing.Point(105, 66)
        Me.cboProject.Name = "cboProject"
        Me.cboProject.Size = New System.Drawing.Size(422, 21)
        Me.cboProject.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(88, 187)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(26, 17)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Late"
        Me.Label7.UseCompatibleTextRendering = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(52, 187)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(30, 17)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Early"
        Me.Label8.UseCompatibleTextRendering = True
        '
        'frmInvestmentAnalysis
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(537, 504)
        Me.Controls.Add(Me.cboProject)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame8)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.CboFiles)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label475)
        Me.Controls.Add(Me.cboDestFile)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 15)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInvestmentAnalysis"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Investment Analysis"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame8.ResumeLayout(False)
        Me.Frame8.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
