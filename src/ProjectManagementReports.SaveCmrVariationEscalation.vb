' Copies the form's report selections into option objects, one function per report kind, and
' stores each object on GlobalReportOpts for later use. Each function builds a new options object
' from the current control states, calls FinaliseOptions, then asks OptionsExist whether anything
' was chosen. If nothing was chosen, a message box names the report and the function returns
' False, leaving the matching GlobalReportOpts member holding whatever it held before. Otherwise
' the new object replaces that member and the function returns True. Because every call starts
' from a fresh object, no selection from an earlier save carries over.
Imports Microsoft.Office.Core


Partial Friend Class ProjectManagementReports
    Inherits System.Windows.Forms.Form

#Region "Save Data to global module"

    'Save the settings to global variables
    Private Function SaveCMRReportOptions() As Boolean

        ' Report Options
        Dim sheetOpts As New CostManagementReportOptions

        'E-Levels
        sheetOpts.costs.EV_E = GetCheckboxValue(chkCSTcdrEVE)
        ' Cost figures: every flag on sheetOpts.costs is read from its own chkCSTcdr or chkSPcdr
        ' checkbox through GetCheckboxValue, and the _E and _L forms of a figure come from
        ' separate boxes. To add a cost figure, add the field to the costs group and one
        ' assignment here from a matching control. A field left out keeps the value a new
        ' CostManagementReportOptions gives it.
        sheetOpts.costs.EV_L = GetCheckboxValue(chkCSTcdrEVL)
        sheetOpts.costs.PV = GetCheckboxValue(chkCSTcdrPV)
        sheetOpts.costs.AC_E = GetCheckboxValue(chkCSTcdrACE)
        sheetOpts.costs.AC_L = GetCheckboxValue(chkCSTcdrACL)
        sheetOpts.costs.ESP_E = GetCheckboxValue(chkSPcdrESPE)
        sheetOpts.costs.ESP_L = GetCheckboxValue(chkSPcdrESPL)
        sheetOpts.costs.PSP = GetCheckboxValue(chkSPcdrPSP)
        sheetOpts.costs.SV_E = GetCheckboxValue(chkCSTcdrSVE)
        sheetOpts.costs.SV_L = GetCheckboxValue(chkCSTcdrSVL)
        sheetOpts.costs.CV_E = GetCheckboxValue(chkCSTcdrCVE)
        sheetOpts.costs.CV_L = GetCheckboxValue(chkCSTcdrCVL)
        sheetOpts.costs.SPV_E = GetCheckboxValue(chkCSTcdrSPVE)
        sheetOpts.costs.SPV_L = GetCheckboxValue(chkCSTcdrSPVL)
        sheetOpts.costs.SPI_E = GetCheckboxValue(chkCSTcdrSPIE)
        sheetOpts.costs.SPI_L = GetCheckboxValue(chkCSTcdrSPIL)
        sheetOpts.costs.CPI_E = GetCheckboxValue(chkCSTcdrCPIE)
        sheetOpts.costs.CPI_L = GetCheckboxValue(chkCSTcdrCPIL)
        sheetOpts.costs.SRI_E = GetCheckboxValue(chkCSTcdrSRIE)
        sheetOpts.costs.SRI_L = GetCheckboxValue(chkCSTcdrSRIL)
        sheetOpts.costs.TCPI_BAC_E = GetCheckboxValue(chkCSTcdrTCPIBACE)
        sheetOpts.costs.TCPI_BAC_L = GetCheckboxValue(chkCSTcdrTCPIBACL)
        sheetOpts.costs.TCPI_EAC_E = GetCheckboxValue(chkCSTcdrTCPIEACE)
        sheetOpts.costs.TCPI_EAC_L = GetCheckboxValue(chkCSTcdrTCPIEACL)

        ' These percentage flags follow the same pairing: the _E property takes the box ending in
        ' E and the _L property takes the box ending in L.
        sheetOpts.costs.PERCENT_COMP_BAC_E = GetCheckboxValue(chkCSTcdrPctCompE)
        sheetOpts.costs.PERCENT_COMP_BAC_L = GetCheckboxValue(chkCSTcdrPctCompL)
        sheetOpts.costs.PERCENT_SPENT_BAC_E = GetCheckboxValue(chkCSTcdrPctSpentBACE)
        sheetOpts.costs.PERCENT_SPENT_BAC_L = GetCheckboxValue(chkCSTcdrPctSpentBACL)
        sheetOpts.costs.PERCENT_SPENT_EAC_E = GetCheckboxValue(chkCSTcdrPctSpentEACE)
        sheetOpts.costs.PERCENT_SPENT_EAC_L = GetCheckboxValue(chkCSTcdrPctSpentEACL)

        sheetOpts.costs.PV_PERCENT = GetCheckboxValue(chkCSTcdrPctPV)
        sheetOpts.costs.SV_PERCENT_E = GetCheckboxValue(chkCSTcdrPctSVE)
        sheetOpts.costs.SV_PERCENT_L = GetCheckboxValue(chkCSTcdrPctSVL)
        sheetOpts.costs.CV_PERCENT_E = GetCheckboxValue(chkCSTcdrPctCVE)
        sheetOpts.costs.CV_PERCENT_L = GetCheckboxValue(chkCSTcdrPctCVL)
        sheetOpts.costs.SPV_PERCENT_E = GetCheckboxValue(chkSPcdrPctSPVE)
        sheetOpts.costs.SPV_PERCENT_L = GetCheckboxValue(chkSPcdrPctSPVL)

        ' The P and PP percentage pairs come from chkSPcdr controls. They are set only on the cost
        ' group; the work and quantity groups below have no assignment for them.
        sheetOpts.costs.P_PERCENT_E = GetCheckboxValue(chkSPcdrPctPE)
        sheetOpts.costs.P_PERCENT_L = GetCheckboxValue(chkSPcdrPctPL)
        sheetOpts.costs.PP_PERCENT_E = GetCheckboxValue(chkSPcdrPctPPE)
        sheetOpts.costs.PP_PERCENT_L = GetCheckboxValue(chkSPcdrPctPPL)

        sheetOpts.costs.SPSV_PERCENT_E = GetCheckboxValue(chkSPcdrPctSPSVE)
        sheetOpts.costs.SPSV_PERCENT_L = GetCheckboxValue(chkSPcdrPctSPSVL)
        sheetOpts.costs.PVar_PERCENT_E = GetCheckboxValue(chkSPcdrPctPVarE)
        sheetOpts.costs.PVar_PERCENT_L = GetCheckboxValue(chkSPcdrPctPVarL)

        sheetOpts.costs.pFactor_E = GetCheckboxValue(chkCSTcdrPfactorE)
        sheetOpts.costs.pFactor_L = GetCheckboxValue(chkCSTcdrPfactorL)

        sheetOpts.costs.IEAC1_E = GetCheckboxValue(chkCSTcdrIEAC1E)
        sheetOpts.costs.IEAC1_L = GetCheckboxValue(chkCSTcdrIEAC1L)
        sheetOpts.costs.IEAC2_E = GetCheckboxValue(chkCSTcdrIEAC2E)
        sheetOpts.costs.IEAC2_L = GetCheckboxValue(chkCSTcdrIEAC2L)
        sheetOpts.costs.IEAC3_E = GetCheckboxValue(chkCSTcdrIEAC3E)
        sheetOpts.costs.IEAC3_L = GetCheckboxValue(chkCSTcdrIEAC3L)
        sheetOpts.costs.IEAC4_E = GetCheckboxValue(chkCSTcdrIEAC4E)
        sheetOpts.costs.IEAC4_L = GetCheckboxValue(chkCSTcdrIEAC4L)

        sheetOpts.costs.MEAC_E = GetCheckboxValue(chkCSTcdrMEACE)
        sheetOpts.costs.MEAC_L = GetCheckboxValue(chkCSTcdrMEACL)

        ' ManagementReserve, AV and BACorig have a single flag each, while RMR3 comes as an _E and
        ' _L pair like most figures.
        sheetOpts.costs.ManagementReserve = GetCheckboxValue(chkCSTcdrMres)
        sheetOpts.costs.RMR3_E = GetCheckboxValue(chkCSTcdrRMR3E)
        sheetOpts.costs.RMR3_L = GetCheckboxValue(chkCSTcdrRMR3L)
        sheetOpts.costs.AV = GetCheckboxValue(chkCSTcdrAV)
        sheetOpts.costs.BACorig = GetCheckboxValue(chkCSTcdrBACorig)

        'P and PP values
        sheetOpts.costs.P = GetCheckboxValue(chkspcdrPE)
        ' VB resolves names without regard to case, so chkspcdrPE and chkspcdrPPE refer to the
        ' chkSPcdr controls. P and PP each read only the box ending in E; no L box feeds them.
        sheetOpts.costs.PP = GetCheckboxValue(chkspcdrPPE)
        sheetOpts.costs.SPSV_E = GetCheckboxValue(chkSPcdrSPSVE)
        sheetOpts.costs.SPSV_L = GetCheckboxValue(chkSPcdrSPSVL)
        sheetOpts.costs.Pvar_E = GetCheckboxValue(chkSPcdrPVARE)
        sheetOpts.costs.Pvar_L = GetCheckboxValue(chkSPcdrPVARL)
        sheetOpts.costs.SPSPI_E = GetCheckboxValue(chkSPcdrSPSPIE)
        sheetOpts.costs.SPSPI_L = GetCheckboxValue(chkSPcdrSPSPIL)
        sheetOpts.costs.PPI_E = GetCheckboxValue(chkSPcdrPPIE)
        sheetOpts.costs.PPI_L = GetCheckboxValue(chkSPcdrPPIL)
        'Other cost items
        sheetOpts.costs.BAC = GetCheckboxValue(chkCSTcdrBAC)
        ' BAC, BAC2, EAC and SP are single flags, while SCOM is split into _E and _L boxes whose
        ' names carry an underscore before the suffix.
        sheetOpts.costs.BAC2 = GetCheckboxValue(chkCSTcdrBAC2)
        sheetOpts.costs.EAC = GetCheckboxValue(chkCSTcdrEAC)
        sheetOpts.costs.SP = GetCheckboxValue(chkSPcdrSP)
        sheetOpts.costs.ACOM = GetCheckboxValue(chkCSTcdrACOM)
        sheetOpts.costs.PCOM = GetCheckboxValue(chkCSTcdrPCOM)
        sheetOpts.costs.SCOM_E = GetCheckboxValue(chkCSTcdrSCOM_E)
        sheetOpts.costs.SCOM_L = GetCheckboxValue(chkCSTcdrSCOM_L)
        sheetOpts.costs.BACdelta = GetCheckboxValue(chkCSTcdrBACdelta)
        sheetOpts.costs.BACvar = GetCheckboxValue(chkCSTcdrBACvar)
        sheetOpts.costs.EACvar = GetCheckboxValue(chkCSTcdrEACvar)
        sheetOpts.costs.SPvar = GetCheckboxValue(chkCSTcdrSPvar)

        'VAC percent vars
        sheetOpts.costs.BACvar_PERCENT = GetCheckboxValue(chkCSTcdrBACvarpCT)
        ' Percentage forms of the BAC, EAC and SP variances, together with VAC and its percentage,
        ' complete the cost group.
        sheetOpts.costs.EACvar_PERCENT = GetCheckboxValue(chkCSTcdrEACvarPct)
        sheetOpts.costs.SPvar_PERCENT = GetCheckboxValue(chkCSTcdrSPvarPct)
        sheetOpts.costs.VAC = GetCheckboxValue(chkCSTcdrVAC)
        sheetOpts.costs.VAC_PERCENT = GetCheckboxValue(chkCSTcdrPctVAC)


        ' The work group takes the same figure names as costs from chkWRKcdr controls. The SP, P
        ' and PP families, ManagementReserve, RMR3, SPvar and SPvar_PERCENT are assigned only on
        ' costs, so on work those fields keep their defaults.
        sheetOpts.work.EV_E = GetCheckboxValue(chkWRKcdrEVE)
        sheetOpts.work.EV_L = GetCheckboxValue(chkWRKcdrEVL)
        sheetOpts.work.PV = GetCheckboxValue(chkWRKcdrPV)
        sheetOpts.work.AC_E = GetCheckboxValue(chkWRKcdrACE)
        sheetOpts.work.AC_L = GetCheckboxValue(chkWRKcdrACL)
        sheetOpts.work.SV_E = GetCheckboxValue(chkWRKcdrSVE)
        sheetOpts.work.SV_L = GetCheckboxValue(chkWRKcdrSVL)
        sheetOpts.work.CV_E = GetCheckboxValue(chkWRKcdrCVE)
        sheetOpts.work.CV_L = GetCheckboxValue(chkWRKcdrCVL)
        sheetOpts.work.SPV_E = GetCheckboxValue(chkWRKcdrSPVE)
        sheetOpts.work.SPV_L = GetCheckboxValue(chkWRKcdrSPVL)
        sheetOpts.work.SPI_E = GetCheckboxValue(chkWRKcdrSPIE)
        sheetOpts.work.SPI_L = GetCheckboxValue(chkWRKcdrSPIL)
        sheetOpts.work.CPI_E = GetCheckboxValue(chkWRKcdrCPIE)
        sheetOpts.work.CPI_L = GetCheckboxValue(chkWRKcdrCPIL)
        sheetOpts.work.SRI_E = GetCheckboxValue(chkWRKcdrSRIE)
        sheetOpts.work.SRI_L = GetCheckboxValue(chkWRKcdrSRIL)
        sheetOpts.work.TCPI_BAC_E = GetCheckboxValue(chkWRKcdrTCPIBACE)
        sheetOpts.work.TCPI_BAC_L = GetCheckboxValue(chkWRKcdrTCPIBACL)
        sheetOpts.work.TCPI_EAC_E = GetCheckboxValue(chkWRKcdrTCPIEACE)
        sheetOpts.work.TCPI_EAC_L = GetCheckboxValue(chkWRKcdrTCPIEACL)

        sheetOpts.work.PERCENT_COMP_BAC_E = GetCheckboxValue(chkWRKcdrPctCompE)
        sheetOpts.work.PERCENT_COMP_BAC_L = GetCheckboxValue(chkWRKcdrPctCompL)
        sheetOpts.work.PERCENT_SPENT_BAC_E = GetCheckboxValue(chkWRKcdrPctSpentBACE)
        sheetOpts.work.PERCENT_SPENT_BAC_L = GetCheckboxValue(chkWRKcdrPctSpentBACL)
        sheetOpts.work.PERCENT_SPENT_EAC_E = GetCheckboxValue(chkWRKcdrPctSpentEACE)
        sheetOpts.work.PERCENT_SPENT_EAC_L = GetCheckboxValue(chkWRKcdrPctSpentEACL)


        sheetOpts.work.PV_PERCENT = GetCheckboxValue(chkWRKcdrPctPV)
        sheetOpts.work.SV_PERCENT_E = GetCheckboxValue(chkWRKcdrPctSVE)
        sheetOpts.work.SV_PERCENT_L = GetCheckboxValue(chkWRKcdrPctSVL)
        sheetOpts.work.CV_PERCENT_E = GetCheckboxValue(chkWRKcdrPctCVE)
        sheetOpts.work.CV_PERCENT_L = GetCheckboxValue(chkWRKcdrPctCVL)

        ' chkwrkcdrPfactorE differs from the other work controls only in case, which VB ignores.
        sheetOpts.work.pFactor_E = GetCheckboxValue(chkwrkcdrPfactorE)
        sheetOpts.work.pFactor_L = GetCheckboxValue(chkwrkcdrPfactorL)

        sheetOpts.work.IEAC1_E = GetCheckboxValue(chkWRKcdrIEAC1E)
        sheetOpts.work.IEAC1_L = GetCheckboxValue(chkWRKcdrIEAC1L)
        sheetOpts.work.IEAC2_E = GetCheckboxValue(chkWRKcdrIEAC2E)
        sheetOpts.work.IEAC2_L = GetCheckboxValue(chkWRKcdrIEAC2L)
        sheetOpts.work.IEAC3_E = GetCheckboxValue(chkWRKcdrIEAC3E)
        sheetOpts.work.IEAC3_L = GetCheckboxValue(chkWRKcdrIEAC3L)
        sheetOpts.work.IEAC4_E = GetCheckboxValue(chkWRKcdrIEAC4E)
        sheetOpts.work.IEAC4_L = GetCheckboxValue(chkWRKcdrIEAC4L)

        sheetOpts.work.MEAC_E = GetCheckboxValue(chkWRKcdrMEACE)
        sheetOpts.work.MEAC_L = GetCheckboxValue(chkWRKcdrMEACL)

        sheetOpts.work.AV = GetCheckboxValue(chkWRKcdrAV)
        sheetOpts.work.BACorig = GetCheckboxValue(chkWRKcdrBACorig)

        sheetOpts.work.BAC = GetCheckboxValue(chkWRKcdrBAC)
        sheetOpts.work.BAC2 = GetCheckboxValue(chkWRKcdrBAC2)
        sheetOpts.work.EAC = GetCheckboxValue(chkWRKcdrEAC)

        sheetOpts.work.ACOM = GetCheckboxValue(chkWRKcdrACOM)
        sheetOpts.work.PCOM = GetCheckboxValue(chkWRKcdrPCOM)
        sheetOpts.work.SCOM_E = GetCheckboxValue(chkWRKcdrSCOM_E)
        sheetOpts.work.SCOM_L = GetCheckboxValue(chkWRKcdrSCOM_L)
        sheetOpts.work.BACdelta = GetCheckboxValue(chkWRKcdrBACdelta)
        sheetOpts.work.BACvar = GetCheckboxValue(chkWRKcdrBACvar)
        sheetOpts.work.EACvar = GetCheckboxValue(chkWRKcdrEACvar)

        sheetOpts.work.BACvar = GetCheckboxValue(chkWRKcdrBACvar)
        sheetOpts.work.EACvar = GetCheckboxValue(chkWRKcdrEACvar)
        ' The percentage variances and VAC are read in the same way as for costs, each from a
        ' chkWRKcdr box.
        sheetOpts.work.BACvar_PERCENT = GetCheckboxValue(chkWRKcdrBACvarpCT)
        sheetOpts.work.EACvar_PERCENT = GetCheckboxValue(chkWRKcdrEACvarPct)

        sheetOpts.work.VAC = GetCheckboxValue(chkWRKcdrVAC)
        sheetOpts.work.VAC_PERCENT = GetCheckboxValue(chkWRKcdrPctVAC)


        ' The quantity group mirrors the work group field for field, reading chkQTYcdr controls. A
        ' change to the figure list usually needs the same edit in all three groups.
        sheetOpts.qty.EV_E = GetCheckboxValue(chkQTYcdrEVE)
        sheetOpts.qty.EV_L = GetCheckboxValue(chkQTYcdrEVL)
        sheetOpts.qty.PV = GetCheckboxValue(chkQTYcdrPV)
        sheetOpts.qty.AC_E = GetCheckboxValue(chkQTYcdrACE)
        sheetOpts.qty.AC_L = GetCheckboxValue(chkQTYcdrACL)
        sheetOpts.qty.SV_E = GetCheckboxValue(chkQTYcdrSVE)
        sheetOpts.qty.SV_L = GetCheckboxValue(chkQTYcdrSVL)
        sheetOpts.qty.CV_E = GetCheckboxValue(chkQTYcdrCVE)
        sheetOpts.qty.CV_L = GetCheckboxValue(chkQTYcdrCVL)
        sheetOpts.qty.SPV_E = GetCheckboxValue(chkQTYcdrSPVE)
        sheetOpts.qty.SPV_L = GetCheckboxValue(chkQTYcdrSPVL)
        sheetOpts.qty.SPI_E = GetCheckboxValue(chkQTYcdrSPIE)
        sheetOpts.qty.SPI_L = GetCheckboxValue(chkQTYcdrSPIL)
        sheetOpts.qty.CPI_E = GetCheckboxValue(chkQTYcdrCPIE)
        sheetOpts.qty.CPI_L = GetCheckboxValue(chkQTYcdrCPIL)
        sheetOpts.qty.SRI_E = GetCheckboxValue(chkQTYcdrSRIE)
        sheetOpts.qty.SRI_L = GetCheckboxValue(chkQTYcdrSRIL)
        sheetOpts.qty.TCPI_BAC_E = GetCheckboxValue(chkQTYcdrTCPIBACE)
        sheetOpts.qty.TCPI_BAC_L = GetCheckboxValue(chkQTYcdrTCPIBACL)
        sheetOpts.qty.TCPI_EAC_E = GetCheckboxValue(chkQTYcdrTCPIEACE)
        sheetOpts.qty.TCPI_EAC_L = GetCheckboxValue(chkQTYcdrTCPIEACL)

        sheetOpts.qty.PERCENT_COMP_BAC_E = GetCheckboxValue(chkQTYcdrPctCompE)
        sheetOpts.qty.PERCENT_COMP_BAC_L = GetCheckboxValue(chkQTYcdrPctCompL)
        sheetOpts.qty.PERCENT_SPENT_BAC_E = GetCheckboxValue(chkQTYcdrPctSpentBACE)
        sheetOpts.qty.PERCENT_SPENT_BAC_L = GetCheckboxValue(chkQTYcdrPctSpentBACL)
        sheetOpts.qty.PERCENT_SPENT_EAC_E = GetCheckboxValue(chkQTYcdrPctSpentEACE)
        sheetOpts.qty.PERCENT_SPENT_EAC_L = GetCheckboxValue(chkQTYcdrPctSpentEACL)


        sheetOpts.qty.PV_PERCENT = GetCheckboxValue(chkQTYcdrPctPV)
        sheetOpts.qty.SV_PERCENT_E = GetCheckboxValue(chkQTYcdrPctSVE)
        sheetOpts.qty.SV_PERCENT_L = GetCheckboxValue(chkQTYcdrPctSVL)
        sheetOpts.qty.CV_PERCENT_E = GetCheckboxValue(chkQTYcdrPctCVE)
        sheetOpts.qty.CV_PERCENT_L = GetCheckboxValue(chkQTYcdrPctCVL)

        ' chkqtycdrPfactorE/L here and chkQtycdrAV below differ only in case from the chkQTYcdr
        ' names, which VB treats as the same identifiers.
        sheetOpts.qty.pFactor_E = GetCheckboxValue(chkqtycdrPfactorE)
        sheetOpts.qty.pFactor_L = GetCheckboxValue(chkqtycdrPfactorL)

        sheetOpts.qty.IEAC1_E = GetCheckboxValue(chkQTYcdrIEAC1E)
        sheetOpts.qty.IEAC1_L = GetCheckboxValue(chkQTYcdrIEAC1L)
        sheetOpts.qty.IEAC2_E = GetCheckboxValue(chkQTYcdrIEAC2E)
        sheetOpts.qty.IEAC2_L = GetCheckboxValue(chkQTYcdrIEAC2L)
        sheetOpts.qty.IEAC3_E = GetCheckboxValue(chkQTYcdrIEAC3E)
        sheetOpts.qty.IEAC3_L = GetCheckboxValue(chkQTYcdrIEAC3L)
        sheetOpts.qty.IEAC4_E = GetCheckboxValue(chkQTYcdrIEAC4E)
        sheetOpts.qty.IEAC4_L = GetCheckboxValue(chkQTYcdrIEAC4L)

        sheetOpts.qty.MEAC_E = GetCheckboxValue(chkQTYcdrMEACE)
        sheetOpts.qty.MEAC_L = GetCheckboxValue(chkQTYcdrMEACL)

        sheetOpts.qty.AV = GetCheckboxValue(chkQtycdrAV)
        sheetOpts.qty.BACorig = GetCheckboxValue(chkQTYcdrBACorig)

        sheetOpts.qty.BAC = GetCheckboxValue(chkQTYcdrBAC)
        sheetOpts.qty.BAC2 = GetCheckboxValue(chkQTYcdrBAC2)
        sheetOpts.qty.EAC = GetCheckboxValue(chkQTYcdrEAC)

        sheetOpts.qty.ACOM = GetCheckboxValue(chkQTYcdrACOM)
        sheetOpts.qty.PCOM = GetCheckboxValue(chkQTYcdrPCOM)
        sheetOpts.qty.SCOM_E = GetCheckboxValue(chkQTYcdrSCOM_E)
        sheetOpts.qty.SCOM_L = GetCheckboxValue(chkQTYcdrSCOM_L)
        sheetOpts.qty.BACdelta = GetCheckboxValue(chkQTYcdrBACdelta)
        sheetOpts.qty.BACvar = GetCheckboxValue(chkQTYcdrBACvar)
        sheetOpts.qty.EACvar = GetCheckboxValue(chkQTYcdrEACvar)

        ' The quantity percentage flags come from chkQTYcdrBACvarPct and chkQTYcdrEACvarPct,
        ' matching the work and cost pattern.
        sheetOpts.qty.BACvar_PERCENT = GetCheckboxValue(chkQTYcdrBACvarPct)
        sheetOpts.qty.EACvar_PERCENT = GetCheckboxValue(chkQTYcdrEACvarPct)
        sheetOpts.qty.VAC = GetCheckboxValue(chkQTYcdrVAC)
        sheetOpts.qty.VAC_PERCENT = GetCheckboxValue(chkQTYcdrPctVAC)

        ' Time periods
        sheetOpts.AtCompletion = GetCheckboxValue(chkAtCompletion)
        ' Property and control names differ here: Cumulative reads chkToStatus, ThisPeriod reads
        ' chkAtStatus and ToComplete reads chkRemaining. Keep this mapping in mind when renaming
        ' controls.
        sheetOpts.Cumulative = GetCheckboxValue(chkToStatus)
        sheetOpts.ThisPeriod = GetCheckboxValue(chkAtStatus)
        sheetOpts.PreviousPeriod = GetCheckboxValue(chkPreviousPeriod)
        sheetOpts.ToComplete = GetCheckboxValue(chkRemaining)

        ' The include flags read .Checked directly instead of going through GetCheckboxValue.
        ' IncludeDates comes from ChkDates, and includeResource comes from IncludeResources.
        sheetOpts.includeProject = includeProject.Checked
        sheetOpts.includeWBS = includeWBS.Checked
        sheetOpts.IncludeDates = ChkDates.Checked
        sheetOpts.includeCA = IncludeCA.Checked
        sheetOpts.includeOBS = IncludeOBS.Checked
        sheetOpts.includeResource = IncludeResources.Checked
        sheetOpts.includeStage = includeStage.Checked
        sheetOpts.includeArea = includeArea.Checked
        sheetOpts.includeUser1 = includeUser1.Checked
        sheetOpts.includeUser2 = includeUser2.Checked
        sheetOpts.IncludeUnits = IncludeUnits.Checked


        'Do four groupings
        addGroupingToStack(Grouping4, sheetOpts.Groupings)
        ' The four groupings are added from Grouping4 down to Grouping1, so Grouping1 is added
        ' last. Changing the order of these calls changes the order in which they land in
        ' sheetOpts.Groupings.
        addGroupingToStack(Grouping3, sheetOpts.Groupings)
        addGroupingToStack(Grouping2, sheetOpts.Groupings)
        addGroupingToStack(Grouping1, sheetOpts.Groupings)

        ' FinaliseOptions runs before OptionsExist, so the emptiness test is made on the options
        ' in their finalised state rather than on the raw flags set above.
        sheetOpts.FinaliseOptions()
        If sheetOpts.OptionsExist() = False Then
            MsgBox("Cost Management Report is selected, but no report options have been selected.")
            Return False
        Else
            ' The global is assigned only on success, so a failed save leaves the previously
            ' stored cost options in place.
            GlobalReportOpts.costManagaementReportOpts = sheetOpts
            Return True
        End If

    End Function
    ''' <summary>
    ''' Builds ProjectVariationsReportOptions from enable flags for each value type, a source sheet
    ''' name, one shared set of column flags and up to four groupings. It then follows the same
    ''' finalise, check and store sequence as the cost report, with
    ''' GlobalReportOpts.ProjectVariationsReportOpts as the target.
    ''' </summary>
    Private Function SaveProjectVariationReportOptions() As Boolean
        ' project Variations Report Options
        Dim sheetOpts As New ProjectVariationsReportOptions

        ' The options object is indexed by valueType. Only the cost entry receives an SP flag; the
        ' work and quantity entries get just their enabled flag.
        sheetOpts(valueType.typeCost).enabled = chkCSTpvrEnabled.Checked
        sheetOpts(valueType.typeCost).SP = chkCSTpvrSP.Checked
        sheetOpts(valueType.typeWork).enabled = chkWRKpvrEnabled.Checked
        sheetOpts(valueType.typeQty).enabled = chkQTYpvrEnabled.Checked
        ' SourceSheetName takes the text box exactly as typed. This function does no trimming and
        ' no check for an empty name.
        sheetOpts.SourceSheetName = PVRlastSheet.Text

        ' The chkXXXpvr controls give one set of column flags that applies to the report as a
        ' whole, not to each value type.
        sheetOpts.project = chkXXXpvrProject.Checked
        sheetOpts.UID = chkXXXpvrUID.Checked
        sheetOpts.level = chkXXXpvrLevel.Checked
        sheetOpts.summary = chkXXXpvrSumary.Checked
        sheetOpts.wbs = chkXXXpvrWBS.Checked
        sheetOpts.CA = chkXXXpvrCA.Checked
        sheetOpts.OBS = chkXXXpvrOBS.Checked
        sheetOpts.Resource = chkXXXpvrResource.Checked
        sheetOpts.Stage = chkXXXpvrStage.Checked
        sheetOpts.area = chkXXXpvrArea.Checked
        sheetOpts.user1 = chkXXXpvrUser1.Checked
        sheetOpts.user2 = chkXXXpvrUser2.Checked

        'Do four groupings
        addGroupingToStack(PCHgrouping4, sheetOpts.Groupings)
        ' The groupings come from the PCHgrouping controls and are added from 4 down to 1, the
        ' same order the cost report uses.
        addGroupingToStack(PCHgrouping3, sheetOpts.Groupings)
        addGroupingToStack(PCHgrouping2, sheetOpts.Groupings)
        addGroupingToStack(PCHgrouping1, sheetOpts.Groupings)


        sheetOpts.FinaliseOptions()
        If sheetOpts.OptionsExist() = False Then
            ' A False return here means the ProjectVariationsReportOpts global is not replaced.
            MsgBox("Project Variations Report is selected, but no options are selected.")
            Return False
        Else
            GlobalReportOpts.ProjectVariationsReportOpts = sheetOpts
            Return True
        End If
    End Function

    ''' <summary>
    ''' Builds VariationsReportOptions from include flags and a single report field, then applies
    ''' the same finalise, check and store steps. The result goes to
    ''' GlobalReportOpts.VariationsReportOpts.
    ''' </summary>
    Private Function SaveVariationReportOptions() As Boolean
        ' Variations Report Options
        Dim sheetOpts As New VariationsReportOptions

        ' These flags use separate Var-prefixed controls, so the variations report's columns are
        ' set independently of the cost report's include boxes.
        sheetOpts.includeProject = VarIncludeProject.Checked
        sheetOpts.includeWBS = VarIncludeWBS.Checked
        sheetOpts.IncludeDates = VarIncludeDates.Checked
        sheetOpts.includeCA = VarIncludeCA.Checked
        sheetOpts.includeOBS = VarIncludeOBS.Checked
        sheetOpts.includeResource = VarIncldueResources.Checked
        sheetOpts.includeStage = VarIncludeStage.Checked
        sheetOpts.includeArea = VarIncludeArea.Checked
        sheetOpts.includeUser1 = VarIncludeUser1.Checked
        sheetOpts.includeUser2 = VarIncludeUser2.Checked
        sheetOpts.IncludeUnits = VarIncludeUnits.Checked
        ' Only VarGrouping1 is used, and it is converted by CreateGroupingType into a single
        ' ReportField. Nothing is added to a grouping stack as the other reports do.
        sheetOpts.ReportField = CreateGroupingType(VarGrouping1)

        ' The same order holds: FinaliseOptions first, then OptionsExist decides between showing
        ' the message and storing the object.
        sheetOpts.FinaliseOptions()
        If sheetOpts.OptionsExist() = False Then
            MsgBox("Variations Report is selected, but no options are selected.")
            Return False
        Else
            GlobalReportOpts.VariationsReportOpts = sheetOpts
            Return True
        End If

    End Function

    ''' <summary>
    ''' The escalation report has one setting, the EscalationSummary checkbox. Whether an unticked
    ''' box counts as no options is decided by EscalationReportOptions.OptionsExist.
    ''' </summary>
    Private Function SaveEscalationReportOptions() As Boolean
        ' Escalation Report
        Dim sheetOpts As New EscalationReportOptions

        sheetOpts.summary = EscalationSummary.Checked

        ' On success the new object replaces GlobalReportOpts.EscalationReportOpts; on failure
        ' that member stays as it was.
        sheetOpts.FinaliseOptions()
        If sheetOpts.OptionsExist() = False Then
            MsgBox("Escalation Report is selected, but no options are selected.")
            Return False
        Else
            GlobalReportOpts.EscalationReportOpts = sheetOpts
            Return True
        End If

    End Function
    ''' <summary>
    ''' Builds EscalationSCurveOptions by setting only the cost entry's enabled flag from
    ''' EnableEscalationSCurve. The work and quantity entries are left at their defaults before the
    ''' usual finalise and check.
    ''' </summary>
    Private Function SaveEscalationSCurveOptions() As Boolean
        ' Escalation S-Curve
        Dim sheetOpts As New EscalationSCurveOptions

        ' Only the cost entry is enabled from the form. Any work or quantity entries keep the
        ' values a new EscalationSCurveOptions gives them.
        sheetOpts(valueType.typeCost).enabled = EnableEscalationSCurve.Checked

        sheetOpts.FinaliseOptions()
        If sheetOpts.OptionsExist() = False Then
            MsgBox("Escalation S-Surve is selected, but no options are selected.")
            Return False
        Else
            ' The stored object becomes GlobalReportOpts.EscalationSCurveOpts only when
            ' OptionsExist returns True.
            GlobalReportOpts.EscalationSCurveOpts = sheetOpts
            Return True
        End If
    End Function
    ''' <summary>
    ''' Mirrors the S-curve function for the histogram. It sets the cost entry's enabled flag from
    ''' EnableEscalationHist, finalises, checks, and on success stores the object in
    ''' GlobalReportOpts.EscalationhistOpts.
    ''' </summary>
    Private Function SaveEscalationHistOptions() As Boolean
        ' Escalation Histogram
        Dim sheetOpts As New EscalationHistogramOptions

        ' As with the S-curve, only the cost entry of the histogram options is taken from the
        ' form.
        sheetOpts(valueType.typeCost).enabled = EnableEscalationHist.Checked

        sheetOpts.FinaliseOptions()
        If sheetOpts.OptionsExist() = False Then
            MsgBox("Escalation Histogram is selected, but no options are selected.")
            Return False
        Else
            ' This assignment runs only on the True path, so a rejected save keeps the earlier
            ' histogram options.
            GlobalReportOpts.EscalationhistOpts = sheetOpts
            Return True
        End If
    End Function


#End Region

End Class
