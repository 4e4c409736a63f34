Imports Microsoft.Office.Interop.Excel
Imports System.Drawing.Color
Imports BoldUI

Partial Friend Class frmCrossTab
    Inherits System.Windows.Forms.Form

#Region "Custom Data Report"

    ''' <summary>
    ''' Reads every custom data report checkbox on the form into a new CustomDataReportOptions and
    ''' publishes it globally. Returns False, after telling the user, when the finalised options
    ''' hold no selection; returns True once the settings are stored. Callers should go on to report
    ''' generation only on True.
    ''' </summary>
    Private Function SaveCDReportOptions() As Boolean

        ' A fresh object is built on every call, so no ticks carry over from an earlier save.
        ' Every value the report should use has to be assigned below, and anything not assigned
        ' keeps the value a new CustomDataReportOptions starts with.
        Dim custOpts As New CustomDataReportOptions

        'Set the EV data options CST
        custOpts(valueType.typeCost).EV_E = GetCheckboxValue(chkCSTcdrEVE)
        ' Each of the three measures, Cost, Work and Qty, has its own option set, reached through
        ' the valueType indexer. A checkbox affects only the set it is assigned to, so a new field
        ' must be wired separately into each measure that should offer it.
        custOpts(valueType.typeCost).EV_L = GetCheckboxValue(chkCSTcdrEVL)
        ' EV2_E and EV2_L are a second pair beside EV_E and EV_L, each read from its own checkbox,
        ' so ticking chkCSTcdrEVE alone sets EV_E in the cost set and leaves EV2_E as
        ' chkCSTcdrEV2E reads.
        custOpts(valueType.typeCost).EV2_E = GetCheckboxValue(chkCSTcdrEV2E)
        custOpts(valueType.typeCost).EV2_L = GetCheckboxValue(chkCSTcdrEV2L)
        'Planned Value
        custOpts(valueType.typeCost).PV2 = GetCheckboxValue(chkCSTcdrPV2)
        ' The cost block assigns PV2 before PV, while the work and quantity blocks assign PV
        ' first. No line in this method reads a field back before FinaliseOptions, so the method
        ' does not depend on the order of assignments inside a block.
        custOpts(valueType.typeCost).PV = GetCheckboxValue(chkCSTcdrPV)
        'Actual Cost
        custOpts(valueType.typeCost).AC_E = GetCheckboxValue(chkCSTcdrACE)
        ' Within each pair the _E field is read from the control whose name ends in E and the _L
        ' field from the one ending in L, as AC_E and AC_L are here.
        custOpts(valueType.typeCost).AC_L = GetCheckboxValue(chkCSTcdrACL)
        'ETC
        custOpts(valueType.typeCost).ETC_E = GetCheckboxValue(chkCSTcdrETCE)
        ' ETC_L ends the base-value group for cost, which holds EV, EV2, PV, PV2, AC and ETC. The
        ' work and quantity blocks open with the same group, and the cost block then moves to its
        ' SP-prefixed fields before the variances.
        custOpts(valueType.typeCost).ETC_L = GetCheckboxValue(chkCSTcdrETCL)
        'Special Primary EVM
        custOpts(valueType.typeCost).ESP_E = GetCheckboxValue(chkSPcdrESPE)
        ' ESP_E and ESP_L come from chkSPcdr controls rather than chkCSTcdr ones but still land in
        ' the cost set. Every chkSPcdr control read in this method, including those written
        ' chkspcdr, is written into the cost set and no other.
        custOpts(valueType.typeCost).ESP_L = GetCheckboxValue(chkSPcdrESPL)
        ' Of the three sets, only the cost set is given ESP_E, ESP_L, PSP and SP, the P, PP, SPSV
        ' and Pvar values with their percentages, and SPSPI and PPI. The work and quantity sets
        ' keep their initial values for these fields.
        custOpts(valueType.typeCost).PSP = GetCheckboxValue(chkSPcdrPSP)
        'Schedule and Cost Var's
        custOpts(valueType.typeCost).SV_E = GetCheckboxValue(chkCSTcdrSVE)
        ' Cost variances are set as _E/_L pairs in the order SV, SV2, CV, CV2, then SPV2, ten
        ' assignments in all. A variance added to cost also needs its own lines in the work and
        ' quantity blocks if those measures should show it.
        custOpts(valueType.typeCost).SV_L = GetCheckboxValue(chkCSTcdrSVL)
        custOpts(valueType.typeCost).SV2_E = GetCheckboxValue(chkCSTcdrSV2E)
        custOpts(valueType.typeCost).SV2_L = GetCheckboxValue(chkCSTcdrSV2L)
        ' CV and CV2 pairs mirror SV and SV2. Each of these eight fields reads a control whose
        ' suffix repeats the field name, for instance CV2_L from chkCSTcdrCV2L.
        custOpts(valueType.typeCost).CV_E = GetCheckboxValue(chkCSTcdrCVE)
        custOpts(valueType.typeCost).CV_L = GetCheckboxValue(chkCSTcdrCVL)
        custOpts(valueType.typeCost).CV2_E = GetCheckboxValue(chkCSTcdrCV2E)
        custOpts(valueType.typeCost).CV2_L = GetCheckboxValue(chkCSTcdrCV2L)
        ' The cost set is given SPV2_E and SPV2_L here but no SPV_E or SPV_L. The work and
        ' quantity sets receive all four.
        custOpts(valueType.typeCost).SPV2_E = GetCheckboxValue(chkCSTcdrSPV2E)
        custOpts(valueType.typeCost).SPV2_L = GetCheckboxValue(chkCSTcdrSPV2L)
        'Performance Indices
        custOpts(valueType.typeCost).SPI_E = GetCheckboxValue(chkCSTcdrSPIE)
        ' The index group starts with SPI, CPI and SRI pairs and continues with TCPI measured
        ' against BAC and against EAC. Because TCPI_BAC and TCPI_EAC are separate fields, each
        ' basis can be ticked without the other.
        custOpts(valueType.typeCost).SPI_L = GetCheckboxValue(chkCSTcdrSPIL)
        custOpts(valueType.typeCost).CPI_E = GetCheckboxValue(chkCSTcdrCPIE)
        custOpts(valueType.typeCost).CPI_L = GetCheckboxValue(chkCSTcdrCPIL)
        ' SRI sits between CPI and the TCPI pairs in all three blocks, so the index groups can be
        ' compared across measures line by line.
        custOpts(valueType.typeCost).SRI_E = GetCheckboxValue(chkCSTcdrSRIE)
        custOpts(valueType.typeCost).SRI_L = GetCheckboxValue(chkCSTcdrSRIL)
        custOpts(valueType.typeCost).TCPI_BAC_E = GetCheckboxValue(chkCSTcdrTCPIBACE)
        custOpts(valueType.typeCost).TCPI_BAC_L = GetCheckboxValue(chkCSTcdrTCPIBACL)
        custOpts(valueType.typeCost).TCPI_EAC_E = GetCheckboxValue(chkCSTcdrTCPIEACE)
        custOpts(valueType.typeCost).TCPI_EAC_L = GetCheckboxValue(chkCSTcdrTCPIEACL)
        ' PERCENT_COMP_BAC is fed by the chkCSTcdrEVPctComp controls, whose names do not contain
        ' the field name, so tracing this field to its checkbox by name alone will miss it. The
        ' same holds in the work and quantity blocks.
        custOpts(valueType.typeCost).PERCENT_COMP_BAC_E = GetCheckboxValue(chkCSTcdrEVPctCompE)
        custOpts(valueType.typeCost).PERCENT_COMP_BAC_L = GetCheckboxValue(chkCSTcdrEVPctCompL)
        ' Percent spent is kept twice, against BAC and against EAC, each with its own _E/_L pair,
        ' giving four flags that are set independently.
        custOpts(valueType.typeCost).PERCENT_SPENT_BAC_E = GetCheckboxValue(chkCSTcdrPctSpentBACE)
        custOpts(valueType.typeCost).PERCENT_SPENT_BAC_L = GetCheckboxValue(chkCSTcdrPctSpentBACL)
        custOpts(valueType.typeCost).PERCENT_SPENT_EAC_E = GetCheckboxValue(chkCSTcdrPctSpentEACE)
        custOpts(valueType.typeCost).PERCENT_SPENT_EAC_L = GetCheckboxValue(chkCSTcdrPctSpentEACL)
        ' PV_PERCENT is a single flag, matching the single PV and PV2 flags, whereas the SV and CV
        ' percentages that follow are _E/_L pairs.
        custOpts(valueType.typeCost).PV_PERCENT = GetCheckboxValue(chkCSTcdrPctPV)
        custOpts(valueType.typeCost).SV_PERCENT_E = GetCheckboxValue(chkCSTcdrPctSVE)
        custOpts(valueType.typeCost).SV_PERCENT_L = GetCheckboxValue(chkCSTcdrPctSVL)
        ' The CV percentage pair follows the SV one. Each is read from the chkCSTcdrPct control
        ' with the field's own suffix.
        custOpts(valueType.typeCost).CV_PERCENT_E = GetCheckboxValue(chkCSTcdrPctCVE)
        custOpts(valueType.typeCost).CV_PERCENT_L = GetCheckboxValue(chkCSTcdrPctCVL)
        ' Like every line in this method, this copies the state of exactly the control named. The
        ' form must therefore expose every checkbox named here under that exact name.
        custOpts(valueType.typeCost).SPV_PERCENT_E = GetCheckboxValue(chkCstcdrPctSPVE)
        custOpts(valueType.typeCost).SPV_PERCENT_L = GetCheckboxValue(chkCstcdrPctSPVE)
        ' The P, PP, SPSV and PVar percentage pairs read chkSPcdrPct controls and appear only in
        ' this block. The field is spelled PVar_PERCENT here, while the plain variance pair set
        ' later is Pvar_E and Pvar_L.
        custOpts(valueType.typeCost).P_PERCENT_E = GetCheckboxValue(chkSPcdrPctPE)
        custOpts(valueType.typeCost).P_PERCENT_L = GetCheckboxValue(chkSPcdrPctPL)
        custOpts(valueType.typeCost).PP_PERCENT_E = GetCheckboxValue(chkSPcdrPctPPE)
        custOpts(valueType.typeCost).PP_PERCENT_L = GetCheckboxValue(chkSPcdrPctPPL)
        custOpts(valueType.typeCost).SPSV_PERCENT_E = GetCheckboxValue(chkSPcdrPctSPSVE)
        custOpts(valueType.typeCost).SPSV_PERCENT_L = GetCheckboxValue(chkSPcdrPctSPSVL)
        custOpts(valueType.typeCost).PVar_PERCENT_E = GetCheckboxValue(chkSPcdrPctPVarE)
        custOpts(valueType.typeCost).PVar_PERCENT_L = GetCheckboxValue(chkSPcdrPctPVarL)
        'IEACs and Variances
        custOpts(valueType.typeCost).IEAC1_E = GetCheckboxValue(chkCSTcdrIEAC1E)
        ' IEAC1 to IEAC4 are four independent pairs, and MEAC then adds a fifth, for ten
        ' assignments in this group. Each numbered pair maps to the control carrying the same
        ' number, for example IEAC3_L from chkCSTcdrIEAC3L.
        custOpts(valueType.typeCost).IEAC1_L = GetCheckboxValue(chkCSTcdrIEAC1L)
        custOpts(valueType.typeCost).IEAC2_E = GetCheckboxValue(chkCSTcdrIEAC2E)
        custOpts(valueType.typeCost).IEAC2_L = GetCheckboxValue(chkCSTcdrIEAC2L)
        custOpts(valueType.typeCost).IEAC3_E = GetCheckboxValue(chkCSTcdrIEAC3E)
        custOpts(valueType.typeCost).IEAC3_L = GetCheckboxValue(chkCSTcdrIEAC3L)
        custOpts(valueType.typeCost).IEAC4_E = GetCheckboxValue(chkCSTcdrIEAC4E)
        custOpts(valueType.typeCost).IEAC4_L = GetCheckboxValue(chkCSTcdrIEAC4L)
        ' MEAC_E and MEAC_L close the estimate group for cost, and the work and quantity blocks
        ' end their estimate groups with the same MEAC pair.
        custOpts(valueType.typeCost).MEAC_E = GetCheckboxValue(chkCSTcdrMEACE)
        custOpts(valueType.typeCost).MEAC_L = GetCheckboxValue(chkCSTcdrMEACL)
        'Risk Variables
        custOpts(valueType.typeCost).SS_E = GetCheckboxValue(chkCSTcdrSSE)
        ' The risk group sets thirteen fields per measure: the SS, SF, ED, ES and ESdate pairs
        ' plus the single BS, BF and PD flags. The work and quantity risk groups set the same
        ' thirteen.
        custOpts(valueType.typeCost).SS_L = GetCheckboxValue(chkCSTcdrSSL)
        custOpts(valueType.typeCost).SF_E = GetCheckboxValue(chkCSTcdrSFE)
        custOpts(valueType.typeCost).SF_L = GetCheckboxValue(chkCSTcdrSFL)
        custOpts(valueType.typeCost).ED_E = GetCheckboxValue(chkCSTcdrEDE)
        custOpts(valueType.typeCost).ED_L = GetCheckboxValue(chkCSTcdrEDL)
        ' BS, BF and PD have no _E/_L pair. Each is a single flag per measure, as are AT, PV, PV2,
        ' PV_PERCENT and the standalone BAC, BAC2, EAC, SP and VAC.
        custOpts(valueType.typeCost).BS = GetCheckboxValue(chkCSTcdrBS)
        ' BS and BF each read one checkbox, so unlike their paired neighbours there is no _E or _L
        ' choice for them in any measure.
        custOpts(valueType.typeCost).BF = GetCheckboxValue(chkCSTcdrBF)
        custOpts(valueType.typeCost).PD = GetCheckboxValue(chkCSTcdrPD)
        ' ES and ESdate are separate pairs, so ES_E and ESdate_E can differ. Their controls end in
        ' ESE, ESL, ESdateE and ESdateL.
        custOpts(valueType.typeCost).ES_E = GetCheckboxValue(chkCSTcdrESE)
        custOpts(valueType.typeCost).ES_L = GetCheckboxValue(chkCSTcdrESL)
        custOpts(valueType.typeCost).ESdate_E = GetCheckboxValue(chkCSTcdrESdateE)
        custOpts(valueType.typeCost).ESdate_L = GetCheckboxValue(chkCSTcdrESdateL)
        'Adding Time Fields
        custOpts(valueType.typeCost).AT = GetCheckboxValue(chkCSTcdrAT)
        ' The time group for every measure holds AT plus twelve _E/_L pairs from SVt through
        ' IEAC4t, 25 assignments. Cost then appends six SP pairs, P, PP, SPSV, Pvar, SPSPI and
        ' PPI, bringing its group to 37.
        custOpts(valueType.typeCost).SVt_E = GetCheckboxValue(chkCSTcdrSVTE)
        custOpts(valueType.typeCost).SVt_L = GetCheckboxValue(chkCSTcdrSVTL)
        ' SVtPercent is its own pair next to SVt, read from the chkCSTcdrSVTpct controls, so the
        ' time variance and its percentage are chosen separately.
        custOpts(valueType.typeCost).SVtPercent_E = GetCheckboxValue(chkCSTcdrSVTpctE)
        custOpts(valueType.typeCost).SVtPercent_L = GetCheckboxValue(chkCSTcdrSVTpctL)
        custOpts(valueType.typeCost).SPIt_E = GetCheckboxValue(chkCSTcdrSPItE)
        custOpts(valueType.typeCost).SPIt_L = GetCheckboxValue(chkCSTcdrSPItL)
        custOpts(valueType.typeCost).TSPIpd_E = GetCheckboxValue(chkCSTcdrTSPIpdE)
        custOpts(valueType.typeCost).TSPIpd_L = GetCheckboxValue(chkCSTcdrTSPIpdL)
        custOpts(valueType.typeCost).TSPIed_E = GetCheckboxValue(chkCSTcdrTSPIedE)
        custOpts(valueType.typeCost).TSPIed_L = GetCheckboxValue(chkCSTcdrTSPIedL)
        ' VACt and IEACt are time pairs kept apart from the VAC flag and the IEAC pairs, so this
        ' method copies a time checkbox only into its t-suffixed field.
        custOpts(valueType.typeCost).VACt_E = GetCheckboxValue(chkCSTcdrVACtE)
        custOpts(valueType.typeCost).VACt_L = GetCheckboxValue(chkCSTcdrVACtL)
        custOpts(valueType.typeCost).IEACt_E = GetCheckboxValue(chkCSTcdrIEACtE)
        custOpts(valueType.typeCost).IEACt_L = GetCheckboxValue(chkCSTcdrIEACtL)
        ' IEACTdate is a pair of its own, separate from IEACt, fed by the chkCSTcdrIEACtDate
        ' controls. The four numbered IEACt pairs follow, each from the control with the matching
        ' number.
        custOpts(valueType.typeCost).IEACTdate_E = GetCheckboxValue(chkCSTcdrIEACtDateE)
        custOpts(valueType.typeCost).IEACTdate_L = GetCheckboxValue(chkCSTcdrIEACtDateL)
        custOpts(valueType.typeCost).IEAC1t_E = GetCheckboxValue(chkCSTcdrIEAC1tE)
        custOpts(valueType.typeCost).IEAC1t_L = GetCheckboxValue(chkCSTcdrIEAC1tL)
        custOpts(valueType.typeCost).IEAC2t_E = GetCheckboxValue(chkCSTcdrIEAC2tE)
        custOpts(valueType.typeCost).IEAC2t_L = GetCheckboxValue(chkCSTcdrIEAC2tL)
        custOpts(valueType.typeCost).IEAC3t_E = GetCheckboxValue(chkCSTcdrIEAC3tE)
        custOpts(valueType.typeCost).IEAC3t_L = GetCheckboxValue(chkCSTcdrIEAC3tL)
        custOpts(valueType.typeCost).IEAC4t_E = GetCheckboxValue(chkCSTcdrIEAC4tE)
        custOpts(valueType.typeCost).IEAC4t_L = GetCheckboxValue(chkCSTcdrIEAC4tL)
        ' These four lines spell the control prefix chkspcdr. Because names are matched without
        ' regard to case, they read the SP group's controls like the lines after them, and their
        ' values go into the cost set only.
        custOpts(valueType.typeCost).P_E = GetCheckboxValue(chkspcdrPE)
        custOpts(valueType.typeCost).P_L = GetCheckboxValue(chkspcdrPL)
        custOpts(valueType.typeCost).PP_E = GetCheckboxValue(chkspcdrPPE)
        custOpts(valueType.typeCost).PP_L = GetCheckboxValue(chkspcdrPPL)
        custOpts(valueType.typeCost).SPSV_E = GetCheckboxValue(chkSPcdrSPSVE)
        custOpts(valueType.typeCost).SPSV_L = GetCheckboxValue(chkSPcdrSPSVL)
        custOpts(valueType.typeCost).Pvar_E = GetCheckboxValue(chkSPcdrPVARE)
        custOpts(valueType.typeCost).Pvar_L = GetCheckboxValue(chkSPcdrPVARL)
        ' SPSPI and PPI are index pairs placed under the time heading rather than with the
        ' performance indices above. Where a line sits in this method does not change which field
        ' it sets.
        custOpts(valueType.typeCost).SPSPI_E = GetCheckboxValue(chkSPcdrSPSPIE)
        custOpts(valueType.typeCost).SPSPI_L = GetCheckboxValue(chkSPcdrSPSPIL)
        custOpts(valueType.typeCost).PPI_E = GetCheckboxValue(chkSPcdrPPIE)
        custOpts(valueType.typeCost).PPI_L = GetCheckboxValue(chkSPcdrPPIL)
        'Standalone Fields CST
        custOpts(valueType.typeCost).BAC = GetCheckboxValue(chkCSTcdrBAC)
        ' Of the standalone flags, only SP is read from a chkSPcdr control. BAC, BAC2, EAC and VAC
        ' come from chkCSTcdr controls, and the work and quantity blocks set those four from their
        ' own prefixes.
        custOpts(valueType.typeCost).BAC2 = GetCheckboxValue(chkCSTcdrBAC2)
        custOpts(valueType.typeCost).EAC = GetCheckboxValue(chkCSTcdrEAC)
        custOpts(valueType.typeCost).SP = GetCheckboxValue(chkSPcdrSP)
        ' VAC is a single flag, distinct from the VACt pair in the time group, which reads
        ' chkCSTcdrVACtE and chkCSTcdrVACtL.
        custOpts(valueType.typeCost).VAC = GetCheckboxValue(chkCSTcdrVAC)

        'Set the EV data options Work
        custOpts(valueType.typeWork).EV_E = GetCheckboxValue(chkWRKcdrEVE)
        ' The work block follows the cost block's control naming with the chkWRKcdr prefix. A line
        ' keeps the suffix of its cost counterpart, so EV_L reads chkWRKcdrEVL where cost reads
        ' chkCSTcdrEVL.
        custOpts(valueType.typeWork).EV_L = GetCheckboxValue(chkWRKcdrEVL)
        custOpts(valueType.typeWork).EV2_E = GetCheckboxValue(chkWRKcdrEV2E)
        custOpts(valueType.typeWork).EV2_L = GetCheckboxValue(chkWRKcdrEV2L)
        ' The work and quantity sets are filled without the section comments used for cost. The
        ' same groups still apply: base values, variances, indices, percentages, IEACs and MEAC,
        ' followed by the standalone, risk and time fields.
        custOpts(valueType.typeWork).PV = GetCheckboxValue(chkWRKcdrPV)
        custOpts(valueType.typeWork).PV2 = GetCheckboxValue(chkWRKcdrPV2)
        custOpts(valueType.typeWork).AC_E = GetCheckboxValue(chkWRKcdrACE)
        custOpts(valueType.typeWork).AC_L = GetCheckboxValue(chkWRKcdrACL)
        custOpts(valueType.typeWork).ETC_E = GetCheckboxValue(chkWRKcdrETCE)
        custOpts(valueType.typeWork).ETC_L = GetCheckboxValue(chkWRKcdrETCL)
        ' The work variance group has twelve assignments, with SV, SV2, CV, CV2, SPV and SPV2 each
        ' set as a pair.
        custOpts(valueType.typeWork).SV_E = GetCheckboxValue(chkWRKcdrSVE)
        custOpts(valueType.typeWork).SV_L = GetCheckboxValue(chkWRKcdrSVL)
        custOpts(valueType.typeWork).SV2_E = GetCheckboxValue(chkWRKcdrSV2E)
        custOpts(valueType.typeWork).SV2_L = GetCheckboxValue(chkWRKcdrSV2L)
        custOpts(valueType.typeWork).CV_E = GetCheckboxValue(chkWRKcdrCVE)
        custOpts(valueType.typeWork).CV_L = GetCheckboxValue(chkWRKcdrCVL)
        custOpts(valueType.typeWork).CV2_E = GetCheckboxValue(chkWRKcdrCV2E)
        custOpts(valueType.typeWork).CV2_L = GetCheckboxValue(chkWRKcdrCV2L)
        custOpts(valueType.typeWork).SPV_E = GetCheckboxValue(chkWRKcdrSPVE)
        custOpts(valueType.typeWork).SPV_L = GetCheckboxValue(chkWRKcdrSPVL)
        custOpts(valueType.typeWork).SPV2_E = GetCheckboxValue(chkWRKcdrSPV2E)
        custOpts(valueType.typeWork).SPV2_L = GetCheckboxValue(chkWRKcdrSPV2L)
        ' Work indices match cost: SPI, CPI, SRI and the two TCPI bases, each a pair read from
        ' chkWRKcdr controls.
        custOpts(valueType.typeWork).SPI_E = GetCheckboxValue(chkWRKcdrSPIE)
        custOpts(valueType.typeWork).SPI_L = GetCheckboxValue(chkWRKcdrSPIL)
        custOpts(valueType.typeWork).CPI_E = GetCheckboxValue(chkWRKcdrCPIE)
        custOpts(valueType.typeWork).CPI_L = GetCheckboxValue(chkWRKcdrCPIL)
        custOpts(valueType.typeWork).SRI_E = GetCheckboxValue(chkWRKcdrSRIE)
        custOpts(valueType.typeWork).SRI_L = GetCheckboxValue(chkWRKcdrSRIL)
        custOpts(valueType.typeWork).TCPI_BAC_E = GetCheckboxValue(chkWRKcdrTCPIBACE)
        custOpts(valueType.typeWork).TCPI_BAC_L = GetCheckboxValue(chkWRKcdrTCPIBACL)
        custOpts(valueType.typeWork).TCPI_EAC_E = GetCheckboxValue(chkWRKcdrTCPIEACE)
        custOpts(valueType.typeWork).TCPI_EAC_L = GetCheckboxValue(chkWRKcdrTCPIEACL)
        ' Work percentages follow the cost list, reading the chkWRKcdrEVPctComp, chkWRKcdrPctSpent
        ' and chkWRKcdrPct controls.
        custOpts(valueType.typeWork).PERCENT_COMP_BAC_E = GetCheckboxValue(chkWRKcdrEVPctCompE)
        custOpts(valueType.typeWork).PERCENT_COMP_BAC_L = GetCheckboxValue(chkWRKcdrEVPctCompL)
        custOpts(valueType.typeWork).PERCENT_SPENT_BAC_E = GetCheckboxValue(chkWRKcdrPctSpentBACE)
        custOpts(valueType.typeWork).PERCENT_SPENT_BAC_L = GetCheckboxValue(chkWRKcdrPctSpentBACL)
        custOpts(valueType.typeWork).PERCENT_SPENT_EAC_E = GetCheckboxValue(chkWRKcdrPctSpentEACE)
        custOpts(valueType.typeWork).PERCENT_SPENT_EAC_L = GetCheckboxValue(chkWRKcdrPctSpentEACL)
        custOpts(valueType.typeWork).PV_PERCENT = GetCheckboxValue(chkWRKcdrPctPV)
        custOpts(valueType.typeWork).SV_PERCENT_E = GetCheckboxValue(chkWRKcdrPctSVE)
        custOpts(valueType.typeWork).SV_PERCENT_L = GetCheckboxValue(chkWRKcdrPctSVL)
        custOpts(valueType.typeWork).CV_PERCENT_E = GetCheckboxValue(chkWRKcdrPctCVE)
        custOpts(valueType.typeWork).CV_PERCENT_L = GetCheckboxValue(chkWRKcdrPctCVL)
        custOpts(valueType.typeWork).SPV_PERCENT_E = GetCheckboxValue(chkWrkcdrPctSPVE)
        custOpts(valueType.typeWork).SPV_PERCENT_L = GetCheckboxValue(chkWrkcdrPctSPVE)
        ' Work IEAC1 to IEAC4 and MEAC are ten assignments, matching cost, each from the chkWRKcdr
        ' control of the same suffix.
        custOpts(valueType.typeWork).IEAC1_E = GetCheckboxValue(chkWRKcdrIEAC1E)
        custOpts(valueType.typeWork).IEAC1_L = GetCheckboxValue(chkWRKcdrIEAC1L)
        custOpts(valueType.typeWork).IEAC2_E = GetCheckboxValue(chkWRKcdrIEAC2E)
        custOpts(valueType.typeWork).IEAC2_L = GetCheckboxValue(chkWRKcdrIEAC2L)
        custOpts(valueType.typeWork).IEAC3_E = GetCheckboxValue(chkWRKcdrIEAC3E)
        custOpts(valueType.typeWork).IEAC3_L = GetCheckboxValue(chkWRKcdrIEAC3L)
        custOpts(valueType.typeWork).IEAC4_E = GetCheckboxValue(chkWRKcdrIEAC4E)
        custOpts(valueType.typeWork).IEAC4_L = GetCheckboxValue(chkWRKcdrIEAC4L)
        custOpts(valueType.typeWork).MEAC_E = GetCheckboxValue(chkWRKcdrMEACE)
        custOpts(valueType.typeWork).MEAC_L = GetCheckboxValue(chkWRKcdrMEACL)
        'Standalone Fields Work
        custOpts(valueType.typeWork).BAC = GetCheckboxValue(chkWRKcdrBAC)
        ' Unlike cost, which sets its standalone flags after the time group, the work block sets
        ' BAC, BAC2, EAC and VAC before its risk and time groups. Every line writes a different
        ' field and none reads one back, so this placement does not change what the method stores.
        custOpts(valueType.typeWork).BAC2 = GetCheckboxValue(chkWRKcdrBAC2)
        custOpts(valueType.typeWork).EAC = GetCheckboxValue(chkWRKcdrEAC)
        custOpts(valueType.typeWork).VAC = GetCheckboxValue(chkWRKcdrVAC)
        'Risk variables
        custOpts(valueType.typeWork).SS_E = GetCheckboxValue(chkWRKcdrSSE)
        ' The work risk group sets the same thirteen fields as cost, each from the chkWRKcdr
        ' control with the cost control's suffix.
        custOpts(valueType.typeWork).SS_L = GetCheckboxValue(chkWRKcdrSSL)
        custOpts(valueType.typeWork).SF_E = GetCheckboxValue(chkWRKcdrSFE)
        custOpts(valueType.typeWork).SF_L = GetCheckboxValue(chkWRKcdrSFL)
        custOpts(valueType.typeWork).ED_E = GetCheckboxValue(chkWRKcdrEDE)
        custOpts(valueType.typeWork).ED_L = GetCheckboxValue(chkWRKcdrEDL)
        custOpts(valueType.typeWork).BS = GetCheckboxValue(chkWRKcdrBS)
        custOpts(valueType.typeWork).BF = GetCheckboxValue(chkWRKcdrBF)
        ' PD, like BS and BF, is one flag per measure, and the work block reads chkWRKcdrPD for
        ' it.
        custOpts(valueType.typeWork).PD = GetCheckboxValue(chkWRKcdrPD)
        custOpts(valueType.typeWork).ES_E = GetCheckboxValue(chkWRKcdrESE)
        custOpts(valueType.typeWork).ES_L = GetCheckboxValue(chkWRKcdrESL)
        custOpts(valueType.typeWork).ESdate_E = GetCheckboxValue(chkWRKcdrESdateE)
        custOpts(valueType.typeWork).ESdate_L = GetCheckboxValue(chkWRKcdrESdateL)
        'Adding Time Fields
        custOpts(valueType.typeWork).AT = GetCheckboxValue(chkWRKcdrAT)
        ' The work time group has only the 25 shared assignments, AT plus the twelve pairs from
        ' SVt to IEAC4t.
        custOpts(valueType.typeWork).SVt_E = GetCheckboxValue(chkWRKcdrSVTE)
        custOpts(valueType.typeWork).SVt_L = GetCheckboxValue(chkWRKcdrSVTL)
        custOpts(valueType.typeWork).SVtPercent_E = GetCheckboxValue(chkWRKcdrSVTpctE)
        custOpts(valueType.typeWork).SVtPercent_L = GetCheckboxValue(chkWRKcdrSVTpctL)
        custOpts(valueType.typeWork).SPIt_E = GetCheckboxValue(chkWRKcdrSPItE)
        custOpts(valueType.typeWork).SPIt_L = GetCheckboxValue(chkWRKcdrSPItL)
        custOpts(valueType.typeWork).TSPIpd_E = GetCheckboxValue(chkWRKcdrTSPIpdE)
        custOpts(valueType.typeWork).TSPIpd_L = GetCheckboxValue(chkWRKcdrTSPIpdL)
        custOpts(valueType.typeWork).TSPIed_E = GetCheckboxValue(chkWRKcdrTSPIedE)
        custOpts(valueType.typeWork).TSPIed_L = GetCheckboxValue(chkWRKcdrTSPIedL)
        custOpts(valueType.typeWork).VACt_E = GetCheckboxValue(chkWRKcdrVACtE)
        custOpts(valueType.typeWork).VACt_L = GetCheckboxValue(chkWRKcdrVACtL)
        custOpts(valueType.typeWork).IEACt_E = GetCheckboxValue(chkWRKcdrIEACtE)
        custOpts(valueType.typeWork).IEACt_L = GetCheckboxValue(chkWRKcdrIEACtL)
        custOpts(valueType.typeWork).IEACTdate_E = GetCheckboxValue(chkWRKcdrIEACtDateE)
        custOpts(valueType.typeWork).IEACTdate_L = GetCheckboxValue(chkWRKcdrIEACtDateL)
        custOpts(valueType.typeWork).IEAC1t_E = GetCheckboxValue(chkWRKcdrIEAC1tE)
        custOpts(valueType.typeWork).IEAC1t_L = GetCheckboxValue(chkWRKcdrIEAC1tL)
        custOpts(valueType.typeWork).IEAC2t_E = GetCheckboxValue(chkWRKcdrIEAC2tE)
        custOpts(valueType.typeWork).IEAC2t_L = GetCheckboxValue(chkWRKcdrIEAC2tL)
        custOpts(valueType.typeWork).IEAC3t_E = GetCheckboxValue(chkWRKcdrIEAC3tE)
        custOpts(valueType.typeWork).IEAC3t_L = GetCheckboxValue(chkWRKcdrIEAC3tL)
        custOpts(valueType.typeWork).IEAC4t_E = GetCheckboxValue(chkWRKcdrIEAC4tE)
        custOpts(valueType.typeWork).IEAC4t_L = GetCheckboxValue(chkWRKcdrIEAC4tL)

        'Set the EV data options Quantity
        custOpts(valueType.typeQty).EV_E = GetCheckboxValue(chkQTYcdrEVE)
        ' The quantity block sets the same fields in the same order as the work block, with
        ' chkQTYcdr controls in place of chkWRKcdr ones. Comparing the two blocks line by line is
        ' the quickest check when either is edited.
        custOpts(valueType.typeQty).EV_L = GetCheckboxValue(chkQTYcdrEVL)
        custOpts(valueType.typeQty).EV2_E = GetCheckboxValue(chkQTYcdrEV2E)
        custOpts(valueType.typeQty).EV2_L = GetCheckboxValue(chkQTYcdrEV2L)
        custOpts(valueType.typeQty).PV = GetCheckboxValue(chkQTYcdrPV)
        custOpts(valueType.typeQty).PV2 = GetCheckboxValue(chkQTYcdrPV2)
        custOpts(valueType.typeQty).AC_E = GetCheckboxValue(chkQTYcdrACE)
        custOpts(valueType.typeQty).AC_L = GetCheckboxValue(chkQTYcdrACL)
        custOpts(valueType.typeQty).ETC_E = GetCheckboxValue(chkQTYcdrETCE)
        custOpts(valueType.typeQty).ETC_L = GetCheckboxValue(chkQTYcdrETCL)
        ' Quantity variances include the SPV pair, as work does, for twelve variance assignments
        ' in this block.
        custOpts(valueType.typeQty).SV_E = GetCheckboxValue(chkQTYcdrSVE)
        custOpts(valueType.typeQty).SV_L = GetCheckboxValue(chkQTYcdrSVL)
        custOpts(valueType.typeQty).SV2_E = GetCheckboxValue(chkQTYcdrSV2E)
        custOpts(valueType.typeQty).SV2_L = GetCheckboxValue(chkQTYcdrSV2L)
        custOpts(valueType.typeQty).CV_E = GetCheckboxValue(chkQTYcdrCVE)
        custOpts(valueType.typeQty).CV_L = GetCheckboxValue(chkQTYcdrCVL)
        custOpts(valueType.typeQty).CV2_E = GetCheckboxValue(chkQTYcdrCV2E)
        custOpts(valueType.typeQty).CV2_L = GetCheckboxValue(chkQTYcdrCV2L)
        custOpts(valueType.typeQty).SPV_E = GetCheckboxValue(chkQTYcdrSPVE)
        custOpts(valueType.typeQty).SPV_L = GetCheckboxValue(chkQTYcdrSPVL)
        custOpts(valueType.typeQty).SPV2_E = GetCheckboxValue(chkQTYcdrSPV2E)
        custOpts(valueType.typeQty).SPV2_L = GetCheckboxValue(chkQTYcdrSPV2L)
        custOpts(valueType.typeQty).SPI_E = GetCheckboxValue(chkQTYcdrSPIE)
        custOpts(valueType.typeQty).SPI_L = GetCheckboxValue(chkQTYcdrSPIL)
        custOpts(valueType.typeQty).CPI_E = GetCheckboxValue(chkQTYcdrCPIE)
        custOpts(valueType.typeQty).CPI_L = GetCheckboxValue(chkQTYcdrCPIL)
        custOpts(valueType.typeQty).SRI_E = GetCheckboxValue(chkQTYcdrSRIE)
        custOpts(valueType.typeQty).SRI_L = GetCheckboxValue(chkQTYcdrSRIL)
        custOpts(valueType.typeQty).TCPI_BAC_E = GetCheckboxValue(chkQTYcdrTCPIBACE)
        custOpts(valueType.typeQty).TCPI_BAC_L = GetCheckboxValue(chkQTYcdrTCPIBACL)
        custOpts(valueType.typeQty).TCPI_EAC_E = GetCheckboxValue(chkQTYcdrTCPIEACE)
        custOpts(valueType.typeQty).TCPI_EAC_L = GetCheckboxValue(chkQTYcdrTCPIEACL)
        custOpts(valueType.typeQty).PERCENT_COMP_BAC_E = GetCheckboxValue(chkQTYcdrEVPctCompE)
        custOpts(valueType.typeQty).PERCENT_COMP_BAC_L = GetCheckboxValue(chkQTYcdrEVPctCompL)
        custOpts(valueType.typeQty).PERCENT_SPENT_BAC_E = GetCheckboxValue(chkQTYcdrPctSpentBACE)
        custOpts(valueType.typeQty).PERCENT_SPENT_BAC_L = GetCheckboxValue(chkQTYcdrPctSpentBACL)
        custOpts(valueType.typeQty).PERCENT_SPENT_EAC_E = GetCheckboxValue(chkQTYcdrPctSpentEACE)
        custOpts(valueType.typeQty).PERCENT_SPENT_EAC_L = GetCheckboxValue(chkQTYcdrPctSpentEACL)
        custOpts(valueType.typeQty).PV_PERCENT = GetCheckboxValue(chkQTYcdrPctPV)
        custOpts(valueType.typeQty).SV_PERCENT_E = GetCheckboxValue(chkQTYcdrPctSVE)
        custOpts(valueType.typeQty).SV_PERCENT_L = GetCheckboxValue(chkQTYcdrPctSVL)
        custOpts(valueType.typeQty).CV_PERCENT_E = GetCheckboxValue(chkQTYcdrPctCVE)
        custOpts(valueType.typeQty).CV_PERCENT_L = GetCheckboxValue(chkQTYcdrPctCVL)
        custOpts(valueType.typeQty).SPV_PERCENT_E = GetCheckboxValue(chkQtycdrPctSPVE)
        custOpts(valueType.typeQty).SPV_PERCENT_L = GetCheckboxValue(chkQtycdrPctSPVE)
        custOpts(valueType.typeQty).IEAC1_E = GetCheckboxValue(chkQTYcdrIEAC1E)
        custOpts(valueType.typeQty).IEAC1_L = GetCheckboxValue(chkQTYcdrIEAC1L)
        custOpts(valueType.typeQty).IEAC2_E = GetCheckboxValue(chkQTYcdrIEAC2E)
        custOpts(valueType.typeQty).IEAC2_L = GetCheckboxValue(chkQTYcdrIEAC2L)
        custOpts(valueType.typeQty).IEAC3_E = GetCheckboxValue(chkQTYcdrIEAC3E)
        custOpts(valueType.typeQty).IEAC3_L = GetCheckboxValue(chkQTYcdrIEAC3L)
        custOpts(valueType.typeQty).IEAC4_E = GetCheckboxValue(chkQTYcdrIEAC4E)
        custOpts(valueType.typeQty).IEAC4_L = GetCheckboxValue(chkQTYcdrIEAC4L)
        custOpts(valueType.typeQty).MEAC_E = GetCheckboxValue(chkQTYcdrMEACE)
        custOpts(valueType.typeQty).MEAC_L = GetCheckboxValue(chkQTYcdrMEACL)
        'Standalone Fields Qty
        custOpts(valueType.typeQty).BAC = GetCheckboxValue(chkQTYcdrBAC)
        custOpts(valueType.typeQty).BAC2 = GetCheckboxValue(chkQTYcdrBAC2)
        custOpts(valueType.typeQty).EAC = GetCheckboxValue(chkQTYcdrEAC)
        custOpts(valueType.typeQty).VAC = GetCheckboxValue(chkQTYcdrVAC)
        'Risk variables
        custOpts(valueType.typeQty).SS_E = GetCheckboxValue(chkQTYcdrSSE)
        custOpts(valueType.typeQty).SS_L = GetCheckboxValue(chkQTYcdrSSL)
        custOpts(valueType.typeQty).SF_E = GetCheckboxValue(chkQTYcdrSFE)
        custOpts(valueType.typeQty).SF_L = GetCheckboxValue(chkQTYcdrSFL)
        custOpts(valueType.typeQty).ED_E = GetCheckboxValue(chkQTYcdrEDE)
        custOpts(valueType.typeQty).ED_L = GetCheckboxValue(chkQTYcdrEDL)
        custOpts(valueType.typeQty).BS = GetCheckboxValue(chkQTYcdrBS)
        custOpts(valueType.typeQty).BF = GetCheckboxValue(chkQTYcdrBF)
        custOpts(valueType.typeQty).PD = GetCheckboxValue(chkQTYcdrPD)
        custOpts(valueType.typeQty).ES_E = GetCheckboxValue(chkQTYcdrESE)
        custOpts(valueType.typeQty).ES_L = GetCheckboxValue(chkQTYcdrESL)
        ' These two controls are named in lower case, unlike the other QTY controls. Visual Basic
        ' resolves names without regard to case, so they bind to the same form members either way.
        custOpts(valueType.typeQty).ESdate_E = GetCheckboxValue(chkqtycdrESdateE)
        custOpts(valueType.typeQty).ESdate_L = GetCheckboxValue(chkqtycdrESdateL)
        'Adding Time Fields
        custOpts(valueType.typeQty).AT = GetCheckboxValue(chkQTYcdrAT)
        ' The quantity time group is the last of the per-measure settings. After it only the
        ' report-level flags remain, and they are set on custOpts itself rather than through the
        ' valueType indexer.
        custOpts(valueType.typeQty).SVt_E = GetCheckboxValue(chkQTYcdrSVTE)
        custOpts(valueType.typeQty).SVt_L = GetCheckboxValue(chkQTYcdrSVTL)
        custOpts(valueType.typeQty).SVtPercent_E = GetCheckboxValue(chkQTYcdrSVTpctE)
        custOpts(valueType.typeQty).SVtPercent_L = GetCheckboxValue(chkQTYcdrSVTpctL)
        custOpts(valueType.typeQty).SPIt_E = GetCheckboxValue(chkQTYcdrSPItE)
        custOpts(valueType.typeQty).SPIt_L = GetCheckboxValue(chkQTYcdrSPItL)
        custOpts(valueType.typeQty).TSPIpd_E = GetCheckboxValue(chkQTYcdrTSPIpdE)
        custOpts(valueType.typeQty).TSPIpd_L = GetCheckboxValue(chkQTYcdrTSPIpdL)
        custOpts(valueType.typeQty).TSPIed_E = GetCheckboxValue(chkQTYcdrTSPIedE)
        custOpts(valueType.typeQty).TSPIed_L = GetCheckboxValue(chkQTYcdrTSPIedL)
        custOpts(valueType.typeQty).VACt_E = GetCheckboxValue(chkQTYcdrVACtE)
        custOpts(valueType.typeQty).VACt_L = GetCheckboxValue(chkQTYcdrVACtL)
        custOpts(valueType.typeQty).IEACt_E = GetCheckboxValue(chkQTYcdrIEACtE)
        custOpts(valueType.typeQty).IEACt_L = GetCheckboxValue(chkQTYcdrIEACtL)
        custOpts(valueType.typeQty).IEACTdate_E = GetCheckboxValue(chkQTYcdrIEACtDateE)
        custOpts(valueType.typeQty).IEACTdate_L = GetCheckboxValue(chkQTYcdrIEACtDateL)
        custOpts(valueType.typeQty).IEAC1t_E = GetCheckboxValue(chkQTYcdrIEAC1tE)
        custOpts(valueType.typeQty).IEAC1t_L = GetCheckboxValue(chkQTYcdrIEAC1tL)
        custOpts(valueType.typeQty).IEAC2t_E = GetCheckboxValue(chkQTYcdrIEAC2tE)
        custOpts(valueType.typeQty).IEAC2t_L = GetCheckboxValue(chkQTYcdrIEAC2tL)
        custOpts(valueType.typeQty).IEAC3t_E = GetCheckboxValue(chkQTYcdrIEAC3tE)
        custOpts(valueType.typeQty).IEAC3t_L = GetCheckboxValue(chkQTYcdrIEAC3tL)
        custOpts(valueType.typeQty).IEAC4t_E = GetCheckboxValue(chkQTYcdrIEAC4tE)
        custOpts(valueType.typeQty).IEAC4t_L = GetCheckboxValue(chkQTYcdrIEAC4tL)

        'Report Options
        custOpts.Cumulative = GetCheckboxValue(chkCDRCumulative)
        ' Period is separate from Cumulative, so both, either or neither may be ticked. Which
        ' combinations result is worked out by FinaliseOptions, called after these flags.
        custOpts.Period = GetCheckboxValue(chkCDRPeriod)
        ' StatusReport reads chkCDRStatusPeriod, whose name does not match the field. These three
        ' are the last values assigned before FinaliseOptions, so any new report-level setting
        ' must be assigned above that call to be part of the object it finalises and OptionsExist
        ' checks.
        custOpts.StatusReport = GetCheckboxValue(chkCDRStatusPeriod)

        'From these the various combinations can be made
        custOpts.FinaliseOptions()

        ' This test must stay after FinaliseOptions, because OptionsExist is asked about the
        ' finalised object rather than the flags as they were read from the form. If nothing at
        ' all is ticked, or FinaliseOptions leaves no usable combination, the save is refused.
        If Not custOpts.OptionsExist() Then
            ' MsgBox is modal, so the user has to dismiss it before False reaches the caller.
            ' Nothing is stored before that point.
            MsgBox("The Custom Data Report has been selected, but no report options have been selected")
            ' Returning here skips the assignment below, so a refused save leaves the previously
            ' stored GlobalReportOpts.customDataReportOpts exactly as it was.
            Return False
        End If

        ' The global reference is replaced with the new object as a whole, not merged field by
        ' field. Anything that reads GlobalReportOpts.customDataReportOpts afterwards sees only
        ' this save.
        GlobalReportOpts.customDataReportOpts = custOpts

        ' True is returned only after the new options are in place, so a caller that proceeds on
        ' True always finds the settings from this save.
        Return True

    End Function


#End Region 

End Class
