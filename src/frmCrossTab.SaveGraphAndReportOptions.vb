' Turns the form's radio buttons and checkboxes into report and graph option objects and publishes
' them into the shared GlobalReportOpts. Each Save function builds a fresh options object and
' fills it per value type: cost, work and quantity, plus schedule profit for the bullseye. It then
' calls FinaliseOptions and checks OptionsExist, and assigns to GlobalReportOpts only if that
' check passes, so a rejected save leaves the previously stored value untouched. The Boolean
' result tells the caller whether the save went through, and the detail and summary saves also
' show a message box. The hybrid histogram save copies histogram and cumulative S-curve settings
' already held in GlobalReportOpts, so it returns False unless those were stored there earlier.
Partial Friend Class frmCrossTab
	Inherits System.Windows.Forms.Form

#Region "Save Report Options"

	''' <summary>
	''' For each value type whose "combined none" radio is enabled and unchecked, copies that type's
	''' histogram settings and either its cumulative S-curve or its S-curve percent settings out of
	''' GlobalReportOpts. Any missing source returns False before the final assignment, so a partly
	''' filled lOpts is simply discarded. Unlike the other saves, an empty result returns True.
	''' </summary>
	Private Function SaveHybridHistogramOptions() As Boolean

		Dim lOpts As New HybridHistogramOptions

		' Both conditions must hold, so a disabled "none" radio skips the cost block even if
		' another radio in the group appears selected; only an enabled, unchecked "none" means a
		' combined histogram was chosen.
		If optcstCombNone.Checked = False And optcstCombNone.Enabled = True Then
			'Histogram.Combined option selected. So save corresponding histogram options
			If GlobalReportOpts.HistogramOpts Is Nothing Then Return False
			lOpts.HistogramOpts(valueType.typeCost) = GlobalReportOpts.HistogramOpts(valueType.typeCost)
			' Any selection other than the cumulative radio falls into the percent branch, so each
			' value type gets exactly one of CumSReportOptions or CumSPercentReportOptions filled,
			' never both.
			If optcstCombCum.Checked = True Then
				'Histogram with Cumulative SCurve option selected
				If GlobalReportOpts.CumulativeSCurveOpts IsNot Nothing Then
					lOpts.CumSReportOptions(valueType.typeCost) = GlobalReportOpts.CumulativeSCurveOpts(valueType.typeCost)
				Else
					Return False
				End If
				' If the global arrays held Nothing for cost, the copies above succeed but this
				' rejects them. For example, a stored histogram paired with a Nothing S-curve
				' entry returns False here.
				If lOpts.HistogramOpts(valueType.typeCost) Is Nothing Or lOpts.CumSReportOptions(valueType.typeCost) Is Nothing Then Return False
			Else
				'Histogram with Cumulative SCurvePercent option selected
				If GlobalReportOpts.CumulativeSCurvePercentOpts IsNot Nothing Then
					lOpts.CumSPercentReportOptions(valueType.typeCost) = GlobalReportOpts.CumulativeSCurvePercentOpts(valueType.typeCost)
				Else
					Return False
				End If
				If lOpts.HistogramOpts(valueType.typeCost) Is Nothing Or lOpts.CumSPercentReportOptions(valueType.typeCost) Is Nothing Then Return False
			End If
		End If

		' Same rules as the cost block, indexed by typeWork; a False return here also throws away
		' any cost entries already copied into lOpts.
		If optwrkCombNone.Checked = False And optwrkCombNone.Enabled = True Then
			'Histogram.Combined option selected. So save corresponding histogram options
			If GlobalReportOpts.HistogramOpts Is Nothing Then Return False
			lOpts.HistogramOpts(valueType.typeWork) = GlobalReportOpts.HistogramOpts(valueType.typeWork)
			If optwrkCombCum.Checked = True Then
				'Histogram with Cumulative SCurve option selected
				If GlobalReportOpts.CumulativeSCurveOpts IsNot Nothing Then
					lOpts.CumSReportOptions(valueType.typeWork) = GlobalReportOpts.CumulativeSCurveOpts(valueType.typeWork)
				Else
					Return False
				End If
				If lOpts.HistogramOpts(valueType.typeWork) Is Nothing Or lOpts.CumSReportOptions(valueType.typeWork) Is Nothing Then Return False
			Else
				'Histogram with Cumulative SCurvePercent option selected
				If GlobalReportOpts.CumulativeSCurvePercentOpts IsNot Nothing Then
					lOpts.CumSPercentReportOptions(valueType.typeWork) = GlobalReportOpts.CumulativeSCurvePercentOpts(valueType.typeWork)
				Else
					Return False
				End If
				If lOpts.HistogramOpts(valueType.typeWork) Is Nothing Or lOpts.CumSPercentReportOptions(valueType.typeWork) Is Nothing Then Return False
			End If
		End If

		' Quantity block, following the same rules; reached only when neither earlier block
		' returned False.
		If optQtyCombNone.Checked = False And optQtyCombNone.Enabled = True Then
			'Histogram.Combined option selected. So save corresponding histogram options
			If GlobalReportOpts.HistogramOpts Is Nothing Then Return False
			lOpts.HistogramOpts(valueType.typeQty) = GlobalReportOpts.HistogramOpts(valueType.typeQty)
			If optQtyCombCum.Checked = True Then
				'Histogram with Cumulative SCurve option selected
				If GlobalReportOpts.CumulativeSCurveOpts IsNot Nothing Then
					lOpts.CumSReportOptions(valueType.typeQty) = GlobalReportOpts.CumulativeSCurveOpts(valueType.typeQty)
				Else
					Return False
				End If
				If lOpts.HistogramOpts(valueType.typeQty) Is Nothing Or lOpts.CumSReportOptions(valueType.typeQty) Is Nothing Then Return False
			Else
				'Histogram with Cumulative SCurvePercent option selected
				If GlobalReportOpts.CumulativeSCurvePercentOpts IsNot Nothing Then
					lOpts.CumSPercentReportOptions(valueType.typeQty) = GlobalReportOpts.CumulativeSCurvePercentOpts(valueType.typeQty)
				Else
					Return False
				End If
				If lOpts.HistogramOpts(valueType.typeQty) Is Nothing Or lOpts.CumSPercentReportOptions(valueType.typeQty) Is Nothing Then Return False
			End If
		End If

		lOpts.FinaliseOptions()
		' When no value type chose a combined histogram, this returns True without assigning, so
		' any HybridHistogramOpts stored earlier in GlobalReportOpts stays as it was.
		If lOpts.OptionsExist = False Then Return True
		GlobalReportOpts.HybridHistogramOpts = lOpts
		Return True

	End Function

	''' <summary>
	''' Reads the percent ("Pct") checkboxes into a VarianceGraphOptions and stores it as
	''' VariancePercentGraphOpts, separate from VarianceGraphOpts even though both use the same
	''' type. Returns False and stores nothing when FinaliseOptions leaves no option set.
	''' </summary>
	Private Function SaveVariancePercentGraphOptions() As Boolean

		Dim lOpts As New VarianceGraphOptions
		lOpts(valueType.typeCost).SV_E = GetCheckboxValue(chkCSTvaiPctSVE)
		lOpts(valueType.typeCost).SV_L = GetCheckboxValue(chkCSTvaiPctSVL)
		lOpts(valueType.typeCost).SVt_E = GetCheckboxValue(chkCSTvaiPctSVtE)
		lOpts(valueType.typeCost).SVt_L = GetCheckboxValue(chkCSTvaiPctSVtL)

		lOpts(valueType.typeCost).CV_E = GetCheckboxValue(chkCSTvaiPctCVE)
		lOpts(valueType.typeCost).CV_L = GetCheckboxValue(chkCSTvaiPctCVL)
		lOpts(valueType.typeCost).SPV_E = GetCheckboxValue(chkCSTvaiPctSPVE)
		lOpts(valueType.typeCost).SPV_L = GetCheckboxValue(chkCSTvaiPctSPVL)
		' The P, PP, SPSV and PVar flags come from the chkSP checkboxes but are kept on the cost
		' entry; the work and quantity entries below never assign them.
		lOpts(valueType.typeCost).P_E = GetCheckboxValue(chkSPvaiPctPE)
		lOpts(valueType.typeCost).P_L = GetCheckboxValue(chkSPvaiPctPL)
		lOpts(valueType.typeCost).PP_E = GetCheckboxValue(chkSPvaiPctPPE)
		lOpts(valueType.typeCost).PP_L = GetCheckboxValue(chkSPvaiPctPPL)
		lOpts(valueType.typeCost).SPSV_E = GetCheckboxValue(chkSPvaiPctSPSVE)
		lOpts(valueType.typeCost).SPSV_L = GetCheckboxValue(chkSPvaiPctSPSVL)
		lOpts(valueType.typeCost).PVar_E = GetCheckboxValue(chkSPvaiPctPVARE)
		lOpts(valueType.typeCost).PVar_L = GetCheckboxValue(chkSPvaiPctPVARL)


		' Work and quantity take only the SV, SVt, CV and SPV pairs, each read from its own
		' checkbox for that value type.
		lOpts(valueType.typeWork).SV_E = GetCheckboxValue(chkWRKvaiPctSVE)
		lOpts(valueType.typeWork).SV_L = GetCheckboxValue(chkWRKvaiPctSVL)
		lOpts(valueType.typeWork).SVt_E = GetCheckboxValue(chkWRKvaiPctSVtE)
		lOpts(valueType.typeWork).SVt_L = GetCheckboxValue(chkWRKvaiPctSVtL)
		lOpts(valueType.typeWork).CV_E = GetCheckboxValue(chkWRKvaiPctCVE)
		lOpts(valueType.typeWork).CV_L = GetCheckboxValue(chkWRKvaiPctCVL)
		lOpts(valueType.typeWork).SPV_E = GetCheckboxValue(chkWRKvaiPctSPVE)
		lOpts(valueType.typeWork).SPV_L = GetCheckboxValue(chkWRKvaiPctSPVL)

		lOpts(valueType.typeQty).SV_E = GetCheckboxValue(chkQTYvaiPctSVE)
		lOpts(valueType.typeQty).SV_L = GetCheckboxValue(chkQTYvaiPctSVL)
		lOpts(valueType.typeQty).SVt_E = GetCheckboxValue(chkQTYvaiPctSVtE)
		lOpts(valueType.typeQty).SVt_L = GetCheckboxValue(chkQTYvaiPctSVtL)
		lOpts(valueType.typeQty).CV_E = GetCheckboxValue(chkQTYvaiPctCVE)
		lOpts(valueType.typeQty).CV_L = GetCheckboxValue(chkQTYvaiPctCVL)
		lOpts(valueType.typeQty).SPV_E = GetCheckboxValue(chkQTYvaiPctSPVE)
		lOpts(valueType.typeQty).SPV_L = GetCheckboxValue(chkQTYvaiPctSPVL)
		lOpts.FinaliseOptions()
		' A False result leaves whatever VariancePercentGraphOpts was stored before in place; no
		' message is shown here.
		If lOpts.OptionsExist = False Then Return False
		GlobalReportOpts.VariancePercentGraphOpts = lOpts
		Return True

	End Function

	''' <summary>
	''' Reads the index checkboxes into a PerformanceIndexGraphOptions, one entry per value type,
	''' and publishes it to PerformanceIndexGraphOpts only if at least one option remains after
	''' FinaliseOptions.
	''' </summary>
	Private Function SavePerformanceIndexOptions() As Boolean

		Dim lOpts As New PerformanceIndexGraphOptions
		lOpts(valueType.typeCost).SPI_E = GetCheckboxValue(chkCSTvaiSPIE)
		lOpts(valueType.typeCost).SPI_L = GetCheckboxValue(chkCSTvaiSPIL)
		lOpts(valueType.typeCost).SPIt_E = GetCheckboxValue(chkCSTvaiSPItE)
		lOpts(valueType.typeCost).SPIt_L = GetCheckboxValue(chkCSTvaiSPItL)

		lOpts(valueType.typeCost).CPI_E = GetCheckboxValue(chkCSTvaiCPIE)
		lOpts(valueType.typeCost).CPI_L = GetCheckboxValue(chkCSTvaiCPIL)
		lOpts(valueType.typeCost).SRI_E = GetCheckboxValue(chkCSTvaiSRIE)
		lOpts(valueType.typeCost).SRI_L = GetCheckboxValue(chkCSTvaiSRIL)
		' SPSPI and PPI come from the chkSP checkboxes and are set only on the cost entry; the
		' work and quantity rows set the remaining fields in the same order.
		lOpts(valueType.typeCost).SPSPI_E = GetCheckboxValue(chkspvaiSPSPIE)
		lOpts(valueType.typeCost).SPSPI_L = GetCheckboxValue(chkSPvaiSPSPIL)
		lOpts(valueType.typeCost).PPI_E = GetCheckboxValue(chkSPvaiPPIE)
		lOpts(valueType.typeCost).PPI_L = GetCheckboxValue(chkSPvaiPPIL)
		lOpts(valueType.typeCost).TCPI_BAC_E = GetCheckboxValue(chkCSTvaiTCPIBACE)
		lOpts(valueType.typeCost).TCPI_BAC_L = GetCheckboxValue(chkCSTvaiTCPIBACL)
		lOpts(valueType.typeCost).TCPI_EAC_E = GetCheckboxValue(chkCSTvaiTCPIEACE)
		lOpts(valueType.typeCost).TCPI_EAC_L = GetCheckboxValue(chkCSTvaiTCPIEACL)
		lOpts(valueType.typeCost).TSPI_PD_E = GetCheckboxValue(chkCSTvaiTSPIPDE)
		lOpts(valueType.typeCost).TSPI_PD_L = GetCheckboxValue(chkCSTvaiTSPIPDL)
		lOpts(valueType.typeCost).TSPI_ED_E = GetCheckboxValue(chkCSTvaiTSPIEDE)
		lOpts(valueType.typeCost).TSPI_ED_L = GetCheckboxValue(chkCSTvaiTSPIEDL)


		' Work entry mirrors the cost entry's index pairs, without the SPSPI and PPI flags.
		lOpts(valueType.typeWork).SPI_E = GetCheckboxValue(chkWRKvaiSPIE)
		lOpts(valueType.typeWork).SPI_L = GetCheckboxValue(chkWRKvaiSPIL)
		lOpts(valueType.typeWork).SPIt_E = GetCheckboxValue(chkWRKvaiSPItE)
		lOpts(valueType.typeWork).SPIt_L = GetCheckboxValue(chkWRKvaiSPItL)
		lOpts(valueType.typeWork).CPI_E = GetCheckboxValue(chkWRKvaiCPIE)
		lOpts(valueType.typeWork).CPI_L = GetCheckboxValue(chkWRKvaiCPIL)
		lOpts(valueType.typeWork).SRI_E = GetCheckboxValue(chkWRKvaiSRIE)
		lOpts(valueType.typeWork).SRI_L = GetCheckboxValue(chkWRKvaiSRIL)
		lOpts(valueType.typeWork).TCPI_BAC_E = GetCheckboxValue(chkWRKvaiTCPIBACE)
		lOpts(valueType.typeWork).TCPI_BAC_L = GetCheckboxValue(chkWRKvaiTCPIBACL)
		lOpts(valueType.typeWork).TCPI_EAC_E = GetCheckboxValue(chkWRKvaiTCPIEACE)
		lOpts(valueType.typeWork).TCPI_EAC_L = GetCheckboxValue(chkWRKvaiTCPIEACL)
		lOpts(valueType.typeWork).TSPI_PD_E = GetCheckboxValue(chkWRKvaiTSPIPDE)
		lOpts(valueType.typeWork).TSPI_PD_L = GetCheckboxValue(chkWRKvaiTSPIPDL)
		lOpts(valueType.typeWork).TSPI_ED_E = GetCheckboxValue(chkWRKvaiTSPIEDE)
		lOpts(valueType.typeWork).TSPI_ED_L = GetCheckboxValue(chkWRKvaiTSPIEDL)


		lOpts(valueType.typeQty).SPI_E = GetCheckboxValue(chkQTYvaiSPIE)
		lOpts(valueType.typeQty).SPI_L = GetCheckboxValue(chkQTYvaiSPIL)
		lOpts(valueType.typeQty).SPIt_E = GetCheckboxValue(chkQTYvaiSPItE)
		lOpts(valueType.typeQty).SPIt_L = GetCheckboxValue(chkQTYvaiSPItL)
		lOpts(valueType.typeQty).CPI_E = GetCheckboxValue(chkQTYvaiCPIE)
		lOpts(valueType.typeQty).CPI_L = GetCheckboxValue(chkQTYvaiCPIL)
		lOpts(valueType.typeQty).SRI_E = GetCheckboxValue(chkQTYvaiSRIE)
		lOpts(valueType.typeQty).SRI_L = GetCheckboxValue(chkQTYvaiSRIL)
		lOpts(valueType.typeQty).TCPI_BAC_E = GetCheckboxValue(chkQTYvaiTCPIBACE)
		lOpts(valueType.typeQty).TCPI_BAC_L = GetCheckboxValue(chkQTYvaiTCPIBACL)
		lOpts(valueType.typeQty).TCPI_EAC_E = GetCheckboxValue(chkQTYvaiTCPIEACE)
		lOpts(valueType.typeQty).TCPI_EAC_L = GetCheckboxValue(chkQTYvaiTCPIEACL)
		lOpts(valueType.typeQty).TSPI_PD_E = GetCheckboxValue(chkQTYvaiTSPIPDE)
		lOpts(valueType.typeQty).TSPI_PD_L = GetCheckboxValue(chkQTYvaiTSPIPDL)
		lOpts(valueType.typeQty).TSPI_ED_E = GetCheckboxValue(chkQTYvaiTSPIEDE)
		lOpts(valueType.typeQty).TSPI_ED_L = GetCheckboxValue(chkQTYvaiTSPIEDL)
		lOpts.FinaliseOptions()
		' A False result keeps the previously stored PerformanceIndexGraphOpts; unlike the detail
		' and summary saves, the user gets no message from here.
		If lOpts.OptionsExist = False Then Return False
		GlobalReportOpts.PerformanceIndexGraphOpts = lOpts
		Return True

	End Function

	''' <summary>
	''' Same shape as the percent variance save, but it reads the non-percent checkboxes and adds
	''' the SV2, CV2 and SPV2 pairs for every value type, then stores the result in
	''' VarianceGraphOpts.
	''' </summary>
	Private Function SaveVarianceGraphOptions() As Boolean

		Dim lOpts As New VarianceGraphOptions
		lOpts(valueType.typeCost).SV_E = GetCheckboxValue(chkCSTvaiSVE)
		lOpts(valueType.typeCost).SV_L = GetCheckboxValue(chkCSTvaiSVL)
		lOpts(valueType.typeCost).SV2_E = GetCheckboxValue(chkCSTvaiSV2E)
		lOpts(valueType.typeCost).SV2_L = GetCheckboxValue(chkCSTvaiSV2L)
		lOpts(valueType.typeCost).SVt_E = GetCheckboxValue(chkCSTvaiSVtE)
		lOpts(valueType.typeCost).SVt_L = GetCheckboxValue(chkCSTvaiSVtL)

		lOpts(valueType.typeCost).CV_E = GetCheckboxValue(chkCSTvaiCVE)
		lOpts(valueType.typeCost).CV_L = GetCheckboxValue(chkCSTvaiCVL)
		lOpts(valueType.typeCost).CV2_E = GetCheckboxValue(chkCSTvaiCV2E)
		lOpts(valueType.typeCost).CV2_L = GetCheckboxValue(chkCSTvaiCV2L)
		lOpts(valueType.typeCost).SPV_E = GetCheckboxValue(chkCSTvaiSPVE)
		lOpts(valueType.typeCost).SPV_L = GetCheckboxValue(chkCSTvaiSPVL)
		lOpts(valueType.typeCost).SPV2_E = GetCheckboxValue(chkCSTvaiSPV2E)
		lOpts(valueType.typeCost).SPV2_L = GetCheckboxValue(chkCSTvaiSPV2L)
		' As in the percent version, the P, PP, SPSV and PVar flags are recorded only against the
		' cost entry.
		lOpts(valueType.typeCost).P_E = GetCheckboxValue(chkSPvaiPE)
		lOpts(valueType.typeCost).P_L = GetCheckboxValue(chkSPvaiPL)
		lOpts(valueType.typeCost).PP_E = GetCheckboxValue(chkSPvaiPPE)
		lOpts(valueType.typeCost).PP_L = GetCheckboxValue(chkSPvaiPPL)
		lOpts(valueType.typeCost).SPSV_E = GetCheckboxValue(chkSPvaiSPSVE)
		lOpts(valueType.typeCost).SPSV_L = GetCheckboxValue(chkSPvaiSPSVL)
		lOpts(valueType.typeCost).PVar_E = GetCheckboxValue(chkSPvaiPVARE)
		lOpts(valueType.typeCost).PVar_L = GetCheckboxValue(chkSPvaiPVARL)

		' Work and quantity each set seven early/late pairs: SV, SV2, SVt, CV, CV2, SPV and SPV2.
		lOpts(valueType.typeWork).SV_E = GetCheckboxValue(chkWRKvaiSVE)
		lOpts(valueType.typeWork).SV_L = GetCheckboxValue(chkWRKvaiSVL)
		lOpts(valueType.typeWork).SV2_E = GetCheckboxValue(chkWRKvaiSV2E)
		lOpts(valueType.typeWork).SV2_L = GetCheckboxValue(chkWRKvaiSV2L)
		lOpts(valueType.typeWork).SVt_E = GetCheckboxValue(chkWRKvaiSVtE)
		lOpts(valueType.typeWork).SVt_L = GetCheckboxValue(chkWRKvaiSVtL)
		lOpts(valueType.typeWork).CV_E = GetCheckboxValue(chkWRKvaiCVE)
		lOpts(valueType.typeWork).CV_L = GetCheckboxValue(chkWRKvaiCVL)
		lOpts(valueType.typeWork).CV2_E = GetCheckboxValue(chkWRKvaiCV2E)
		lOpts(valueType.typeWork).CV2_L = GetCheckboxValue(chkWRKvaiCV2L)
		lOpts(valueType.typeWork).SPV_E = GetCheckboxValue(chkWRKvaiSPVE)
		lOpts(valueType.typeWork).SPV_L = GetCheckboxValue(chkWRKvaiSPVL)
		lOpts(valueType.typeWork).SPV2_E = GetCheckboxValue(chkWRKvaiSPV2E)
		lOpts(valueType.typeWork).SPV2_L = GetCheckboxValue(chkWRKvaiSPV2L)

		lOpts(valueType.typeQty).SV_E = GetCheckboxValue(chkQTYvaiSVE)
		lOpts(valueType.typeQty).SV_L = GetCheckboxValue(chkQTYvaiSVL)
		lOpts(valueType.typeQty).SV2_E = GetCheckboxValue(chkQTYvaiSV2E)
		lOpts(valueType.typeQty).SV2_L = GetCheckboxValue(chkQTYvaiSV2L)
		lOpts(valueType.typeQty).SVt_E = GetCheckboxValue(chkQTYvaiSVtE)
		lOpts(valueType.typeQty).SVt_L = GetCheckboxValue(chkQTYvaiSVtL)
		lOpts(valueType.typeQty).CV_E = GetCheckboxValue(chkQTYvaiCVE)
		lOpts(valueType.typeQty).CV_L = GetCheckboxValue(chkQTYvaiCVL)
		lOpts(valueType.typeQty).CV2_E = GetCheckboxValue(chkQTYvaiCV2E)
		lOpts(valueType.typeQty).CV2_L = GetCheckboxValue(chkQTYvaiCV2L)
		lOpts(valueType.typeQty).SPV_E = GetCheckboxValue(chkQTYvaiSPVE)
		lOpts(valueType.typeQty).SPV_L = GetCheckboxValue(chkQTYvaiSPVL)
		lOpts(valueType.typeQty).SPV2_E = GetCheckboxValue(chkQTYvaiSPV2E)
		lOpts(valueType.typeQty).SPV2_L = GetCheckboxValue(chkQTYvaiSPV2L)

		lOpts.FinaliseOptions()
		' Returning False here stores nothing, so VarianceGraphOpts keeps its earlier value.
		If lOpts.OptionsExist = False Then Return False
		GlobalReportOpts.VarianceGraphOpts = lOpts
		Return True

	End Function

	''' <summary>
	''' Enables a bullseye entry for each value type whose "disable" radio is enabled and unchecked.
	''' Unlike the other graph saves, this includes the schedule profit type.
	''' </summary>
	Private Function SaveBullsEyeGraphOptions() As Boolean

		Dim lOpts As New BullseyeGraphOptions
		If optCSTbecSVCVDisable.Checked = False And optCSTbecSVCVDisable.Enabled = True Then
			'Cost BullsEye option selected
			lOpts(valueType.typeCost).Enable()
			' Early copies the Early radio's state, so choosing the other timing radio gives
			' False. For example, with the cost "disable" radio unchecked and Early unchecked, the
			' entry is enabled with Early = False.
			lOpts(valueType.typeCost).Early = optCSTbecSVCVEarly.Checked
			lOpts(valueType.typeCost).SVt = chkCSTbecSVt.Checked
		End If
		If optSPbecSVCVDisable.Checked = False And optSPbecSVCVDisable.Enabled = True Then
			'Schedule Profit BullsEye option selected
			lOpts(valueType.typeSP).Enable()
			' The schedule profit entry is flagged as Profit and gets no SVt setting; the cost,
			' work and quantity entries each read SVt from their own checkbox.
			lOpts(valueType.typeSP).Profit = True
			lOpts(valueType.typeSP).Early = optSPbecSVCVEarly.Checked
		End If
		If optWRKbecSVCVDisable.Checked = False And optWRKbecSVCVDisable.Enabled = True Then
			'Work BullsEye option selected
			lOpts(valueType.typeWork).Enable()
			' Enable is called first in every block, then the timing and SVt flags are applied to
			' the enabled entry.
			lOpts(valueType.typeWork).Early = optWRKbecSVCVEarly.Checked
			lOpts(valueType.typeWork).SVt = chkWRKbecSVt.Checked
		End If
		If optQTYbecSVCVDisable.Checked = False And optQTYbecSVCVDisable.Enabled = True Then
			'Qty BullsEye option selected
			lOpts(valueType.typeQty).Enable()
			lOpts(valueType.typeQty).Early = optQTYbecSVCVEarly.Checked
			lOpts(valueType.typeQty).SVt = chkQTYbecSVt.Checked
		End If
		lOpts.FinaliseOptions()
		'verify at least one option selected, if none then don't allow the options to be recorded
		If lOpts.OptionsExist = False Then Return False
		GlobalReportOpts.BullseyeGraphOpts = lOpts
		Return True

	End Function

	''' <summary>
	''' Collects the per-type column checkboxes and the report-wide settings into
	''' DetailReportOptions, then stores them as DetailReportOps. If nothing is selected, it shows a
	''' message and returns False without storing.
	''' </summary>
	Private Function SaveDetailReportOptions() As Boolean
		'build detail report options
		'if no options selected, report the error and exit
		'Get user selections
		Dim lOpts As New DetailReportOptions
		'Cost check boxes
		lOpts(valueType.typeCost).EV_E = GetCheckboxValue(chkCstBACE)
		lOpts(valueType.typeCost).EV_L = GetCheckboxValue(chkCstBACL)
		lOpts(valueType.typeCost).EV2_E = GetCheckboxValue(chkCstBAC2E)
		lOpts(valueType.typeCost).EV2_L = GetCheckboxValue(chkCstBAC2L)
		' PV and PV2 each come from a single "B" checkbox instead of an early/late pair like the
		' neighbouring fields.
		lOpts(valueType.typeCost).PV = GetCheckboxValue(chkCstBACB)
		lOpts(valueType.typeCost).PV2 = GetCheckboxValue(chkCstBAC2B)
		lOpts(valueType.typeCost).AC_E = GetCheckboxValue(chkCstEACE)
		lOpts(valueType.typeCost).AC_L = GetCheckboxValue(chkCstEACL)
		' The ESP, PSP, P, PP and P_Indicies flags come from the chkSp and chkSPProfit checkboxes
		' and are set only on the cost entry; the work and quantity blocks don't assign them.
		lOpts(valueType.typeCost).ESP_E = GetCheckboxValue(chkSpSPE)
		lOpts(valueType.typeCost).ESP_L = GetCheckboxValue(chkSpSPL)
		lOpts(valueType.typeCost).PSP = GetCheckboxValue(chkSpSPB)
		lOpts(valueType.typeCost).EV_E = GetCheckboxValue(chkCstBACE)
		lOpts(valueType.typeCost).EV_L = GetCheckboxValue(chkCstBACL)
		lOpts(valueType.typeCost).SV_E = GetCheckboxValue(chkCstSVE)
		lOpts(valueType.typeCost).SV_L = GetCheckboxValue(chkCstSVL)
		lOpts(valueType.typeCost).CV_E = GetCheckboxValue(chkCstCVE)
		lOpts(valueType.typeCost).CV_L = GetCheckboxValue(chkCstCVL)
		lOpts(valueType.typeCost).SPV_E = GetCheckboxValue(chkCstSPVE)
		lOpts(valueType.typeCost).SPV_L = GetCheckboxValue(chkCstSPVL)
		lOpts(valueType.typeCost).P_E = GetCheckboxValue(chkSpPE)
		lOpts(valueType.typeCost).P_L = GetCheckboxValue(chkSpPL)
		lOpts(valueType.typeCost).PP_E = GetCheckboxValue(chkSpPPE)
		lOpts(valueType.typeCost).PP_L = GetCheckboxValue(chkSpPPL)
		' Index flags come in three early/late groups (EV, P and ES) for cost, while work and
		' quantity have only the EV and ES groups.
		lOpts(valueType.typeCost).EV_Indicies_E = GetCheckboxValue(chkCstEVMIndicesEarly)
		lOpts(valueType.typeCost).EV_Indicies_L = GetCheckboxValue(chkCstEVMIndicesLate)
		lOpts(valueType.typeCost).P_Indicies_E = GetCheckboxValue(chkSPProfitIndicesEarly)
		lOpts(valueType.typeCost).P_Indicies_L = GetCheckboxValue(chkSPProfitIndicesLate)
		lOpts(valueType.typeCost).ES_Indicies_E = GetCheckboxValue(chkCstESIndicesEarly)
		lOpts(valueType.typeCost).ES_Indicies_L = GetCheckboxValue(chkCstESIndicesLate)
		lOpts(valueType.typeCost).Averages = GetCheckboxValue(chkCstAvg)
		'Work check boxes
		lOpts(valueType.typeWork).EV_E = GetCheckboxValue(chkWrkBACE)
		' Work entry mirrors the cost fields apart from the profit-related ones.
		lOpts(valueType.typeWork).EV_L = GetCheckboxValue(chkWrkBACL)
		lOpts(valueType.typeWork).EV2_E = GetCheckboxValue(chkWrkBAC2E)
		lOpts(valueType.typeWork).EV2_L = GetCheckboxValue(chkWrkBAC2L)
		lOpts(valueType.typeWork).PV = GetCheckboxValue(chkWrkBACB)
		lOpts(valueType.typeWork).PV2 = GetCheckboxValue(chkWrkBAC2B)
		lOpts(valueType.typeWork).AC_E = GetCheckboxValue(chkWrkEACE)
		lOpts(valueType.typeWork).AC_L = GetCheckboxValue(chkWrkEACL)
		lOpts(valueType.typeWork).SV_E = GetCheckboxValue(chkWrkSVE)
		lOpts(valueType.typeWork).SV_L = GetCheckboxValue(chkWrkSVL)
		lOpts(valueType.typeWork).CV_E = GetCheckboxValue(chkWrkCVE)
		lOpts(valueType.typeWork).CV_L = GetCheckboxValue(chkWrkCVL)
		lOpts(valueType.typeWork).SPV_E = GetCheckboxValue(chkWrkSPVE)
		lOpts(valueType.typeWork).SPV_L = GetCheckboxValue(chkWrkSPVL)
		lOpts(valueType.typeWork).EV_Indicies_E = GetCheckboxValue(ChkWrkEVMIndicesEarly)
		lOpts(valueType.typeWork).EV_Indicies_L = GetCheckboxValue(ChkWrkEVMIndicesLate)
		lOpts(valueType.typeWork).ES_Indicies_E = GetCheckboxValue(chkWrkESIndicesEarly)
		lOpts(valueType.typeWork).ES_Indicies_L = GetCheckboxValue(chkWrkESIndicesLate)
		lOpts(valueType.typeWork).Averages = GetCheckboxValue(chkWrkAvg)
		'Qty check boxes
		lOpts(valueType.typeQty).EV_E = GetCheckboxValue(chkQtyBACE)
		' Quantity entry has the same field set as the work entry, each read from the matching
		' chkQty checkbox.
		lOpts(valueType.typeQty).EV_L = GetCheckboxValue(chkQtyBACL)
		lOpts(valueType.typeQty).EV2_E = GetCheckboxValue(chkQtyBAC2E)
		lOpts(valueType.typeQty).EV2_L = GetCheckboxValue(chkQtyBAC2L)
		lOpts(valueType.typeQty).PV = GetCheckboxValue(chkQtyBACB)
		lOpts(valueType.typeQty).PV2 = GetCheckboxValue(chkQtyBAC2B)
		lOpts(valueType.typeQty).AC_E = GetCheckboxValue(chkQtyEACE)
		lOpts(valueType.typeQty).AC_L = GetCheckboxValue(chkQtyEACL)
		lOpts(valueType.typeQty).SV_E = GetCheckboxValue(ChkQtySVE)
		lOpts(valueType.typeQty).SV_L = GetCheckboxValue(ChkQtySVL)
		lOpts(valueType.typeQty).CV_E = GetCheckboxValue(ChkQtyCVE)
		lOpts(valueType.typeQty).CV_L = GetCheckboxValue(ChkQtyCVL)
		lOpts(valueType.typeQty).SPV_E = GetCheckboxValue(ChkQtySPVE)
		lOpts(valueType.typeQty).SPV_L = GetCheckboxValue(ChkQtySPVL)
		lOpts(valueType.typeQty).EV_Indicies_E = GetCheckboxValue(ChkQtyEVMIndicesEarly)
		lOpts(valueType.typeQty).EV_Indicies_L = GetCheckboxValue(ChkQtyEVMIndicesLate)
		lOpts(valueType.typeQty).ES_Indicies_E = GetCheckboxValue(chkQtyESIndicesEarly)
		lOpts(valueType.typeQty).ES_Indicies_L = GetCheckboxValue(chkQtyESIndicesLate)
		lOpts(valueType.typeQty).Averages = GetCheckboxValue(chkQtyAvg)
		'Master check boxes
		lOpts.Cumulative = GetCheckboxValue(ChkCum)
		' Cumulative, Period, ReportDuration and the CA, WBS and Project flags are set on lOpts
		' itself rather than on a value-type entry, so they apply to the whole report.
		lOpts.Period = GetCheckboxValue(chkPeriod)
		' The radios are tested in order, ToStatus first and then FromStatus. If neither is
		' checked, the duration falls back to WholeReport, for example when both are unchecked.
		If GetRadioValue(optStatus) Then
			lOpts.ReportDuration = DetailReportOptions.ReportDurations.ToStatus
		ElseIf GetRadioValue(optFromStatus) Then
			lOpts.ReportDuration = DetailReportOptions.ReportDurations.FromStatus
		Else
			lOpts.ReportDuration = DetailReportOptions.ReportDurations.WholeReport
		End If
		lOpts.CA = GetCheckboxValue(chkCA)
		lOpts.WBS = GetCheckboxValue(chkWBS)
		lOpts.Project = GetCheckboxValue(chkProject)
		lOpts.CAByProject = GetCheckboxValue(chkProjectCA)

		lOpts.FinaliseOptions()
		'verify at least one checkbox checked, if none then don't allow the options to be recorded and notify the user
		If lOpts.OptionsExist = False Then
			' Shown before returning False so the user knows why the detailed report options
			' weren't saved; DetailReportOps keeps its earlier value.
			MsgBox("The Performance Report - Detailed has been selected, but no report options have been selected")
			Return False
		End If
		GlobalReportOpts.DetailReportOps = lOpts
		Return True

	End Function

	''' <summary>
	''' Summary counterpart of the detail save. It reads per-type early/late index flags plus a
	''' report-wide StatusToEnd flag, and stores them as SummaryReportOpts only when some option
	''' remains after FinaliseOptions.
	''' </summary>
	Private Function saveSummaryReportOptions() As Boolean
		Dim lOpts As New SummaryReportOptions

		lOpts(valueType.typeCost).Indicies_E = GetCheckboxValue(chkCSTprsEVME)
		lOpts(valueType.typeCost).Indicies_L = GetCheckboxValue(chkCSTprsEVML)
		lOpts(valueType.typeCost).ESIndicies_E = GetCheckboxValue(chkCSTprsESE)
		lOpts(valueType.typeCost).ESIndicies_L = GetCheckboxValue(chkCSTprsESL)
		' The profit index pair exists only on the cost entry; work and quantity set just the EVM
		' and ES index pairs.
		lOpts(valueType.typeCost).ProfitIndicies_E = GetCheckboxValue(chkSPprsProfIndE)
		lOpts(valueType.typeCost).ProfitIndicies_L = GetCheckboxValue(chkSPprsProfIndL)
		lOpts(valueType.typeWork).Indicies_E = GetCheckboxValue(chkWRKprsEVME)
		lOpts(valueType.typeWork).Indicies_L = GetCheckboxValue(chkWRKprsEVML)
		lOpts(valueType.typeWork).ESIndicies_E = GetCheckboxValue(chkWRKprsESE)
		lOpts(valueType.typeWork).ESIndicies_L = GetCheckboxValue(chkWRKprsESL)
		lOpts(valueType.typeQty).Indicies_E = GetCheckboxValue(chkQTYprsEVME)
		lOpts(valueType.typeQty).Indicies_L = GetCheckboxValue(chkQTYprsEVML)
		lOpts(valueType.typeQty).ESIndicies_E = GetCheckboxValue(chkQTYprsESE)
		lOpts(valueType.typeQty).ESIndicies_L = GetCheckboxValue(chkQTYprsESL)
		' StatusToEnd belongs to the report as a whole, not to any value type.
		lOpts.StatusToEnd = GetCheckboxValue(chkPRSstatusToEnd)

		lOpts.FinaliseOptions()
		'verify at least one checkbox checked, if none then don't allow the options to be recorded and notify the user
		If lOpts.OptionsExist = False Then
			' As in the detail save, the user is told why saving failed, and SummaryReportOpts is
			' left unchanged.
			MsgBox("The Performance Report - Summary has been selected, but no report options have been selected")
			Return False
		End If
		GlobalReportOpts.SummaryReportOpts = lOpts
		Return True

	End Function

#End Region

End Class
