Partial Friend Class ProjectManagementReports
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Frame44 = New System.Windows.Forms.GroupBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.Frame49 = New System.Windows.Forms.GroupBox
		Me.chkCSTcdrIEAC4E = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrIEAC4L = New System.Windows.Forms.CheckBox
		Me.chkSPcdrPctSPSVE = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrPctCompE = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrPctSpentEACL = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrPctSpentEACE = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrPctSpentBACE = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrPctCompL = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrPctSVE = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrPctCVL = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrPctCVE = New System.Windows.Forms.CheckBox
		Me.chkSPcdrPctSPVE = New System.Windows.Forms.CheckBox
		Me.chkSPcdrPctSPVL = New System.Windows.Forms.CheckBox
		Me.chkSPcdrPctPE = New System.Windows.Forms.CheckBox
		Me.chkSPcdrPctPL = New System.Windows.Forms.CheckBox
		Me.chkSPcdrPctPPE = New System.Windows.Forms.CheckBox
		Me.chkSPcdrPctSPSVL = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrPfactorE = New System.Windows.Forms.CheckBox
		Me.chkSPcdrPctPVarE = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrPfactorL = New System.Windows.Forms.CheckBox
		Me.chkSPcdrPctPVarL = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrIEAC1E = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrIEAC2E = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrIEAC3E = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrMEACE = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrBACdelta = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrSPvarPct = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrEACvarPct = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrBACvarpCT = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrSPvar = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrEACvar = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrBACvar = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrBAC2 = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrBAC = New System.Windows.Forms.CheckBox
		Me.chkSPcdrSP = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrPctPV = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrPctSVL = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrEAC = New System.Windows.Forms.CheckBox
		Me.chkSPcdrPctPPL = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrIEAC3L = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrIEAC2L = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrMEACL = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrIEAC1L = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrPctSpentBACL = New System.Windows.Forms.CheckBox
		Me.Label377 = New System.Windows.Forms.Label
		Me.Label378 = New System.Windows.Forms.Label
		Me.Label383 = New System.Windows.Forms.Label
		Me.Label385 = New System.Windows.Forms.Label
		Me.Label386 = New System.Windows.Forms.Label
		Me.Label387 = New System.Windows.Forms.Label
		Me.Label388 = New System.Windows.Forms.Label
		Me.Label389 = New System.Windows.Forms.Label
		Me.Label392 = New System.Windows.Forms.Label
		Me.Label393 = New System.Windows.Forms.Label
		Me.Frame50 = New System.Windows.Forms.GroupBox
		Me.chkWRKcdrPctSpentEACL = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrPctCompE = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrPctSpentEACE = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrPctSpentBACE = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrPctCompL = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrIEAC2E = New System.Windows.Forms.CheckBox
		Me.chkwrkcdrPfactorE = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrIEAC1E = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrIEAC3E = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrEAC = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrBACdelta = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrEACvarPct = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrEACvar = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrBACvarpCT = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrBACvar = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrBAC2 = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrBAC = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrMEACE = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrPctPV = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrPctSVE = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrPctSVL = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrPctCVE = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrPctCVL = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrIEAC2L = New System.Windows.Forms.CheckBox
		Me.chkwrkcdrPfactorL = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrIEAC1L = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrIEAC3L = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrMEACL = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrPctSpentBACL = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrIEAC4E = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrIEAC4L = New System.Windows.Forms.CheckBox
		Me.Label394 = New System.Windows.Forms.Label
		Me.Label395 = New System.Windows.Forms.Label
		Me.Frame51 = New System.Windows.Forms.GroupBox
		Me.chkQTYcdrIEAC4E = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrIEAC4L = New System.Windows.Forms.CheckBox
		Me.Label398 = New System.Windows.Forms.Label
		Me.Label399 = New System.Windows.Forms.Label
		Me.chkQTYcdrPctSpentEACL = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrPctCompE = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrPctSpentEACE = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrPctSpentBACE = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrPctCompL = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrPctPV = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrPctSVE = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrPctSVL = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrPctCVE = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrPctCVL = New System.Windows.Forms.CheckBox
		Me.chkqtycdrPfactorE = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrIEAC1E = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrIEAC2E = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrIEAC3E = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrEAC = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrBACdelta = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrEACvarPct = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrEACvar = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrBAC2 = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrBACvarPct = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrBACvar = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrBAC = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrMEACE = New System.Windows.Forms.CheckBox
		Me.chkqtycdrPfactorL = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrIEAC1L = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrIEAC2L = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrIEAC3L = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrMEACL = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrPctSpentBACL = New System.Windows.Forms.CheckBox
		Me.Label404 = New System.Windows.Forms.Label
		Me.Label43 = New System.Windows.Forms.Label
		Me.Label405 = New System.Windows.Forms.Label
		Me.Label415 = New System.Windows.Forms.Label
		Me.Label416 = New System.Windows.Forms.Label
		Me.Label417 = New System.Windows.Forms.Label
		Me.Label418 = New System.Windows.Forms.Label
		Me.Label419 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label45 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label47 = New System.Windows.Forms.Label
		Me.Label46 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label420 = New System.Windows.Forms.Label
		Me.Label44 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label421 = New System.Windows.Forms.Label
		Me.Label422 = New System.Windows.Forms.Label
		Me.Label329 = New System.Windows.Forms.Label
		Me.Label330 = New System.Windows.Forms.Label
		Me.Label331 = New System.Windows.Forms.Label
		Me.Label332 = New System.Windows.Forms.Label
		Me.Label333 = New System.Windows.Forms.Label
		Me.Frame45 = New System.Windows.Forms.GroupBox
		Me.chkSPcdrSPSVE = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrEVE = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrACL = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrACE = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrPV = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrEVL = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrMres = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrPCOM = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrPctVAC = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrACOM = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrVAC = New System.Windows.Forms.CheckBox
		Me.chkSPcdrPSP = New System.Windows.Forms.CheckBox
		Me.chkSPcdrESPL = New System.Windows.Forms.CheckBox
		Me.chkSPcdrESPE = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrSVE = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrSVL = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrCVE = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrCVL = New System.Windows.Forms.CheckBox
		Me.chkspcdrPE = New System.Windows.Forms.CheckBox
		Me.chkspcdrPL = New System.Windows.Forms.CheckBox
		Me.chkspcdrPPE = New System.Windows.Forms.CheckBox
		Me.chkSPcdrSPSVL = New System.Windows.Forms.CheckBox
		Me.chkSPcdrPVARE = New System.Windows.Forms.CheckBox
		Me.chkSPcdrPVARL = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrSPIE = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrSPIL = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrCPIE = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrCPIL = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrSRIE = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrSRIL = New System.Windows.Forms.CheckBox
		Me.chkSPcdrSPSPIE = New System.Windows.Forms.CheckBox
		Me.chkSPcdrSPSPIL = New System.Windows.Forms.CheckBox
		Me.chkSPcdrPPIE = New System.Windows.Forms.CheckBox
		Me.chkSPcdrPPIL = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrTCPIBACE = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrBACorig = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrAV = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrRMR3E = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrSCOM_E = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrTCPIEACE = New System.Windows.Forms.CheckBox
		Me.chkspcdrPPL = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrTCPIBACL = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrRMR3L = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrSCOM_L = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrTCPIEACL = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrSPVE = New System.Windows.Forms.CheckBox
		Me.chkCSTcdrSPVL = New System.Windows.Forms.CheckBox
		Me.Label334 = New System.Windows.Forms.Label
		Me.Label335 = New System.Windows.Forms.Label
		Me.Label340 = New System.Windows.Forms.Label
		Me.Label345 = New System.Windows.Forms.Label
		Me.Label346 = New System.Windows.Forms.Label
		Me.Label347 = New System.Windows.Forms.Label
		Me.Label349 = New System.Windows.Forms.Label
		Me.Frame46 = New System.Windows.Forms.GroupBox
		Me.chkWRKcdrSPVE = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrSPVL = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrACL = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrEVE = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrACE = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrPCOM = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrACOM = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrPctVAC = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrVAC = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrPV = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrEVL = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrSVE = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrSVL = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrCVE = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrCVL = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrSPIE = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrSPIL = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrCPIE = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrCPIL = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrBACorig = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrAV = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrSCOM_E = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrTCPIEACE = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrTCPIBACE = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrTCPIBACL = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrSCOM_L = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrTCPIEACL = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrSRIL = New System.Windows.Forms.CheckBox
		Me.chkWRKcdrSRIE = New System.Windows.Forms.CheckBox
		Me.Label351 = New System.Windows.Forms.Label
		Me.Label352 = New System.Windows.Forms.Label
		Me.Frame47 = New System.Windows.Forms.GroupBox
		Me.chkQTYcdrSPVE = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrSPVL = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrACL = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrEVE = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrACE = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrPCOM = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrPctVAC = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrACOM = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrPV = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrVAC = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrEVL = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrSVE = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrSVL = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrCVE = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrCVL = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrSPIE = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrSPIL = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrCPIE = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrCPIL = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrBACorig = New System.Windows.Forms.CheckBox
		Me.chkQtycdrAV = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrSCOM_E = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrTCPIEACE = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrTCPIBACE = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrTCPIBACL = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrSCOM_L = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrTCPIEACL = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrSRIL = New System.Windows.Forms.CheckBox
		Me.chkQTYcdrSRIE = New System.Windows.Forms.CheckBox
		Me.Label355 = New System.Windows.Forms.Label
		Me.Label356 = New System.Windows.Forms.Label
		Me.Label362 = New System.Windows.Forms.Label
		Me.Label363 = New System.Windows.Forms.Label
		Me.Label364 = New System.Windows.Forms.Label
		Me.Label367 = New System.Windows.Forms.Label
		Me.Label368 = New System.Windows.Forms.Label
		Me.Label369 = New System.Windows.Forms.Label
		Me.Label370 = New System.Windows.Forms.Label
		Me.Label371 = New System.Windows.Forms.Label
		Me.Label473 = New System.Windows.Forms.Label
		Me.CmdReportOptions = New System.Windows.Forms.Button
		Me.Label20 = New System.Windows.Forms.Label
		Me.CboFiles = New System.Windows.Forms.ComboBox
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cboDestFile = New System.Windows.Forms.ComboBox
		Me.Label36 = New System.Windows.Forms.Label
		Me.TabControl1 = New System.Windows.Forms.TabControl
		Me.TabPage1 = New System.Windows.Forms.TabPage
		Me.EnableCMR = New System.Windows.Forms.CheckBox
		Me.GroupBox3 = New System.Windows.Forms.GroupBox
		Me.IncludeUnits = New System.Windows.Forms.CheckBox
		Me.includeProject = New System.Windows.Forms.CheckBox
		Me.includeWBS = New System.Windows.Forms.CheckBox
		Me.IncludeResources = New System.Windows.Forms.CheckBox
		Me.IncludeOBS = New System.Windows.Forms.CheckBox
		Me.includeUser2 = New System.Windows.Forms.CheckBox
		Me.includeStage = New System.Windows.Forms.CheckBox
		Me.IncludeCA = New System.Windows.Forms.CheckBox
		Me.includeUser1 = New System.Windows.Forms.CheckBox
		Me.includeArea = New System.Windows.Forms.CheckBox
		Me.ChkDates = New System.Windows.Forms.CheckBox
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.Grouping4 = New System.Windows.Forms.ComboBox
		Me.Grouping3 = New System.Windows.Forms.ComboBox
		Me.Grouping2 = New System.Windows.Forms.ComboBox
		Me.Grouping1 = New System.Windows.Forms.ComboBox
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.chkRemaining = New System.Windows.Forms.CheckBox
		Me.chkPreviousPeriod = New System.Windows.Forms.CheckBox
		Me.chkAtCompletion = New System.Windows.Forms.CheckBox
		Me.chkAtStatus = New System.Windows.Forms.CheckBox
		Me.chkToStatus = New System.Windows.Forms.CheckBox
		Me.TabPage2 = New System.Windows.Forms.TabPage
		Me.EnableCommitmentsReport = New System.Windows.Forms.CheckBox
		Me.GroupBox5 = New System.Windows.Forms.GroupBox
		Me.EnableCommitmentsGraph = New System.Windows.Forms.CheckBox
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label19 = New System.Windows.Forms.Label
		Me.Label21 = New System.Windows.Forms.Label
		Me.chkCSTcomGrACOM = New System.Windows.Forms.CheckBox
		Me.chkCSTcomGrPCOM = New System.Windows.Forms.CheckBox
		Me.chkCSTcomGrSCOM_L = New System.Windows.Forms.CheckBox
		Me.chkCSTcomGrSCOM_E = New System.Windows.Forms.CheckBox
		Me.Label22 = New System.Windows.Forms.Label
		Me.Label23 = New System.Windows.Forms.Label
		Me.TabPage3 = New System.Windows.Forms.TabPage
		Me.GroupBox4 = New System.Windows.Forms.GroupBox
		Me.MetricsTotals = New System.Windows.Forms.CheckBox
		Me.MetricsPercent = New System.Windows.Forms.CheckBox
		Me.EnableMetricsReport = New System.Windows.Forms.CheckBox
		Me.MetricQty = New System.Windows.Forms.CheckBox
		Me.MetricType = New System.Windows.Forms.ComboBox
		Me.MetricWork = New System.Windows.Forms.CheckBox
		Me.Label13 = New System.Windows.Forms.Label
		Me.MetricCost = New System.Windows.Forms.CheckBox
		Me.Label14 = New System.Windows.Forms.Label
		Me.MetricColField = New System.Windows.Forms.ComboBox
		Me.Label15 = New System.Windows.Forms.Label
		Me.MetricRowField = New System.Windows.Forms.ComboBox
		Me.TabPage4 = New System.Windows.Forms.TabPage
		Me.Label40 = New System.Windows.Forms.Label
		Me.Label38 = New System.Windows.Forms.Label
		Me.Label41 = New System.Windows.Forms.Label
		Me.Label37 = New System.Windows.Forms.Label
		Me.Label42 = New System.Windows.Forms.Label
		Me.Label39 = New System.Windows.Forms.Label
		Me.Label29 = New System.Windows.Forms.Label
		Me.Label32 = New System.Windows.Forms.Label
		Me.EnableManagementReserveGraph = New System.Windows.Forms.CheckBox
		Me.Label35 = New System.Windows.Forms.Label
		Me.Label28 = New System.Windows.Forms.Label
		Me.Label24 = New System.Windows.Forms.Label
		Me.Label27 = New System.Windows.Forms.Label
		Me.Label25 = New System.Windows.Forms.Label
		Me.Label30 = New System.Windows.Forms.Label
		Me.cstmrEV_E = New System.Windows.Forms.CheckBox
		Me.Label34 = New System.Windows.Forms.Label
		Me.cstmrPV = New System.Windows.Forms.CheckBox
		Me.Label33 = New System.Windows.Forms.Label
		Me.cstmrAC_E = New System.Windows.Forms.CheckBox
		Me.Label31 = New System.Windows.Forms.Label
		Me.cstmrBACRMR3_E = New System.Windows.Forms.CheckBox
		Me.Label26 = New System.Windows.Forms.Label
		Me.cstmrCV_E = New System.Windows.Forms.CheckBox
		Me.cstmrRMR3_L = New System.Windows.Forms.CheckBox
		Me.cstmrVR = New System.Windows.Forms.CheckBox
		Me.cstmrEAC = New System.Windows.Forms.CheckBox
		Me.cstmrNV = New System.Windows.Forms.CheckBox
		Me.cstmrBAC = New System.Windows.Forms.CheckBox
		Me.cstmrCV_L = New System.Windows.Forms.CheckBox
		Me.cstmrRMR3_E = New System.Windows.Forms.CheckBox
		Me.cstmrAC_L = New System.Windows.Forms.CheckBox
		Me.cstmrAV = New System.Windows.Forms.CheckBox
		Me.cstmrMGR = New System.Windows.Forms.CheckBox
		Me.cstmrBACRMR1 = New System.Windows.Forms.CheckBox
		Me.cstmrRMR2 = New System.Windows.Forms.CheckBox
		Me.cstmrBACRMR2 = New System.Windows.Forms.CheckBox
		Me.cstmrRMR1 = New System.Windows.Forms.CheckBox
		Me.cstmrBACRMR3_L = New System.Windows.Forms.CheckBox
		Me.cstmrEV_L = New System.Windows.Forms.CheckBox
		Me.TabPage5 = New System.Windows.Forms.TabPage
		Me.GroupBox6 = New System.Windows.Forms.GroupBox
		Me.Label48 = New System.Windows.Forms.Label
		Me.VarGrouping1 = New System.Windows.Forms.ComboBox
		Me.VarIncludeProject = New System.Windows.Forms.CheckBox
		Me.VarIncludeDates = New System.Windows.Forms.CheckBox
		Me.VarIncludeUnits = New System.Windows.Forms.CheckBox
		Me.VarIncludeArea = New System.Windows.Forms.CheckBox
		Me.VarIncludeUser1 = New System.Windows.Forms.CheckBox
		Me.VarIncludeWBS = New System.Windows.Forms.CheckBox
		Me.VarIncludeCA = New System.Windows.Forms.CheckBox
		Me.VarIncldueResources = New System.Windows.Forms.CheckBox
		Me.VarIncludeStage = New System.Windows.Forms.CheckBox
		Me.VarIncludeOBS = New System.Windows.Forms.CheckBox
		Me.VarIncludeUser2 = New System.Windows.Forms.CheckBox
		Me.EnableVariationReport = New System.Windows.Forms.CheckBox
		Me.TabPage6 = New System.Windows.Forms.TabPage
		Me.Group15 = New System.Windows.Forms.GroupBox
		Me.GroupBox10 = New System.Windows.Forms.GroupBox
		Me.chkXXXpvrOBS = New System.Windows.Forms.CheckBox
		Me.chkXXXpvrCA = New System.Windows.Forms.CheckBox
		Me.chkXXXpvrWBS = New System.Windows.Forms.CheckBox
		Me.chkXXXpvrResource = New System.Windows.Forms.CheckBox
		Me.chkXXXpvrStage = New System.Windows.Forms.CheckBox
		Me.chkXXXpvrArea = New System.Windows.Forms.CheckBox
		Me.chkXXXpvrUser2 = New System.Windows.Forms.CheckBox
		Me.chkXXXpvrUser1 = New System.Windows.Forms.CheckBox
		Me.chkXXXpvrSumary = New System.Windows.Forms.CheckBox
		Me.chkXXXpvrLevel = New System.Windows.Forms.CheckBox
		Me.chkXXXpvrUID = New System.Windows.Forms.CheckBox
		Me.chkXXXpvrProject = New System.Windows.Forms.CheckBox
		Me.GroupBox9 = New System.Windows.Forms.GroupBox
		Me.PCHgrouping4 = New System.Windows.Forms.ComboBox
		Me.PCHgrouping1 = New System.Windows.Forms.ComboBox
		Me.PCHgrouping2 = New System.Windows.Forms.ComboBox
		Me.PCHgrouping3 = New System.Windows.Forms.ComboBox
		Me.GroupBox8 = New System.Windows.Forms.GroupBox
		Me.PVRlastSheet = New System.Windows.Forms.ComboBox
		Me.GroupBox7 = New System.Windows.Forms.GroupBox
		Me.chkCSTpvrSP = New System.Windows.Forms.CheckBox
		Me.chkCSTpvrEnabled = New System.Windows.Forms.CheckBox
		Me.chkWRKpvrEnabled = New System.Windows.Forms.CheckBox
		Me.chkQTYpvrEnabled = New System.Windows.Forms.CheckBox
		Me.EnableProjectVariation = New System.Windows.Forms.CheckBox
		Me.TabPage7 = New System.Windows.Forms.TabPage
		Me.EscalationHistBox = New System.Windows.Forms.GroupBox
		Me.EnableEscalationHist = New System.Windows.Forms.CheckBox
		Me.EscalationSCurveBox = New System.Windows.Forms.GroupBox
		Me.EnableEscalationSCurve = New System.Windows.Forms.CheckBox
		Me.EscalationReportBox = New System.Windows.Forms.GroupBox
		Me.EscalationSummary = New System.Windows.Forms.CheckBox
		Me.EnableEscalation = New System.Windows.Forms.CheckBox
		Me.CreateEscalation = New System.Windows.Forms.Button
		Me.CmdPeriod = New System.Windows.Forms.Button
		Me.Frame44.SuspendLayout()
		Me.Frame49.SuspendLayout()
		Me.Frame50.SuspendLayout()
		Me.Frame51.SuspendLayout()
		Me.Frame45.SuspendLayout()
		Me.Frame46.SuspendLayout()
		Me.Frame47.SuspendLayout()
		Me.TabControl1.SuspendLayout()
		Me.TabPage1.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.TabPage2.SuspendLayout()
		Me.GroupBox5.SuspendLayout()
		Me.TabPage3.SuspendLayout()
		Me.GroupBox4.SuspendLayout()
		Me.TabPage4.SuspendLayout()
		Me.TabPage5.SuspendLayout()
		Me.GroupBox6.SuspendLayout()
		Me.TabPage6.SuspendLayout()
		Me.Group15.SuspendLayout()
		Me.GroupBox10.SuspendLayout()
		Me.GroupBox9.SuspendLayout()
		Me.GroupBox8.SuspendLayout()
		Me.GroupBox7.SuspendLayout()
		Me.TabPage7.SuspendLayout()
		Me.EscalationHistBox.SuspendLayout()
		Me.EscalationSCurveBox.SuspendLayout()
		Me.EscalationReportBox.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame44
		'
		Me.Frame44.BackColor = System.Drawing.Color.Transparent
		Me.Frame44.Controls.Add(Me.Label3)
		Me.Frame44.Controls.Add(Me.Frame49)
		Me.Frame44.Controls.Add(Me.Label383)
		Me.Frame44.Controls.Add(Me.Label385)
		Me.Frame44.Controls.Add(Me.Label386)
		Me.Frame44.Controls.Add(Me.Label387)
		Me.Frame44.Controls.Add(Me.Label388)
		Me.Frame44.Controls.Add(Me.Label389)
		Me.Frame44.Controls.Add(Me.Label392)
		Me.Frame44.Controls.Add(Me.Label393)
		Me.Frame44.Controls.Add(Me.Frame50)
		Me.Frame44.Controls.Add(Me.Frame51)
		Me.Frame44.Controls.Add(Me.Label404)
		Me.Frame44.Controls.Add(Me.Label43)
		Me.Frame44.Controls.Add(Me.Label405)
		Me.Frame44.Controls.Add(Me.Label415)
		Me.Frame44.Controls.Add(Me.Label416)
		Me.Frame44.Controls.Add(Me.Label417)
		Me.Frame44.Controls.Add(Me.Label418)
		Me.Frame44.Controls.Add(Me.Label419)
		Me.Frame44.Controls.Add(Me.Label7)
		Me.Frame44.Controls.Add(Me.Label11)
		Me.Frame44.Controls.Add(Me.Label9)
		Me.Frame44.Controls.Add(Me.Label5)
		Me.Frame44.Controls.Add(Me.Label1)
		Me.Frame44.Controls.Add(Me.Label2)
		Me.Frame44.Controls.Add(Me.Label45)
		Me.Frame44.Controls.Add(Me.Label6)
		Me.Frame44.Controls.Add(Me.Label47)
		Me.Frame44.Controls.Add(Me.Label46)
		Me.Frame44.Controls.Add(Me.Label17)
		Me.Frame44.Controls.Add(Me.Label16)
		Me.Frame44.Controls.Add(Me.Label12)
		Me.Frame44.Controls.Add(Me.Label10)
		Me.Frame44.Controls.Add(Me.Label8)
		Me.Frame44.Controls.Add(Me.Label420)
		Me.Frame44.Controls.Add(Me.Label44)
		Me.Frame44.Controls.Add(Me.Label4)
		Me.Frame44.Controls.Add(Me.Label421)
		Me.Frame44.Controls.Add(Me.Label422)
		Me.Frame44.Controls.Add(Me.Label329)
		Me.Frame44.Controls.Add(Me.Label330)
		Me.Frame44.Controls.Add(Me.Label331)
		Me.Frame44.Controls.Add(Me.Label332)
		Me.Frame44.Controls.Add(Me.Label333)
		Me.Frame44.Controls.Add(Me.Frame45)
		Me.Frame44.Controls.Add(Me.Label340)
		Me.Frame44.Controls.Add(Me.Label345)
		Me.Frame44.Controls.Add(Me.Label346)
		Me.Frame44.Controls.Add(Me.Label347)
		Me.Frame44.Controls.Add(Me.Label349)
		Me.Frame44.Controls.Add(Me.Frame46)
		Me.Frame44.Controls.Add(Me.Frame47)
		Me.Frame44.Controls.Add(Me.Label362)
		Me.Frame44.Controls.Add(Me.Label363)
		Me.Frame44.Controls.Add(Me.Label364)
		Me.Frame44.Controls.Add(Me.Label367)
		Me.Frame44.Controls.Add(Me.Label368)
		Me.Frame44.Controls.Add(Me.Label369)
		Me.Frame44.Controls.Add(Me.Label370)
		Me.Frame44.Controls.Add(Me.Label371)
		Me.Frame44.Controls.Add(Me.Label473)
		Me.Frame44.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame44.Location = New System.Drawing.Point(6, 29)
		Me.Frame44.Name = "Frame44"
		Me.Frame44.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame44.Size = New System.Drawing.Size(730, 625)
		Me.Frame44.TabIndex = 1
		Me.Frame44.TabStop = False
		Me.Frame44.Text = "Report Fields"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(370, 355)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(44, 17)
		Me.Label3.TabIndex = 41
		Me.Label3.Text = "IEAC(4)"
		Me.Label3.UseCompatibleTextRendering = True
		'
		'Frame49
		'
		Me.Frame49.BackColor = System.Drawing.Color.Transparent
		Me.Frame49.Controls.Add(Me.chkCSTcdrIEAC4E)
		Me.Frame49.Controls.Add(Me.chkCSTcdrIEAC4L)
		Me.Frame49.Controls.Add(Me.chkSPcdrPctSPSVE)
		Me.Frame49.Controls.Add(Me.chkCSTcdrPctCompE)
		Me.Frame49.Controls.Add(Me.chkCSTcdrPctSpentEACL)
		Me.Frame49.Controls.Add(Me.chkCSTcdrPctSpentEACE)
		Me.Frame49.Controls.Add(Me.chkCSTcdrPctSpentBACE)
		Me.Frame49.Controls.Add(Me.chkCSTcdrPctCompL)
		Me.Frame49.Controls.Add(Me.chkCSTcdrPctSVE)
		Me.Frame49.Controls.Add(Me.chkCSTcdrPctCVL)
		Me.Frame49.Controls.Add(Me.chkCSTcdrPctCVE)
		Me.Frame49.Controls.Add(Me.chkSPcdrPctSPVE)
		Me.Frame49.Controls.Add(Me.chkSPcdrPctSPVL)
		Me.Frame49.Controls.Add(Me.chkSPcdrPctPE)
		Me.Frame49.Controls.Add(Me.chkSPcdrPctPL)
		Me.Frame49.Controls.Add(Me.chkSPcdrPctPPE)
		Me.Frame49.Controls.Add(Me.chkSPcdrPctSPSVL)
		Me.Frame49.Controls.Add(Me.chkCSTcdrPfactorE)
		Me.Frame49.Controls.Add(Me.chkSPcdrPctPVarE)
		Me.Frame49.Controls.Add(Me.chkCSTcdrPfactorL)
		Me.Frame49.Controls.Add(Me.chkSPcdrPctPVarL)
		Me.Frame49.Controls.Add(Me.chkCSTcdrIEAC1E)
		Me.Frame49.Controls.Add(Me.chkCSTcdrIEAC2E)
		Me.Frame49.Controls.Add(Me.chkCSTcdrIEAC3E)
		Me.Frame49.Controls.Add(Me.chkCSTcdrMEACE)
		Me.Frame49.Controls.Add(Me.chkCSTcdrBACdelta)
		Me.Frame49.Controls.Add(Me.chkCSTcdrSPvarPct)
		Me.Frame49.Controls.Add(Me.chkCSTcdrEACvarPct)
		Me.Frame49.Controls.Add(Me.chkCSTcdrBACvarpCT)
		Me.Frame49.Controls.Add(Me.chkCSTcdrSPvar)
		Me.Frame49.Controls.Add(Me.chkCSTcdrEACvar)
		Me.Frame49.Controls.Add(Me.chkCSTcdrBACvar)
		Me.Frame49.Controls.Add(Me.chkCSTcdrBAC2)
		Me.Frame49.Controls.Add(Me.chkCSTcdrBAC)
		Me.Frame49.Controls.Add(Me.chkSPcdrSP)
		Me.Frame49.Controls.Add(Me.chkCSTcdrPctPV)
		Me.Frame49.Controls.Add(Me.chkCSTcdrPctSVL)
		Me.Frame49.Controls.Add(Me.chkCSTcdrEAC)
		Me.Frame49.Controls.Add(Me.chkSPcdrPctPPL)
		Me.Frame49.Controls.Add(Me.chkCSTcdrIEAC3L)
		Me.Frame49.Controls.Add(Me.chkCSTcdrIEAC2L)
		Me.Frame49.Controls.Add(Me.chkCSTcdrMEACL)
		Me.Frame49.Controls.Add(Me.chkCSTcdrIEAC1L)
		Me.Frame49.Controls.Add(Me.chkCSTcdrPctSpentBACL)
		Me.Frame49.Controls.Add(Me.Label377)
		Me.Frame49.Controls.Add(Me.Label378)
		Me.Frame49.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame49.Location = New System.Drawing.Point(469, 19)
		Me.Frame49.Name = "Frame49"
		Me.Frame49.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame49.Size = New System.Drawing.Size(78, 601)
		Me.Frame49.TabIndex = 52
		Me.Frame49.TabStop = False
		Me.Frame49.Text = "Cost"
		Me.Frame49.UseCompatibleTextRendering = True
		'
		'chkCSTcdrIEAC4E
		'
		Me.chkCSTcdrIEAC4E.AutoSize = True
		Me.chkCSTcdrIEAC4E.BackColor = System.Drawing.Color.Transparent
		Me.chkCSTcdrIEAC4E.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTcdrIEAC4E.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTcdrIEAC4E.Location = New System.Drawing.Point(13, 336)
		Me.chkCSTcdrIEAC4E.Name = "chkCSTcdrIEAC4E"
		Me.chkCSTcdrIEAC4E.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTcdrIEAC4E.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTcdrIEAC4E.TabIndex = 29
		Me.chkCSTcdrIEAC4E.UseCompatibleTextRendering = True
		Me.chkCSTcdrIEAC4E.UseVisualStyleBackColor = True
		'
		'chkCSTcdrIEAC4L
		'
		Me.chkCSTcdrIEAC4L.AutoSize = True
		Me.chkCSTcdrIEAC4L.BackColor = System.Drawing.Color.Transparent
		Me.chkCSTcdrIEAC4L.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTcdrIEAC4L.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTcdrIEAC4L.Location = New System.Drawing.Point(50, 336)
		Me.chkCSTcdrIEAC4L.Name = "chkCSTcdrIEAC4L"
		Me.chkCSTcdrIEAC4L.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTcdrIEAC4L.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTcdrIEAC4L.TabIndex = 30
		Me.chkCSTcdrIEAC4L.UseCompatibleTextRendering = True
		Me.chkCSTcdrIEAC4L.UseVisualStyleBackColor = True
		'
		'chkSPcdrPctSPSVE
		'
		Me.chkSPcdrPctSPSVE.AutoSize = True
		Me.chkSPcdrPctSPSVE.BackColor = System.Drawing.Color.Transparent
		Me.chkSPcdrPctSPSVE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSPcdrPctSPSVE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSPcdrPctSPSVE.Location = New System.Drawing.Point(13, 216)
		Me.chkSPcdrPctSPSVE.Name = "chkSPcdrPctSPSVE"
		Me.chkSPcdrPctSPSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSPcdrPctSPSVE.Size = New System.Drawing.Size(15, 14)
		Me.chkSPcdrPctSPSVE.TabIndex = 19
		Me.chkSPcdrPctSPSVE.UseCompatibleTextRendering = True
		Me.chkSPcdrPctSPSVE.UseVisualStyleBackColor = True
		'
		'chkCSTcdrPctCompE
		'
		Me.chkCSTcdrPctCompE.AutoSize = True
		Me.chkCSTcdrPctCompE.BackColor = System.Drawing.Color.Transparent
		Me.chkCSTcdrPctCompE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTcdrPctCompE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTcdrPctCompE.Location = New System.Drawing.Point(13, 36)
		Me.chkCSTcdrPctCompE.Name = "chkCSTcdrPctCompE"
		Me.chkCSTcdrPctCompE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTcdrPctCompE.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTcdrPctCompE.TabIndex = 2
		Me.chkCSTcdrPctCompE.UseCompatibleTextRendering = True
		Me.chkCSTcdrPctCompE.UseVisualStyleBackColor = True
		'
		'chkCSTcdrPctSpentEACL
		'
		Me.chkCSTcdrPctSpentEACL.AutoSize = True
		Me.chkCSTcdrPctSpentEACL.BackColor = System.Drawing.Color.Transparent
		Me.chkCSTcdrPctSpentEACL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTcdrPctSpentEACL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTcdrPctSpentEACL.Location = New System.Drawing.Point(50, 76)
		Me.chkCSTcdrPctSpentEACL.Name = "chkCSTcdrPctSpentEACL"
		Me.chkCSTcdrPctSpentEACL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTcdrPctSpentEACL.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTcdrPctSpentEACL.TabIndex = 7
		Me.chkCSTcdrPctSpentEACL.UseCompatibleTextRendering = True
		Me.chkCSTcdrPctSpentEACL.UseVisualStyleBackColor = True
		'
		'chkCSTcdrPctSpentEACE
		'
		Me.chkCSTcdrPctSpentEACE.AutoSize = True
		Me.chkCSTcdrPctSpentEACE.BackColor = System.Drawing.Color.Transparent
		Me.chkCSTcdrPctSpentEACE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTcdrPctSpentEACE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTcdrPctSpentEACE.Location = New System.Drawing.Point(13, 76)
		Me.chkCSTcdrPctSpentEACE.Name = "chkCSTcdrPctSpentEACE"
		Me.chkCSTcdrPctSpentEACE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTcdrPctSpentEACE.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTcdrPctSpentEACE.TabIndex = 6
		Me.chkCSTcdrPctSpentEACE.UseCompatibleTextRendering = True
		Me.chkCSTcdrPctSpentEACE.UseVisualStyleBackColor = True
		'
		'chkCSTcdrPctSpentBACE
		'
		Me.chkCSTcdrPctSpentBACE.AutoSize = True
		Me.chkCSTcdrPctSpentBACE.BackColor = System.Drawing.Color.Transparent
		Me.chkCSTcdrPctSpentBACE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTcdrPctSpentBACE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTcdrPctSpentBACE.Location = New System.Drawing.Point(13, 56)
		Me.chkCSTcdrPctSpentBACE.Name = "chkCSTcdrPctSpentBACE"
		Me.chkCSTcdrPctSpentBACE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTcdrPctSpentBACE.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTcdrPctSpentBACE.TabIndex = 4
		Me.chkCSTcdrPctSpentBACE.UseCompatibleTextRendering = True
		Me.chkCSTcdrPctSpentBACE.UseVisualStyleBackColor = True
		'
		'chkCSTcdrPctCompL
		'
		Me.chkCSTcdrPctCompL.AutoSize = True
		Me.chkCSTcdrPctCompL.BackColor = System.Drawing.Color.Transparent
		Me.chkCSTcdrPctCompL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTcdrPctCompL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTcdrPctCompL.Location = New System.Drawing.Point(50, 36)
		Me.chkCSTcdrPctCompL.Name = "chkCSTcdrPctCompL"
		Me.chkCSTcdrPctCompL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTcdrPctCompL.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTcdrPctCompL.TabIndex = 3
		Me.chkCSTcdrPctCompL.UseCompatibleTextRendering = True
		Me.chkCSTcdrPctCompL.UseVisualStyleBackColor = True
		'
		'chkCSTcdrPctSVE
		'
		Me.chkCSTcdrPctSVE.AutoSize = True
		Me.chkCSTcdrPctSVE.BackColor = System.Drawing.Color.Transparent
		Me.chkCSTcdrPctSVE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTcdrPctSVE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTcdrPctSVE.Location = New System.Drawing.Point(13, 116)
		Me.chkCSTcdrPctSVE.Name = "chkCSTcdrPctSVE"
		Me.chkCSTcdrPctSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTcdrPctSVE.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTcdrPctSVE.TabIndex = 9
		Me.chkCSTcdrPctSVE.UseCompatibleTextRendering = True
		Me.chkCSTcdrPctSVE.UseVisualStyleBackColor = True
		'
		'chkCSTcdrPctCVL
		'
		Me.chkCSTcdrPctCVL.AutoSize = True
		Me.chkCSTcdrPctCVL.BackColor = System.Drawing.Color.Transparent
		Me.chkCSTcdrPctCVL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTcdrPctCVL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTcdrPctCVL.Location = New System.Drawing.Point(50, 136)
		Me.chkCSTcdrPctCVL.Name = "chkCSTcdrPctCVL"
		Me.chkCSTcdrPctCVL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTcdrPctCVL.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTcdrPctCVL.TabIndex = 12
		Me.chkCSTcdrPctCVL.UseCompatibleTextRendering = True
		Me.chkCSTcdrPctCVL.UseVisualStyleBackColor = True
		'
		'chkCSTcdrPctCVE
		'
		Me.chkCSTcdrPctCVE.AutoSize = True
		Me.chkCSTcdrPctCVE.BackColor = System.Drawing.Color.Transparent
		Me.chkCSTcdrPctCVE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTcdrPctCVE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTcdrPctCVE.Location = New System.Drawing.Point(13, 136)
		Me.chkCSTcdrPctCVE.Name = "chkCSTcdrPctCVE"
		Me.chkCSTcdrPctCVE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTcdrPctCVE.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTcdrPctCVE.TabIndex = 11
		Me.chkCSTcdrPctCVE.UseCompatibleTextRendering = True
		Me.chkCSTcdrPctCVE.UseVisualStyleBackColor = True
		'
		'chkSPcdrPctSPVE
		'
		Me.chkSPcdrPctSPVE.AutoSize = True
		Me.chkSPcdrPctSPVE.BackColor = System.Drawing.Color.Transparent
		Me.chkSPcdrPctSPVE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSPcdrPctSPVE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSPcdrPctSPVE.Location = New System.Drawing.Point(13, 156)
		Me.chkSPcdrPctSPVE.Name = "chkSPcdrPctSPVE"
		Me.chkSPcdrPctSPVE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSPcdrPctSPVE.Size = New System.Drawing.Size(15, 14)
		Me.chkSPcdrPctSPVE.TabIndex = 13
		Me.chkSPcdrPctSPVE.UseCompatibleTextRendering = True
		Me.chkSPcdrPctSPVE.UseVisualStyleBackColor = True
		'
		'chkSPcdrPctSPVL
		'
		Me.chkSPcdrPctSPVL.AutoSize = True
		Me.chkSPcdrPctSPVL.BackColor = System.Drawing.Color.Transparent
		Me.chkSPcdrPctSPVL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSPcdrPctSPVL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSPcdrPctSPVL.Location = New System.Drawing.Point(50, 156)
		Me.chkSPcdrPctSPVL.Name = "chkSPcdrPctSPVL"
		Me.chkSPcdrPctSPVL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSPcdrPctSPVL.Size = New System.Drawing.Size(15, 14)
		Me.chkSPcdrPctSPVL.TabIndex = 14
		Me.chkSPcdrPctSPVL.UseCompatibleTextRendering = True
		Me.chkSPcdrPctSPVL.UseVisualStyleBackColor = True
		'
		'chkSPcdrPctPE
		'
		Me.chkSPcdrPctPE.AutoSize = True
		Me.chkSPcdrPctPE.BackColor = System.Drawing.Color.Transparent
		Me.chkSPcdrPctPE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSPcdrPctPE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSPcdrPctPE.Location = New System.Drawing.Point(13, 176)
		Me.chkSPcdrPctPE.Name = "chkSPcdrPctPE"
		Me.chkSPcdrPctPE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSPcdrPctPE.Size = New System.Drawing.Size(15, 14)
		Me.chkSPcdrPctPE.TabIndex = 15
		Me.chkSPcdrPctPE.UseCompatibleTextRendering = True
		Me.chkSPcdrPctPE.UseVisualStyleBackColor = True
		'
		'chkSPcdrPctPL
		'
		Me.chkSPcdrPctPL.AutoSize = True
		Me.chkSPcdrPctPL.BackColor = System.Drawing.Color.Transparent
		Me.chkSPcdrPctPL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSPcdrPctPL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSPcdrPctPL.Location = New System.Drawing.Point(50, 176)
		Me.chkSPcdrPctPL.Name = "chkSPcdrPctPL"
		Me.chkSPcdrPctPL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSPcdrPctPL.Size = New System.Drawing.Size(15, 14)
		Me.chkSPcdrPctPL.TabIndex = 16
		Me.chkSPcdrPctPL.UseCompatibleTextRendering = True
		Me.chkSPcdrPctPL.UseVisualStyleBackColor = True
		'
		'chkSPcdrPctPPE
		'
		Me.chkSPcdrPctPPE.AutoSize = True
		Me.chkSPcdrPctPPE.BackColor = System.Drawing.Color.Transparent
		Me.chkSPcdrPctPPE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSPcdrPctPPE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSPcdrPctPPE.Location = New System.Drawing.Point(13, 196)
		Me.chkSPcdrPctPPE.Name = "chkSPcdrPctPPE"
		Me.chkSPcdrPctPPE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSPcdrPctPPE.Size = New System.Drawing.Size(15, 14)
		Me.chkSPcdrPctPPE.TabIndex = 17
		Me.chkSPcdrPctPPE.UseCompatibleTextRendering = True
		Me.chkSPcdrPctPPE.UseVisualStyleBackColor = True
		'
		'chkSPcdrPctSPSVL
		'
		Me.chkSPcdrPctSPSVL.AutoSize = True
		Me.chkSPcdrPctSPSVL.BackColor = System.Drawing.Color.Transparent
		Me.chkSPcdrPctSPSVL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSPcdrPctSPSVL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSPcdrPctSPSVL.Location = New System.Drawing.Point(50, 216)
		Me.chkSPcdrPctSPSVL.Name = "chkSPcdrPctSPSVL"
		Me.chkSPcdrPctSPSVL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSPcdrPctSPSVL.Size = New System.Drawing.Size(15, 14)
		Me.chkSPcdrPctSPSVL.TabIndex = 20
		Me.chkSPcdrPctSPSVL.UseCompatibleTextRendering = True
		Me.chkSPcdrPctSPSVL.UseVisualStyleBackColor = True
		'
		'chkCSTcdrPfactorE
		'
		Me.chkCSTcdrPfactorE.AutoSize = True
		Me.chkCSTcdrPfactorE.BackColor = System.Drawing.Color.Transparent
		Me.chkCSTcdrPfactorE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTcdrPfactorE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTcdrPfactorE.Location = New System.Drawing.Point(13, 256)
		Me.chkCSTcdrPfactorE.Name = "chkCSTcdrPfactorE"
		Me.chkCSTcdrPfactorE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTcdrPfactorE.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTcdrPfactorE.TabIndex = 21
		Me.chkCSTcdrPfactorE.UseCompatibleTextRendering = True
		Me.chkCSTcdrPfactorE.UseVisualStyleBackColor = True
		'
		'chkSPcdrPctPVarE
		'
		Me.chkSPcdrPctPVarE.AutoSize = True
		Me.chkSPcdrPctPVarE.BackColor = System.Drawing.Color.Transparent
		Me.chkSPcdrPctPVarE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSPcdrPctPVarE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSPcdrPctPVarE.Location = New System.Drawing.Point(13, 236)
		Me.chkSPcdrPctPVarE.Name = "chkSPcdrPctPVarE"
		Me.chkSPcdrPctPVarE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSPcdrPctPVarE.Size = New System.Drawing.Size(15, 14)
		Me.chkSPcdrPctPVarE.TabIndex = 21
		Me.chkSPcdrPctPVarE.UseCompatibleTextRendering = True
		Me.chkSPcdrPctPVarE.UseVisualStyleBackColor = True
		'
		'chkCSTcdrPfactorL
		'
		Me.chkCSTcdrPfactorL.AutoSize = True
		Me.chkCSTcdrPfactorL.BackColor = System.Drawing.Color.Transparent
		Me.chkCSTcdrPfactorL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTcdrPfactorL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTcdrPfactorL.Location = New System.Drawing.Point(50, 256)
		Me.chkCSTcdrPfactorL.Name = "chkCSTcdrPfactorL"
		Me.chkCSTcdrPfactorL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTcdrPfactorL.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTcdrPfactorL.TabIndex = 22
		Me.chkCSTcdrPfactorL.UseCompatibleTextRendering = True
		Me.chkCSTcdrPfactorL.UseVisualStyleBackColor = True
		'
		'chkSPcdrPctPVarL
		'
		Me.chkSPcdrPctPVarL.AutoSize = True
		Me.chkSPcdrPctPVarL.BackColor = System.Drawing.Color.Transparent
		Me.chkSPcdrPctPVarL.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSPcdrPctPVarL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSPcdrPctPVarL.Location = New System.Drawing.Point(50, 236)
		Me.chkSPcdrPctPVarL.Name = "chkSPcdrPctPVarL"
		Me.chkSPcdrPctPVarL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSPcdrPctPVarL.Size = New System.Drawing.Size(15, 14)
		Me.chkSPcdrPctPVarL.TabIndex = 22
		Me.chkSPcdrPctPVarL.UseCompatibleTextRendering = True
		Me.chkSPcdrPctPVarL.UseVisualStyleBackColor = True
		'
		'chkCSTcdrIEAC1E
		'
		Me.chkCSTcdrIEAC1E.AutoSize = True
		Me.chkCSTcdrIEAC1E.BackColor = System.Drawing.Color.Transparent
		Me.chkCSTcdrIEAC1E.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTcdrIEAC1E.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTcdrIEAC1E.Location = New System.Drawing.Point(13, 276)
		Me.chkCSTcdrIEAC1E.Name = "chkCSTcdrIEAC1E"
		Me.chkCSTcdrIEAC1E.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTcdrIEAC1E.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTcdrIEAC1E.TabIndex = 23
		Me.chkCSTcdrIEAC1E.UseCompatibleTextRendering = True
		Me.chkCSTcdrIEAC1E.UseVisualStyleBackColor = True
		'
		'chkCSTcdrIEAC2E
		'
		Me.chkCSTcdrIEAC2E.AutoSize = True
		Me.chkCSTcdrIEAC2E.BackColor = System.Drawing.Color.Transparent
		Me.chkCSTcdrIEAC2E.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTcdrIEAC2E.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTcdrIEAC2E.Location = New System.Drawing.Point(13, 296)
		Me.chkCSTcdrIEAC2E.Name = "chkCSTcdrIEAC2E"
		Me.chkCSTcdrIEAC2E.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTcdrIEAC2E.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTcdrIEAC2E.TabIndex = 25
		Me.chkCSTcdrIEAC2E.UseCompatibleTextRendering = True
		Me.chkCSTcdrIEAC2E.UseVisualStyleBackColor = True
		'
		'chkCSTcdrIEAC3E
		'
		Me.chkCSTcdrIEAC3E.AutoSize = True
		Me.chkCSTcdrIEAC3E.BackColor = System.Drawing.Color.Transparent
		Me.chkCSTcdrIEAC3E.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCSTcdrIEAC3E.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCSTcdrIEAC3E.Location = New System.Drawing.Point(13, 316)
		Me.chkCSTcdrIEAC3E.Name = "chkCSTcdrIEAC3E"
		Me.chkCSTcdrIEAC3E.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCSTcdrIEAC3E.Size = New System.Drawing.Size(15, 14)
		Me.chkCSTcdrIEAC3E.TabIndex = 27
		Me.chkCSTcdrIEAC3E.UseCompatibleTextRendering = True
		Me.chkCSTcdrIEAC3E.UseVisualStyleBackColor = True
		'
		'chkCSTcdrMEACE
		'
		Me.chkCSTcdrMEACE.AutoSize = True
		Me.chkCSTcdrMEACE.BackColor = System.Drawing.Color.Transparent
		Me.chkCSTcdrMEACE.Cursor = System.Windows.Forms.Cursors.Default
		InitializeComponentPart2()
		InitializeComponentPart3()
		InitializeComponentPart4()
		InitializeComponentPart5()
		InitializeComponentPart6()
		InitializeComponentPart7()
	End Sub

#End Region
End Class
