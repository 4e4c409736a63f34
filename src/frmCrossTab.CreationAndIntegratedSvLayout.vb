Option Strict Off
Option Explicit On

Partial Friend Class frmCrossTab
	Inherits System.Windows.Forms.Form
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponentPart2()
        Me.chkWRKcdrIEAC3E = New System.Windows.Forms.CheckBox
        Me.chkWRKcdrVAC = New System.Windows.Forms.CheckBox
        Me.chkWRKcdrEAC = New System.Windows.Forms.CheckBox
        Me.chkWRKcdrBAC2 = New System.Windows.Forms.CheckBox
        Me.chkWRKcdrBAC = New System.Windows.Forms.CheckBox
        Me.chkWRKcdrMEACE = New System.Windows.Forms.CheckBox
        Me.chkWRKcdrPctPV = New System.Windows.Forms.CheckBox
        Me.chkWRKcdrPctSVE = New System.Windows.Forms.CheckBox
        Me.chkWRKcdrPctSVL = New System.Windows.Forms.CheckBox
        Me.chkWrkcdrPctSPVE = New System.Windows.Forms.CheckBox
        Me.chkWRKcdrPctCVE = New System.Windows.Forms.CheckBox
        Me.chkWrkcdrPctSPVL = New System.Windows.Forms.CheckBox
        Me.chkWRKcdrPctCVL = New System.Windows.Forms.CheckBox
        Me.chkWRKcdrIEAC2L = New System.Windows.Forms.CheckBox
        Me.chkWRKcdrIEAC1L = New System.Windows.Forms.CheckBox
        Me.chkWRKcdrIEAC3L = New System.Windows.Forms.CheckBox
        Me.chkWRKcdrMEACL = New System.Windows.Forms.CheckBox
        Me.chkWRKcdrPctSpentBACL = New System.Windows.Forms.CheckBox
        Me.chkWRKcdrIEAC4E = New System.Windows.Forms.CheckBox
        Me.chkWRKcdrIEAC4L = New System.Windows.Forms.CheckBox
        Me.Frame51 = New System.Windows.Forms.GroupBox
        Me.chkQTYcdrIEAC4E = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrIEAC4L = New System.Windows.Forms.CheckBox
        Me.Label398 = New System.Windows.Forms.Label
        Me.Label399 = New System.Windows.Forms.Label
        Me.chkQTYcdrPctSpentEACL = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrEVPctCompE = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrPctSpentEACE = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrPctSpentBACE = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrEVPctCompL = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrPctPV = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrPctSVE = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrPctSVL = New System.Windows.Forms.CheckBox
        Me.chkQtycdrPctSPVE = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrPctCVE = New System.Windows.Forms.CheckBox
        Me.chkQtycdrPctSPVL = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrPctCVL = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrIEAC1E = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrIEAC2E = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrIEAC3E = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrVAC = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrEAC = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrBAC2 = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrBAC = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrMEACE = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrIEAC1L = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrIEAC2L = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrIEAC3L = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrMEACL = New System.Windows.Forms.CheckBox
        Me.chkQTYcdrPctSpentBACL = New System.Windows.Forms.CheckBox
        Me.Label404 = New System.Windows.Forms.Label
        Me.Label405 = New System.Windows.Forms.Label
        Me.Label415 = New System.Windows.Forms.Label
        Me.Label416 = New System.Windows.Forms.Label
        Me.Label417 = New System.Windows.Forms.Label
        Me.Label418 = New System.Windows.Forms.Label
        Me.Label419 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label420 = New System.Windows.Forms.Label
        Me.Label421 = New System.Windows.Forms.Label
        Me.Label422 = New System.Windows.Forms.Label
        Me.chkEnableCDR = New System.Windows.Forms.CheckBox
        Me.ProjectEstimates = New System.Windows.Forms.TabPage
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.optPeEarly = New System.Windows.Forms.RadioButton
        Me.optPeLate = New System.Windows.Forms.RadioButton
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.optPEToStatus = New System.Windows.Forms.RadioButton
        Me.optPEAllPeriods = New System.Windows.Forms.RadioButton
        Me.chkEnableEstimatesGraphs = New System.Windows.Forms.CheckBox
        Me.Frame36 = New System.Windows.Forms.GroupBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Frame37 = New System.Windows.Forms.GroupBox
        Me.chkCstPeIEAC6 = New System.Windows.Forms.CheckBox
        Me.chkCstPeIEAC3t = New System.Windows.Forms.CheckBox
        Me.chkCstPeIEAC4 = New System.Windows.Forms.CheckBox
        Me.chkCstPeIEAC1 = New System.Windows.Forms.CheckBox
        Me.chkCstPeIEAC1t = New System.Windows.Forms.CheckBox
        Me.chkCstPeIEAC4t = New System.Windows.Forms.CheckBox
        Me.chkCstPeIEAC2 = New System.Windows.Forms.CheckBox
        Me.chkCstPeIEAC2t = New System.Windows.Forms.CheckBox
        Me.chkCstPeIEAC5 = New System.Windows.Forms.CheckBox
        Me.chkCstPeIEAC3 = New System.Windows.Forms.CheckBox
        Me.chkCstPeMEAC = New System.Windows.Forms.CheckBox
        Me.chkCstPeBAC = New System.Windows.Forms.CheckBox
        Me.chkCstPeEAC = New System.Windows.Forms.CheckBox
        Me.Frame38 = New System.Windows.Forms.GroupBox
        Me.chkWrkPeIEAC4t = New System.Windows.Forms.CheckBox
        Me.chkWrkPeIEAC6 = New System.Windows.Forms.CheckBox
        Me.chkWrkPeIEAC2t = New System.Windows.Forms.CheckBox
        Me.chkWrkPeIEAC4 = New System.Windows.Forms.CheckBox
        Me.chkWrkPeIEAC1 = New System.Windows.Forms.CheckBox
        Me.chkWrkPeIEAC2 = New System.Windows.Forms.CheckBox
        Me.chkWrkPeIEAC3t = New System.Windows.Forms.CheckBox
        Me.chkWrkPeIEAC5 = New System.Windows.Forms.CheckBox
        Me.chkWrkPeIEAC1t = New System.Windows.Forms.CheckBox
        Me.chkWrkPeIEAC3 = New System.Windows.Forms.CheckBox
        Me.chkWrkPeMEAC = New System.Windows.Forms.CheckBox
        Me.chkWRKPeBAC = New System.Windows.Forms.CheckBox
        Me.chkWrkPeEAC = New System.Windows.Forms.CheckBox
        Me.Frame39 = New System.Windows.Forms.GroupBox
        Me.chkQtyPeIEAC4t = New System.Windows.Forms.CheckBox
        Me.chkQtyPeIEAC6 = New System.Windows.Forms.CheckBox
        Me.chkQtyPeIEAC2t = New System.Windows.Forms.CheckBox
        Me.chkQtyPeIEAC4 = New System.Windows.Forms.CheckBox
        Me.chkQtyPeIEAC1 = New System.Windows.Forms.CheckBox
        Me.chkQtyPeIEAC2 = New System.Windows.Forms.CheckBox
        Me.chkQtyPeIEAC3t = New System.Windows.Forms.CheckBox
        Me.chkQtyPeIEAC5 = New System.Windows.Forms.CheckBox
        Me.chkQtyPeIEAC1t = New System.Windows.Forms.CheckBox
        Me.chkQtyPeIEAC3 = New System.Windows.Forms.CheckBox
        Me.chkQtyPeMEAC = New System.Windows.Forms.CheckBox
        Me.chkQtyPeBAC = New System.Windows.Forms.CheckBox
        Me.chkQtyPeEAC = New System.Windows.Forms.CheckBox
        Me.Label319 = New System.Windows.Forms.Label
        Me.Label320 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label321 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label322 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label323 = New System.Windows.Forms.Label
        Me.Multipage1 = New System.Windows.Forms.TabControl
        Me.PerformanceGraphs = New System.Windows.Forms.TabPage
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.optQtyCombPct = New System.Windows.Forms.RadioButton
        Me.optQtyCombCum = New System.Windows.Forms.RadioButton
        Me.optQtyCombNone = New System.Windows.Forms.RadioButton
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.optwrkCombPct = New System.Windows.Forms.RadioButton
        Me.optwrkCombCum = New System.Windows.Forms.RadioButton
        Me.optwrkCombNone = New System.Windows.Forms.RadioButton
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.optcstCombpercent = New System.Windows.Forms.RadioButton
        Me.optcstCombCum = New System.Windows.Forms.RadioButton
        Me.optcstCombNone = New System.Windows.Forms.RadioButton
        Me.chkEnablePerfGraphs = New System.Windows.Forms.CheckBox
        Me.Frame24 = New System.Windows.Forms.GroupBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Frame25 = New System.Windows.Forms.GroupBox
        Me.Label271 = New System.Windows.Forms.Label
        Me.Label272 = New System.Windows.Forms.Label
        Me.chkCstPgCSEV2E = New System.Windows.Forms.CheckBox
        Me.chkCstPgCSEV2L = New System.Windows.Forms.CheckBox
        Me.chkCstPgCSEVE = New System.Windows.Forms.CheckBox
        Me.chkCstPgCSEVL = New System.Windows.Forms.CheckBox
        Me.chkCstPgCSPV2 = New System.Windows.Forms.CheckBox
        Me.chkCstPgCSPV = New System.Windows.Forms.CheckBox
        Me.chkSpPgCSPSP = New System.Windows.Forms.CheckBox
        Me.chkCstPgCSACE = New System.Windows.Forms.CheckBox
        Me.chkSpPgCSESPE = New System.Windows.Forms.CheckBox
        Me.chkSpPgCSESPL = New System.Windows.Forms.CheckBox
        Me.chkCstPgCSACL = New System.Windows.Forms.CheckBox
        Me.chkSPPgCSSP = New System.Windows.Forms.CheckBox
        Me.chkCstPgCSBAC2 = New System.Windows.Forms.CheckBox
        Me.chkCstPgCSBAC = New System.Windows.Forms.CheckBox
        Me.chkCstPgCSEAC = New System.Windows.Forms.CheckBox
        Me.Frame26 = New System.Windows.Forms.GroupBox
        Me.Label273 = New System.Windows.Forms.Label
        Me.Label274 = New System.Windows.Forms.Label
        Me.chkWrkPgCSEV2E = New System.Windows.Forms.CheckBox
        Me.chkWrkPgCSEV2L = New System.Windows.Forms.CheckBox
        Me.chkWrkPgCSEVE = New System.Windows.Forms.CheckBox
        Me.chkWrkPgCSEVL = New System.Windows.Forms.CheckBox
        Me.chkWrkPgCSPV2 = New System.Windows.Forms.CheckBox
        Me.chkWrkPgCSPV = New System.Windows.Forms.CheckBox
        Me.chkWrkPgCSACE = New System.Windows.Forms.CheckBox
        Me.chkWrkPgCSACL = New System.Windows.Forms.CheckBox
        Me.chkWrkPgCSBAC2 = New System.Windows.Forms.CheckBox
        Me.chkWrkPgCSBAC = New System.Windows.Forms.CheckBox
        Me.chkWrkPgCSEAC = New System.Windows.Forms.CheckBox
        Me.Frame27 = New System.Windows.Forms.GroupBox
        Me.Label275 = New System.Windows.Forms.Label
        Me.Label276 = New System.Windows.Forms.Label
        Me.chkQtyPgCSEV2E = New System.Windows.Forms.CheckBox
        Me.chkQtyPgCSEV2L = New System.Windows.Forms.CheckBox
        Me.chkQtyPgCSEVE = New System.Windows.Forms.CheckBox
        Me.chkQtyPgCSEVL = New System.Windows.Forms.CheckBox
        Me.chkQtyPgCSPV2 = New System.Windows.Forms.CheckBox
        Me.chkQtyPgCSPV = New System.Windows.Forms.CheckBox
        Me.chkQtyPgCSACE = New System.Windows.Forms.CheckBox
        Me.chkQtyPgCSACL = New System.Windows.Forms.CheckBox
        Me.chkQtyPgCSEAC = New System.Windows.Forms.CheckBox
        Me.chkQtyPgCSBAC2 = New System.Windows.Forms.CheckBox
        Me.chkQtyPgCSBAC = New System.Windows.Forms.CheckBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label279 = New System.Windows.Forms.Label
        Me.Label280 = New System.Windows.Forms.Label
        Me.Label282 = New System.Windows.Forms.Label
        Me.Label283 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label285 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Frame32 = New System.Windows.Forms.GroupBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Frame33 = New System.Windows.Forms.GroupBox
        Me.cboCstPgHtAvgType2 = New System.Windows.Forms.ComboBox
        Me.cboCstPgHtAvgType1 = New System.Windows.Forms.ComboBox
        Me.chkCstPgHtSplitAvg2 = New System.Windows.Forms.CheckBox
        Me.chkCstPgHtSplitAvg1 = New System.Windows.Forms.CheckBox
        Me.chkCstPgHtAvg2 = New System.Windows.Forms.CheckBox
        Me.chkCstPgHtAvg1 = New System.Windows.Forms.CheckBox
        Me.Label298 = New System.Windows.Forms.Label
        Me.Label299 = New System.Windows.Forms.Label
        Me.chkCstPgHtEV2E = New System.Windows.Forms.CheckBox
        Me.chkCstPgHtEVE = New System.Windows.Forms.CheckBox
        Me.chkCstPgHtEV2L = New System.Windows.Forms.CheckBox
        Me.chkCstPgHtEVL = New System.Windows.Forms.CheckBox
        Me.chkCstPgHtPV2 = New System.Windows.Forms.CheckBox
        Me.chkCstPgHtPV = New System.Windows.Forms.CheckBox
        Me.chkSpPgHtPSP = New System.Windows.Forms.CheckBox
        Me.chkCstPgHtACE = New System.Windows.Forms.CheckBox
        Me.chkSpPgHtESPE = New System.Windows.Forms.CheckBox
        Me.chkSpPgHtESPL = New System.Windows.Forms.CheckBox
        Me.chkCstPgHtACL = New System.Windows.Forms.CheckBox
        Me.Frame34 = New System.Windows.Forms.GroupBox
        Me.cboWrkPgHtAvgType2 = New System.Windows.Forms.ComboBox
        Me.cboWrkPgHtAvgType1 = New System.Windows.Forms.ComboBox
        Me.Label300 = New System.Windows.Forms.Label
        Me.chkWrkPgHtSplitAvg2 = New System.Windows.Forms.CheckBox
        Me.chkWrkPgHtSplitAvg1 = New System.Windows.Forms.CheckBox
        Me.chkWrkPgHtAvg2 = New System.Windows.Forms.CheckBox
        Me.chkWrkPgHtAvg1 = New System.Windows.Forms.CheckBox
        Me.Label301 = New System.Windows.Forms.Label
        Me.chkWrkPgHtEV2E = New System.Windows.Forms.CheckBox
        Me.chkWrkPgHtEVE = New System.Windows.Forms.CheckBox
        Me.chkWrkPgHtEV2L = New System.Windows.Forms.CheckBox
        Me.chkWrkPgHtEVL = New System.Windows.Forms.CheckBox
        Me.chkWrkPgHtPV2 = New System.Windows.Forms.CheckBox
        Me.chkWrkPgHtPV = New System.Windows.Forms.CheckBox
        Me.chkWrkPgHtACE = New System.Windows.Forms.CheckBox
        Me.chkWrkPgHtACL = New System.Windows.Forms.CheckBox
        Me.Frame35 = New System.Windows.Forms.GroupBox
        Me.cboQtyPgHtAvgType2 = New System.Windows.Forms.ComboBox
        Me.cboQtyPgHtAvgType1 = New System.Windows.Forms.ComboBox
        Me.Label302 = New System.Windows.Forms.Label
        Me.chkQtyPgHtSplitAvg2 = New System.Windows.Forms.CheckBox
        Me.chkQtyPgHtSplitAvg1 = New System.Windows.Forms.CheckBox
        Me.chkQtyPgHtAvg2 = New System.Windows.Forms.CheckBox
        Me.chkQtyPgHtAvg1 = New System.Windows.Forms.CheckBox
        Me.Label303 = New System.Windows.Forms.Label
        Me.chkQtyPgHtEV2E = New System.Windows.Forms.CheckBox
        Me.chkQtyPgHtEVE = New System.Windows.Forms.CheckBox
        Me.chkQtyPgHtEV2L = New System.Windows.Forms.CheckBox
        Me.chkQtyPgHtEVL = New System.Windows.Forms.CheckBox
        Me.chkQtyPgHtPV2 = New System.Windows.Forms.CheckBox
        Me.chkQtyPgHtPV = New System.Windows.Forms.CheckBox
        Me.chkQtyPgHtACE = New System.Windows.Forms.CheckBox
        Me.chkQtyPgHtACL = New System.Windows.Forms.CheckBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label304 = New System.Windows.Forms.Label
        Me.Label305 = New System.Windows.Forms.Label
        Me.Label307 = New System.Windows.Forms.Label
        Me.Label308 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label309 = New System.Windows.Forms.Label
        Me.Frame28 = New System.Windows.Forms.GroupBox
        Me.Frame29 = New System.Windows.Forms.GroupBox
        Me.Label286 = New System.Windows.Forms.Label
        Me.Label287 = New System.Windows.Forms.Label
        Me.chkCstPgCpEV2E = New System.Windows.Forms.CheckBox
        Me.chkCstPgCpEVE = New System.Windows.Forms.CheckBox
        Me.chkCstPgCpEV2L = New System.Windows.Forms.CheckBox
        Me.chkCstPgCpEVL = New System.Windows.Forms.CheckBox
        Me.chkCstPgCpPV2 = New System.Windows.Forms.CheckBox
        Me.chkCstPgCpPV = New System.Windows.Forms.CheckBox
        Me.chkCstPgCpACbacE = New System.Windows.Forms.CheckBox
        Me.chkCstPgCpACbacL = New System.Windows.Forms.CheckBox
        Me.chkSpPgCpPSP = New System.Windows.Forms.CheckBox
        Me.chkCstPgCpACeacE = New System.Windows.Forms.CheckBox
        Me.chkSpPgCpESPE = New System.Windows.Forms.CheckBox
        Me.chkSpPgCpESPL = New System.Windows.Forms.CheckBox
        Me.chkCstPgCpACeacL = New System.Windows.Forms.CheckBox
        Me.Frame30 = New System.Windows.Forms.GroupBox
        Me.chkWrkPgCpACeacE = New System.Windows.Forms.CheckBox
        Me.chkWrkPgCpACeacL = New System.Windows.Forms.CheckBox
        Me.Label288 = New System.Windows.Forms.Label
        Me.Label289 = New System.Windows.Forms.Label
        Me.chkWrkPgCpEV2E = New System.Windows.Forms.CheckBox
        Me.chkWrkPgCpEVE = New System.Windows.Forms.CheckBox
        Me.chkWrkPgCpEV2L = New System.Windows.Forms.CheckBox
        Me.chkWrkPgCpEVL = New System.Windows.Forms.CheckBox
        Me.chkWrkPgCpPV2 = New System.Windows.Forms.CheckBox
        Me.chkWrkPgCpPV = New System.Windows.Forms.CheckBox
        Me.chkWrkPgCpACbacE = New System.Windows.Forms.CheckBox
        Me.chkWrkPgCpACbacL = New System.Windows.Forms.CheckBox
        Me.Frame31 = New System.Windows.Forms.GroupBox
        Me.chkQtyPgCpACeacE = New System.Windows.Forms.CheckBox
        Me.chkQtyPgCpACeacL = New System.Windows.Forms.CheckBox
        Me.Label290 = New System.Windows.Forms.Label
        Me.Label291 = New System.Windows.Forms.Label
        Me.chkQtyPgCpEV2E = New System.Windows.Forms.CheckBox
        Me.chkQtyPgCpEVE = New System.Windows.Forms.CheckBox
        Me.chkQtyPgCpEV2L = New System.Windows.Forms.CheckBox
        Me.chkQtyPgCpEVL = New System.Windows.Forms.CheckBox
        Me.chkQtyPgCpPV2 = New System.Windows.Forms.CheckBox
        Me.chkQtyPgCpPV = New System.Windows.Forms.CheckBox
        Me.chkQtyPgCpACbacE = New System.Windows.Forms.CheckBox
        Me.chkQtyPgCpACbacL = New System.Windows.Forms.CheckBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label292 = New System.Windows.Forms.Label
        Me.Label293 = New System.Windows.Forms.Label
        Me.Label294 = New System.Windows.Forms.Label
        Me.Label295 = New System.Windows.Forms.Label
        Me.Label296 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label297 = New System.Windows.Forms.Label
        Me.ScheduleVariance = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.FinishDateDeselectAll = New System.Windows.Forms.Button
        Me.FinishDateSelectAll = New System.Windows.Forms.Button
        Me.FinishDateSort = New System.Windows.Forms.Button
        Me.ChkEnableFinishDateAnalysis = New System.Windows.Forms.CheckBox
        Me.chkFinishIEACtDate = New System.Windows.Forms.CheckBox
        Me.chkFinishIEACdate = New System.Windows.Forms.CheckBox
        Me.chkFinishHistorical = New System.Windows.Forms.CheckBox
        Me.FinishDateBox = New EVEngine.CACheckedListbox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.FloatProjectTotals = New System.Windows.Forms.CheckBox
        Me.FloatAnalysisNonCritical = New System.Windows.Forms.CheckBox
        Me.FloatAnalysisTotal = New System.Windows.Forms.CheckBox
        Me.FloatAnalysisNonNearCritical = New System.Windows.Forms.CheckBox
        Me.FloatAnalysisNearCritical = New System.Windows.Forms.CheckBox
        Me.FloatAnalysisCritical = New System.Windows.Forms.CheckBox
        Me.FloatDeSelectAll = New System.Windows.Forms.Button
        Me.FloatSelectAll = New System.Windows.Forms.Button
        Me.FloatSort = New System.Windows.Forms.Button
        Me.ChkEnableTaskDensity = New System.Windows.Forms.CheckBox
        Me.ChkEnableFloatAnalysis = New System.Windows.Forms.CheckBox
        Me.FloatAnalysisBox = New EVEngine.CACheckedListbox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkCstSVR = New System.Windows.Forms.CheckBox
        Me.chkQtySVR = New System.Windows.Forms.CheckBox
        Me.chkWrkSVR = New System.Windows.Forms.CheckBox
        Me.optSVRep2ByProject = New System.Windows.Forms.CheckBox
        Me.optSVRep2ByCA = New System.Windows.Forms.CheckBox
        Me.optSVRep2ByTask = New System.Windows.Forms.CheckBox
        Me.chkEnableScheduleVarianceRep2 = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.optSVRep1BothDates = New System.Windows.Forms.RadioButton
        Me.optSVRep1Late = New System.Windows.Forms.RadioButton
        Me.optSVRep1Early = New System.Windows.Forms.RadioButton
        Me.optSVRep1ByProject = New System.Windows.Forms.CheckBox
        Me.optSVRep1ByCA = New System.Windows.Forms.CheckBox
        Me.optSVRep1ByTask = New System.Windows.Forms.CheckBox
        Me.chkEnableScheduleVarianceRep1 = New System.Windows.Forms.CheckBox
        Me.CmdReportOptions = New System.Windows.Forms.Button
        Me.CmdPeriod = New System.Windows.Forms.Button
        Me.IntegratedSV.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.MiscellaneousReports.SuspendLayout()
        Me.PerformanceReportSummary.SuspendLayout()
        Me.Frame52.SuspendLayout()
        Me.Frame53.SuspendLayout()
        Me.Frame54.SuspendLayout()
        Me.Frame55.SuspendLayout()
        Me.TimeDisplacementAnalyzer.SuspendLayout()
        Me.HistoricalData.SuspendLayout()
        Me.Frame99.SuspendLayout()
        Me.PerformanceReportDetail.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame104.SuspendLayout()
        Me.Frame105.SuspendLayout()
        Me.IntegratedReport.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Frame100.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.CombinedHistogram.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.VarianceAndIndices.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.Frame10.SuspendLayout()
        Me.Frame11.SuspendLayout()
        Me.Frame12.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.Frame13.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.Frame20.SuspendLayout()
        Me.Frame21.SuspendLayout()
        Me.Frame22.SuspendLayout()
        Me.Frame23.SuspendLayout()
        Me.Frame16.SuspendLayout()
        Me.Frame17.SuspendLayout()
        Me.Frame18.SuspendLayout()
        Me.Frame19.SuspendLayout()
        Me.ProductivityReportsAndGraphs.SuspendLayout()
        Me.Frame56.SuspendLayout()
        Me.Frame57.SuspendLayout()
        Me.Frame59.SuspendLayout()
        Me.Frame58.SuspendLayout()
        Me.CustomDataReport.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.Frame44.SuspendLayout()
        Me.Frame45.SuspendLayout()
        Me.Frame46.SuspendLayout()
        Me.Frame47.SuspendLayout()
        Me.Frame48.SuspendLayout()
        Me.Frame49.SuspendLayout()
        Me.Frame50.SuspendLayout()
        Me.Frame51.SuspendLayout()
        Me.ProjectEstimates.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.Frame36.SuspendLayout()
        Me.Frame37.SuspendLayout()
        Me.Frame38.SuspendLayout()
        Me.Frame39.SuspendLayout()
        Me.Multipage1.SuspendLayout()
        Me.PerformanceGraphs.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.Frame24.SuspendLayout()
        Me.Frame25.SuspendLayout()
        Me.Frame26.SuspendLayout()
        Me.Frame27.SuspendLayout()
        Me.Frame32.SuspendLayout()
        Me.Frame33.SuspendLayout()
        Me.Frame34.SuspendLayout()
        Me.Frame35.SuspendLayout()
        Me.Frame28.SuspendLayout()
        Me.Frame29.SuspendLayout()
        Me.Frame30.SuspendLayout()
        Me.Frame31.SuspendLayout()
        Me.ScheduleVariance.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label20
        '
        Me.Label20.AutoSize = True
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
        Me.CboFiles.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboFiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboFiles.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboFiles.Location = New System.Drawing.Point(73, 12)
        Me.CboFiles.Name = "CboFiles"
        Me.CboFiles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboFiles.Size = New System.Drawing.Size(169, 21)
        Me.CboFiles.TabIndex = 1
        '
        'cmdOk
        '
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(618, 610)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 9
        Me.cmdOk.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(699, 610)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "Cancel"
        '
        'cboDestFile
        '
        Me.cboDestFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDestFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDestFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDestFile.Location = New System.Drawing.Point(335, 12)
        Me.cboDestFile.Name = "cboDestFile"
        Me.cboDestFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDestFile.Size = New System.Drawing.Size(176, 21)
        Me.cboDestFile.TabIndex = 3
        '
        'lblDestFile
        '
        Me.lblDestFile.AutoSize = True
        Me.lblDestFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDestFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDestFile.Location = New System.Drawing.Point(248, 15)
        Me.lblDestFile.Name = "lblDestFile"
        Me.lblDestFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDestFile.Size = New System.Drawing.Size(81, 17)
        Me.lblDestFile.TabIndex = 2
        Me.lblDestFile.Text = "Place Output in"
        Me.lblDestFile.UseCompatibleTextRendering = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 610)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(600, 23)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 8
        '
        'InputTimer
        '
        Me.InputTimer.Interval = 3500
        '
        'IntegratedSV
        '
        Me.IntegratedSV.Controls.Add(Me.cmdSVIRGRemoveAll)
        Me.IntegratedSV.Controls.Add(Me.GroupBox13)
        Me.IntegratedSV.Controls.Add(Me.cmdSVIRGSortCAes)
        Me.IntegratedSV.Controls.Add(Me.cmdSVIRGAddAll)
        Me.IntegratedSV.Controls.Add(Me.chkEnableIntegratedSV)
        Me.IntegratedSV.Controls.Add(Me.SVIRGCAListbox)
        Me.IntegratedSV.Location = New System.Drawing.Point(4, 58)
        Me.IntegratedSV.Name = "IntegratedSV"
        Me.IntegratedSV.Size = New System.Drawing.Size(754, 503)
        Me.IntegratedSV.TabIndex = 15
        Me.IntegratedSV.Text = "Integrated SV Graph"
        Me.IntegratedSV.UseVisualStyleBackColor = True
        '
        'cmdSVIRGRemoveAll
        '
        Me.cmdSVIRGRemoveAll.Location = New System.Drawing.Point(147, 352)
        Me.cmdSVIRGRemoveAll.Name = "cmdSVIRGRemoveAll"
        Me.cmdSVIRGRemoveAll.Size = New System.Drawing.Size(75, 23)
        Me.cmdSVIRGRemoveAll.TabIndex = 3
        Me.cmdSVIRGRemoveAll.Text = "Deselect All"
        Me.cmdSVIRGRemoveAll.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.chkSVIRGnoGraphs)
        Me.GroupBox13.Controls.Add(Me.GroupBox14)
        Me.GroupBox13.Controls.Add(Me.GroupBox15)
        Me.GroupBox13.Location = New System.Drawing.Point(309, 27)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(145, 235)
        Me.GroupBox13.TabIndex = 5
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.UseCompatibleTextRendering = True
        '
        'chkSVIRGnoGraphs
        '
        Me.chkSVIRGnoGraphs.AutoSize = True
        Me.chkSVIRGnoGraphs.Location = New System.Drawing.Point(6, 193)
        Me.chkSVIRGnoGraphs.Name = "chkSVIRGnoGraphs"
        Me.chkSVIRGnoGraphs.Size = New System.Drawing.Size(133, 18)
        Me.chkSVIRGnoGraphs.TabIndex = 2
        Me.chkSVIRGnoGraphs.Text = "Do not include graphs"
        Me.chkSVIRGnoGraphs.UseCompatibleTextRendering = True
        Me.chkSVIRGnoGraphs.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.optSVIRGCASelections)
        Me.GroupBox14.Controls.Add(Me.optSVIRGTotalProjectValue)
        Me.GroupBox14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox14.Location = New System.Drawing.Point(6, 116)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox14.Size = New System.Drawing.Size(130, 71)
        Me.GroupBox14.TabIndex = 1
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Total Based on"
        Me.GroupBox14.UseCompatibleTextRendering = True
        '
        'optSVIRGCASelections
        '
        Me.optSVIRGCASelections.AutoSize = True
        Me.optSVIRGCASelections.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSVIRGCASelections.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSVIRGCASelections.Location = New System.Drawing.Point(6, 19)
        Me.optSVIRGCASelections.Name = "optSVIRGCASelections"
        Me.optSVIRGCASelections.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSVIRGCASelections.Size = New System.Drawing.Size(93, 18)
        Me.optSVIRGCASelections.TabIndex = 0
        Me.optSVIRGCASelections.TabStop = True
        Me.optSVIRGCASelections.Text = "CA Selections"
        Me.optSVIRGCASelections.UseCompatibleTextRendering = True
        Me.optSVIRGCASelections.UseVisualStyleBackColor = True
        '
        'optSVIRGTotalProjectValue
        '
        Me.optSVIRGTotalProjectValue.AutoSize = True
        Me.optSVIRGTotalProjectValue.Checked = True
        Me.optSVIRGTotalProjectValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSVIRGTotalProjectValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSVIRGTotalProjectValue.Location = New System.Drawing.Point(6, 43)
        Me.optSVIRGTotalProjectValue.Name = "optSVIRGTotalProjectValue"
        Me.optSVIRGTotalProjectValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSVIRGTotalProjectValue.Size = New System.Drawing.Size(118, 18)
        Me.optSVIRGTotalProjectValue.TabIndex = 1
        Me.optSVIRGTotalProjectValue.TabStop = True
        Me.optSVIRGTotalProjectValue.Text = "Total Project Value"
        Me.optSVIRGTotalProjectValue.UseCompatibleTextRendering = True
        Me.optSVIRGTotalProjectValue.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.chkQtySVIRGQuantity)
        Me.GroupBox15.Controls.Add(Me.chkWrkSVIRGWork)
        Me.GroupBox15.Controls.Add(Me.chkCstSVIRGCost)
        Me.GroupBox15.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(130, 91)
        Me.GroupBox15.TabIndex = 0
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.UseCompatibleTextRendering = True
        '
        'chkQtySVIRGQuantity
        '
        Me.chkQtySVIRGQuantity.AutoSize = True
        Me.chkQtySVIRGQuantity.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtySVIRGQuantity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtySVIRGQuantity.Location = New System.Drawing.Point(6, 67)
        Me.chkQtySVIRGQuantity.Name = "chkQtySVIRGQuantity"
        Me.chkQtySVIRGQuantity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtySVIRGQuantity.Size = New System.Drawing.Size(65, 18)
        Me.chkQtySVIRGQuantity.TabIndex = 2
        Me.chkQtySVIRGQuantity.Text = "Quantity"
        Me.chkQtySVIRGQuantity.UseCompatibleTextRendering = True
        Me.chkQtySVIRGQuantity.UseVisualStyleBackColor = True
        '
        'chkWrkSVIRGWork
        '
        Me.chkWrkSVIRGWork.AutoSize = True
        Me.chkWrkSVIRGWork.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkSVIRGWork.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkSVIRGWork.Location = New System.Drawing.Point(6, 43)
        Me.chkWrkSVIRGWork.Name = "chkWrkSVIRGWork"
        Me.chkWrkSVIRGWork.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkSVIRGWork.Size = New System.Drawing.Size(50, 18)
        Me.chkWrkSVIRGWork.TabIndex = 1
        Me.chkWrkSVIRGWork.Text = "Work"
        Me.chkWrkSVIRGWork.UseCompatibleTextRendering = True
        Me.chkWrkSVIRGWork.UseVisualStyleBackColor = True
        '
        'chkCstSVIRGCost
        '
        Me.chkCstSVIRGCost.AutoSize = True
        Me.chkCstSVIRGCost.Checked = True
        Me.chkCstSVIRGCost.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCstSVIRGCost.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstSVIRGCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstSVIRGCost.Location = New System.Drawing.Point(6, 19)
        Me.chkCstSVIRGCost.Name = "chkCstSVIRGCost"
        Me.chkCstSVIRGCost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstSVIRGCost.Size = New System.Drawing.Size(46, 18)
        Me.chkCstSVIRGCost.TabIndex = 0
        Me.chkCstSVIRGCost.Text = "Cost"
        Me.chkCstSVIRGCost.UseCompatibleTextRendering = True
        Me.chkCstSVIRGCost.UseVisualStyleBackColor = True
        '
        'cmdSVIRGSortCAes
        '
        Me.cmdSVIRGSortCAes.Location = New System.Drawing.Point(228, 352)
        Me.cmdSVIRGSortCAes.Name = "cmdSVIRGSortCAes"
        Me.cmdSVIRGSortCAes.Size = New System.Drawing.Size(75, 23)
        Me.cmdSVIRGSortCAes.TabIndex = 4
        Me.cmdSVIRGSortCAes.Text = "Sort"
        Me.cmdSVIRGSortCAes.UseCompatibleTextRendering = True
        '
        'cmdSVIRGAddAll
        '
        Me.cmdSVIRGAddAll.Location = New System.Drawing.Point(66, 352)
        Me.cmdSVIRGAddAll.Name = "cmdSVIRGAddAll"
        Me.cmdSVIRGAddAll.Size = New System.Drawing.Size(75, 23)
        Me.cmdSVIRGAddAll.TabIndex = 2
        Me.cmdSVIRGAddAll.Text = "Select All"
        Me.cmdSVIRGAddAll.UseCompatibleTextRendering = True
        '
        'chkEnableIntegratedSV
        '
        Me.chkEnableIntegratedSV.AutoSize = True
        Me.chkEnableIntegratedSV.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEnableIntegratedSV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnableIntegratedSV.Location = New System.Drawing.Point(3, 3)
        Me.chkEnableIntegratedSV.Name = "chkEnableIntegratedSV"
        Me.chkEnableIntegratedSV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEnableIntegratedSV.Size = New System.Drawing.Size(307, 18)
        Me.chkEnableIntegratedSV.TabIndex = 0
        Me.chkEnableIntegratedSV.Text = "Enable Integrated Schedule Variance  Report and Graph"
        Me.chkEnableIntegratedSV.UseCompatibleTextRendering = True
        Me.chkEnableIntegratedSV.UseVisualStyleBackColor = True
        '
        'SVIRGCAListbox
        '
        Me.SVIRGCAListbox.CheckOnClick = True
        Me.SVIRGCAListbox.FormattingEnabled = True
        Me.SVIRGCAListbox.Location = New System.Drawing.Point(3, 27)
        Me.SVIRGCAListbox.Name = "SVIRGCAListbox"
        Me.SVIRGCAListbox.Size = New System.Drawing.Size(300, 304)
        Me.SVIRGCAListbox.TabIndex = 1
        '
        'MiscellaneousReports
        '
        Me.MiscellaneousReports.AutoScroll = True
        Me.MiscellaneousReports.Controls.Add(Me.chkEnableAccruedActualsReport)
        Me.MiscellaneousReports.Controls.Add(Me.chkEnableFilteredDataReport)
        Me.MiscellaneousReports.Location = New System.Drawing.Point(4, 58)
        Me.MiscellaneousReports.Name = "MiscellaneousReports"
        Me.MiscellaneousReports.Size = New System.Drawing.Size(754, 503)
        Me.MiscellaneousReports.TabIndex = 11
        Me.MiscellaneousReports.Text = "Miscellaneous Reports"
        Me.MiscellaneousReports.UseVisualStyleBackColor = True
        '
        'chkEnableAccruedActualsReport
        '
        Me.chkEnableAccruedActualsReport.AutoSize = True
        Me.chkEnableAccruedActualsReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEnableAccruedActualsReport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnableAccruedActualsReport.Location = New System.Drawing.Point(3, 3)
        Me.chkEnableAccruedActualsReport.Name = "chkEnableAccruedActualsReport"
        Me.chkEnableAccruedActualsReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEnableAccruedActualsReport.Size = New System.Drawing.Size(180, 18)
        Me.chkEnableAccruedActualsReport.TabIndex = 0
        Me.chkEnableAccruedActualsReport.Text = "Enable Accrued Actuals Report"
        Me.chkEnableAccruedActualsReport.UseCompatibleTextRendering = True
        Me.chkEnableAccruedActualsReport.UseVisualStyleBackColor = True
        '
        'chkEnableFilteredDataReport
        '
        Me.chkEnableFilteredDataReport.AutoSize = True
        Me.chkEnableFilteredDataReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEnableFilteredDataReport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnableFilteredDataReport.Location = New System.Drawing.Point(3, 47)
        Me.chkEnableFilteredDataReport.Name = "chkEnableFilteredDataReport"
        Me.chkEnableFilteredDataReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEnableFilteredDataReport.Size = New System.Drawing.Size(222, 18)
        Me.chkEnableFilteredDataReport.TabIndex = 1
        Me.chkEnableFilteredDataReport.Text = "Enable Raw Data / Filtered Data Report"
        Me.chkEnableFilteredDataReport.UseCompatibleTextRendering = True
        Me.chkEnableFilteredDataReport.UseVisualStyleBackColor = True
        '
        'PerformanceReportSummary
        '
        Me.PerformanceReportSummary.Controls.Add(Me.chkEnablePerfReportSummary)
        Me.PerformanceReportSummary.Controls.Add(Me.Frame52)
        Me.PerformanceReportSummary.Location = New System.Drawing.Point(4, 58)
        Me.PerformanceReportSummary.Name = "PerformanceReportSummary"
        Me.PerformanceReportSummary.Size = New System.Drawing.Size(754, 503)
        Me.PerformanceReportSummary.TabIndex = 8
        Me.PerformanceReportSummary.Text = "Performance Report - Summary"
        Me.PerformanceReportSummary.UseVisualStyleBackColor = True
        '
        'chkEnablePerfReportSummary
        '
        Me.chkEnablePerfReportSummary.AutoSize = True
        Me.chkEnablePerfReportSummary.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEnablePerfReportSummary.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnablePerfReportSummary.Location = New System.Drawing.Point(3, 3)
        Me.chkEnablePerfReportSummary.Name = "chkEnablePerfReportSummary"
        Me.chkEnablePerfReportSummary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEnablePerfReportSummary.Size = New System.Drawing.Size(222, 18)
        Me.chkEnablePerfReportSummary.TabIndex = 0
        Me.chkEnablePerfReportSummary.Text = "Enable Performance Report - Summary"
        Me.chkEnablePerfReportSummary.UseCompatibleTextRendering = True
        Me.chkEnablePerfReportSummary.UseVisualStyleBackColor = True
        '
        'Frame52
        '
        Me.Frame52.Controls.Add(Me.chkPRSstatusToEnd)
        Me.Frame52.Controls.Add(Me.Frame53)
        Me.Frame52.Controls.Add(Me.Frame54)
        Me.Frame52.Controls.Add(Me.Label1)
        Me.Frame52.Controls.Add(Me.Label429)
        Me.Frame52.Controls.Add(Me.Label430)
        Me.Frame52.Controls.Add(Me.Frame55)
        Me.Frame52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame52.Location = New System.Drawing.Point(3, 27)
        Me.Frame52.Name = "Frame52"
        Me.Frame52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame52.Size = New System.Drawing.Size(355, 160)
        Me.Frame52.TabIndex = 1
        Me.Frame52.TabStop = False
        Me.Frame52.Text = "Report Options"
        Me.Frame52.UseCompatibleTextRendering = True
        '
        'chkPRSstatusToEnd
        '
        Me.chkPRSstatusToEnd.AutoSize = True
        Me.chkPRSstatusToEnd.Location = New System.Drawing.Point(6, 127)
        Me.chkPRSstatusToEnd.Name = "chkPRSstatusToEnd"
        Me.chkPRSstatusToEnd.Size = New System.Drawing.Size(181, 18)
        Me.chkPRSstatusToEnd.TabIndex = 6
        Me.chkPRSstatusToEnd.Text = "Start Report from Status Period"
        Me.chkPRSstatusToEnd.UseCompatibleTextRendering = True
        Me.chkPRSstatusToEnd.UseVisualStyleBackColor = True
        '
        'Frame53
        '
        Me.Frame53.Controls.Add(Me.Label423)
        Me.Frame53.Controls.Add(Me.Label424)
        Me.Frame53.Controls.Add(Me.chkCSTprsESE)
        Me.Frame53.Controls.Add(Me.chkCSTprsESL)
        Me.Frame53.Controls.Add(Me.chkCSTprsEVME)
        Me.Frame53.Controls.Add(Me.chkCSTprsEVML)
        Me.Frame53.Controls.Add(Me.chkSPprsProfIndE)
        Me.Frame53.Controls.Add(Me.chkSPprsProfIndL)
        Me.Frame53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame53.Location = New System.Drawing.Point(103, 19)
        Me.Frame53.Name = "Frame53"
        Me.Frame53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame53.Size = New System.Drawing.Size(77, 102)
        Me.Frame53.TabIndex = 3
        Me.Frame53.TabStop = False
        Me.Frame53.Text = "Cost"
        Me.Frame53.UseCompatibleTextRendering = True
        '
        'Label423
        '
        Me.Label423.AutoSize = True
        Me.Label423.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label423.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label423.Location = New System.Drawing.Point(6, 16)
        Me.Label423.Name = "Label423"
        Me.Label423.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label423.Size = New System.Drawing.Size(30, 17)
        Me.Label423.TabIndex = 0
        Me.Label423.Text = "Early"
        Me.Label423.UseCompatibleTextRendering = True
        '
        'Label424
        '
        Me.Label424.AutoSize = True
        Me.Label424.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label424.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label424.Location = New System.Drawing.Point(42, 16)
        Me.Label424.Name = "Label424"
        Me.Label424.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label424.Size = New System.Drawing.Size(26, 17)
        Me.Label424.TabIndex = 1
        Me.Label424.Text = "Late"
        Me.Label424.UseCompatibleTextRendering = True
        '
        'chkCSTprsESE
        '
        Me.chkCSTprsESE.AutoSize = True
        Me.chkCSTprsESE.Checked = True
        Me.chkCSTprsESE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTprsESE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTprsESE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTprsESE.Location = New System.Drawing.Point(15, 56)
        Me.chkCSTprsESE.Name = "chkCSTprsESE"
        Me.chkCSTprsESE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTprsESE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTprsESE.TabIndex = 4
        Me.chkCSTprsESE.UseCompatibleTextRendering = True
        Me.chkCSTprsESE.UseVisualStyleBackColor = True
        '
        'chkCSTprsESL
        '
        Me.chkCSTprsESL.AutoSize = True
        Me.chkCSTprsESL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTprsESL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTprsESL.Location = New System.Drawing.Point(50, 56)
        Me.chkCSTprsESL.Name = "chkCSTprsESL"
        Me.chkCSTprsESL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTprsESL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTprsESL.TabIndex = 5
        Me.chkCSTprsESL.UseCompatibleTextRendering = True
        Me.chkCSTprsESL.UseVisualStyleBackColor = True
        '
        'chkCSTprsEVME
        '
        Me.chkCSTprsEVME.AutoSize = True
        Me.chkCSTprsEVME.Checked = True
        Me.chkCSTprsEVME.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTprsEVME.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTprsEVME.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTprsEVME.Location = New System.Drawing.Point(15, 36)
        Me.chkCSTprsEVME.Name = "chkCSTprsEVME"
        Me.chkCSTprsEVME.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTprsEVME.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTprsEVME.TabIndex = 2
        Me.chkCSTprsEVME.UseCompatibleTextRendering = True
        Me.chkCSTprsEVME.UseVisualStyleBackColor = True
        '
        'chkCSTprsEVML
        '
        Me.chkCSTprsEVML.AutoSize = True
        Me.chkCSTprsEVML.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTprsEVML.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTprsEVML.Location = New System.Drawing.Point(50, 36)
        Me.chkCSTprsEVML.Name = "chkCSTprsEVML"
        Me.chkCSTprsEVML.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTprsEVML.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTprsEVML.TabIndex = 3
        Me.chkCSTprsEVML.UseCompatibleTextRendering = True
        Me.chkCSTprsEVML.UseVisualStyleBackColor = True
        '
        'chkSPprsProfIndE
        '
        Me.chkSPprsProfIndE.AutoSize = True
        Me.chkSPprsProfIndE.Checked = True
        Me.chkSPprsProfIndE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSPprsProfIndE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPprsProfIndE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPprsProfIndE.Location = New System.Drawing.Point(15, 76)
        Me.chkSPprsProfIndE.Name = "chkSPprsProfIndE"
        Me.chkSPprsProfIndE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPprsProfIndE.Size = New System.Drawing.Size(15, 14)
        Me.chkSPprsProfIndE.TabIndex = 6
        Me.chkSPprsProfIndE.UseCompatibleTextRendering = True
        Me.chkSPprsProfIndE.UseVisualStyleBackColor = True
        '
        'chkSPprsProfIndL
        '
        Me.chkSPprsProfIndL.AutoSize = True
        Me.chkSPprsProfIndL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPprsProfIndL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPprsProfIndL.Location = New System.Drawing.Point(50, 76)
        Me.chkSPprsProfIndL.Name = "chkSPprsProfIndL"
        Me.chkSPprsProfIndL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPprsProfIndL.Size = New System.Drawing.Size(15, 14)
        Me.chkSPprsProfIndL.TabIndex = 7
        Me.chkSPprsProfIndL.UseCompatibleTextRendering = True
        Me.chkSPprsProfIndL.UseVisualStyleBackColor = True
        '
        'Frame54
        '
        Me.Frame54.Controls.Add(Me.Label425)
        Me.Frame54.Controls.Add(Me.Label426)
        Me.Frame54.Controls.Add(Me.chkWRKprsESE)
        Me.Frame54.Controls.Add(Me.chkWRKprsEVME)
        Me.Frame54.Controls.Add(Me.chkWRKprsESL)
        Me.Frame54.Controls.Add(Me.chkWRKprsEVML)
        Me.Frame54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame54.Location = New System.Drawing.Point(186, 19)
        Me.Frame54.Name = "Frame54"
        Me.Frame54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame54.Size = New System.Drawing.Size(77, 102)
        Me.Frame54.TabIndex = 4
        Me.Frame54.TabStop = False
        Me.Frame54.Text = "Work"
        Me.Frame54.UseCompatibleTextRendering = True
        '
        'Label425
        '
        Me.Label425.AutoSize = True
        Me.Label425.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label425.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label425.Location = New System.Drawing.Point(6, 16)
        Me.Label425.Name = "Label425"
        Me.Label425.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label425.Size = New System.Drawing.Size(30, 17)
        Me.Label425.TabIndex = 0
        Me.Label425.Text = "Early"
        Me.Label425.UseCompatibleTextRendering = True
        '
        'Label426
        '
        Me.Label426.AutoSize = True
        Me.Label426.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label426.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label426.Location = New System.Drawing.Point(42, 16)
        Me.Label426.Name = "Label426"
        Me.Label426.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label426.Size = New System.Drawing.Size(26, 17)
        Me.Label426.TabIndex = 1
        Me.Label426.Text = "Late"
        Me.Label426.UseCompatibleTextRendering = True
        '
        'chkWRKprsESE
        '
        Me.chkWRKprsESE.AutoSize = True
        Me.chkWRKprsESE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKprsESE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKprsESE.Location = New System.Drawing.Point(18, 56)
        Me.chkWRKprsESE.Name = "chkWRKprsESE"
        Me.chkWRKprsESE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKprsESE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKprsESE.TabIndex = 4
        Me.chkWRKprsESE.UseCompatibleTextRendering = True
        Me.chkWRKprsESE.UseVisualStyleBackColor = True
        '
        'chkWRKprsEVME
        '
        Me.chkWRKprsEVME.AutoSize = True
        Me.chkWRKprsEVME.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKprsEVME.ForeColor = System.Drawing.SystemColors.ControlText
    End Sub

End Class
