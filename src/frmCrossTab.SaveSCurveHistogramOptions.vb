Partial Class frmCrossTab
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every cumulative S-curve checkbox into a new options object and stores that object in
    ''' GlobalReportOpts only when at least one choice results. Returns False when nothing was
    ''' chosen.
    ''' </summary>
    Private Function SaveCumulativeSCurveOptions() As Boolean

        ' A new object is made on every call, so no choice from an earlier save carries into this
        ' one; any field not set below keeps whatever the constructor gives it.
        Dim CSOpts As New CumulativeSCurveOptions

        'fill in options from page Cumulative S-Curves - Costs:
        CSOpts.OptionData(valueType.typeCost).EV_E = GetCheckboxValue(chkCstPgCSEVE)
        CSOpts.OptionData(valueType.typeCost).EV_L = GetCheckboxValue(chkCstPgCSEVL)
        CSOpts.OptionData(valueType.typeCost).EV2_E = GetCheckboxValue(chkCstPgCSEV2E)
        CSOpts.OptionData(valueType.typeCost).EV2_L = GetCheckboxValue(chkCstPgCSEV2L)
        CSOpts.OptionData(valueType.typeCost).PV = GetCheckboxValue(chkCstPgCSPV)
        CSOpts.OptionData(valueType.typeCost).PV2 = GetCheckboxValue(chkCstPgCSPV2)
        CSOpts.OptionData(valueType.typeCost).AC_E = GetCheckboxValue(chkCstPgCSACE)
        CSOpts.OptionData(valueType.typeCost).AC_L = GetCheckboxValue(chkCstPgCSACL)

        'fill in options from page Cumulative S-Curves - SPs:
        CSOpts.OptionData(valueType.typeCost).PSP = GetCheckboxValue(chkSpPgCSPSP)
        CSOpts.OptionData(valueType.typeCost).ESP_E = GetCheckboxValue(chkSpPgCSESPE)
        CSOpts.OptionData(valueType.typeCost).ESP_L = GetCheckboxValue(chkSpPgCSESPL)

        'fill in options from page Cumulative S-Curves - Baselines:
        CSOpts.OptionData(valueType.typeCost).BAC = GetCheckboxValue(chkCstPgCSBAC)
        CSOpts.OptionData(valueType.typeCost).BAC2 = GetCheckboxValue(chkCstPgCSBAC2)
        CSOpts.OptionData(valueType.typeCost).EAC = GetCheckboxValue(chkCstPgCSEAC)
        ' SP comes from the schedule-measure page, not the baselines page, and like the other
        ' schedule measures it is written only to the typeCost entry.
        CSOpts.OptionData(valueType.typeCost).SP = GetCheckboxValue(chkSPPgCSSP)

        'fill in options from page Cumulative S-Curves - Work:
        CSOpts.OptionData(valueType.typeWork).EV_E = GetCheckboxValue(chkWrkPgCSEVE)
        CSOpts.OptionData(valueType.typeWork).EV_L = GetCheckboxValue(chkWrkPgCSEVL)
        CSOpts.OptionData(valueType.typeWork).EV2_E = GetCheckboxValue(chkWrkPgCSEV2E)
        CSOpts.OptionData(valueType.typeWork).EV2_L = GetCheckboxValue(chkWrkPgCSEV2L)
        CSOpts.OptionData(valueType.typeWork).PV = GetCheckboxValue(chkWrkPgCSPV)
        CSOpts.OptionData(valueType.typeWork).PV2 = GetCheckboxValue(chkWrkPgCSPV2)
        CSOpts.OptionData(valueType.typeWork).AC_E = GetCheckboxValue(chkWrkPgCSACE)
        CSOpts.OptionData(valueType.typeWork).AC_L = GetCheckboxValue(chkWrkPgCSACL)

        'fill in options from page Cumulative S-Curves - Work Baselines:
        CSOpts.OptionData(valueType.typeWork).BAC = GetCheckboxValue(chkWrkPgCSBAC)
        CSOpts.OptionData(valueType.typeWork).BAC2 = GetCheckboxValue(chkWrkPgCSBAC2)
        CSOpts.OptionData(valueType.typeWork).EAC = GetCheckboxValue(chkWrkPgCSEAC)

        'fill in options from page Cumulative S-Curves - Quantity:
        CSOpts.OptionData(valueType.typeQty).EV_E = GetCheckboxValue(chkQtyPgCSEVE)
        CSOpts.OptionData(valueType.typeQty).EV_L = GetCheckboxValue(chkQtyPgCSEVL)
        CSOpts.OptionData(valueType.typeQty).EV2_E = GetCheckboxValue(chkQtyPgCSEV2E)
        CSOpts.OptionData(valueType.typeQty).EV2_L = GetCheckboxValue(chkQtyPgCSEV2L)
        CSOpts.OptionData(valueType.typeQty).PV = GetCheckboxValue(chkQtyPgCSPV)
        CSOpts.OptionData(valueType.typeQty).PV2 = GetCheckboxValue(chkQtyPgCSPV2)
        CSOpts.OptionData(valueType.typeQty).AC_E = GetCheckboxValue(chkQtyPgCSACE)
        CSOpts.OptionData(valueType.typeQty).AC_L = GetCheckboxValue(chkQtyPgCSACL)

        'fill in options from page Cumulative S-Curves - Quantity Baselines:
        CSOpts.OptionData(valueType.typeQty).BAC = GetCheckboxValue(chkQtyPgCSBAC)
        CSOpts.OptionData(valueType.typeQty).BAC2 = GetCheckboxValue(chkQtyPgCSBAC2)
        CSOpts.OptionData(valueType.typeQty).EAC = GetCheckboxValue(chkQtyPgCSEAC)

        'update CSOpts's internal variables:
        CSOpts.FinaliseOptions()

        'if no options have been chosen, then exit this function to the calling subroutine:
        If Not CSOpts.OptionsExist Then
            ' GlobalReportOpts is left untouched on this path, so an S-curve setting stored by an
            ' earlier save stays in place.
            Return False
        End If

        'set the GlobalReportOpts CumulativeSCurveOpts variable:
        GlobalReportOpts.CumulativeSCurveOpts = CSOpts

        ' The stored object replaces any earlier one as a whole; choices are never merged with a
        ' previous save.
        Return True

    End Function

    ''' <summary>
    ''' Histogram counterpart of SaveCumulativeSCurveOptions, with the same return rule. Histograms
    ''' offer no BAC, BAC2, EAC or SP, but add two average series per value type, each with its own
    ''' split flag and chosen field.
    ''' </summary>
    Private Function SaveHistogramOptions() As Boolean

        Dim HtOpts As New HistogramOptions

        'fill in options from page Histograms - Costs:
        HtOpts.OptionData(valueType.typeCost).EV_E = GetCheckboxValue(chkCstPgHtEVE)
        HtOpts.OptionData(valueType.typeCost).EV_L = GetCheckboxValue(chkCstPgHtEVL)
        HtOpts.OptionData(valueType.typeCost).EV2_E = GetCheckboxValue(chkCstPgHtEV2E)
        HtOpts.OptionData(valueType.typeCost).EV2_L = GetCheckboxValue(chkCstPgHtEV2L)
        HtOpts.OptionData(valueType.typeCost).PV = GetCheckboxValue(chkCstPgHtPV)
        HtOpts.OptionData(valueType.typeCost).PV2 = GetCheckboxValue(chkCstPgHtPV2)
        HtOpts.OptionData(valueType.typeCost).AC_E = GetCheckboxValue(chkCstPgHtACE)
        HtOpts.OptionData(valueType.typeCost).AC_L = GetCheckboxValue(chkCstPgHtACL)

        'fill in options from page Histograms - SPs:
        HtOpts.OptionData(valueType.typeCost).PSP = GetCheckboxValue(chkSpPgHtPSP)
        HtOpts.OptionData(valueType.typeCost).ESP_E = GetCheckboxValue(chkSpPgHtESPE)
        HtOpts.OptionData(valueType.typeCost).ESP_L = GetCheckboxValue(chkSpPgHtESPL)

        'fill in options from page Histograms - Average Costs:
        HtOpts.OptionData(valueType.typeCost).Average1 = GetCheckboxValue(chkCstPgHtAvg1)
        HtOpts.OptionData(valueType.typeCost).SplitAverage1 = GetCheckboxValue(chkCstPgHtSplitAvg1)
        ' SelectedIndex is stored as it stands: it is -1 when the box has no selection, and it is
        ' saved even when Average1 is unticked.
        HtOpts.OptionData(valueType.typeCost).AverageField1 = cboCstPgHtAvgType1.SelectedIndex

        'fill in options from page Histograms - Average Costs:
        HtOpts.OptionData(valueType.typeCost).Average2 = GetCheckboxValue(chkCstPgHtAvg2)
        HtOpts.OptionData(valueType.typeCost).SplitAverage2 = GetCheckboxValue(chkCstPgHtSplitAvg2)
        ' The second average set is read separately from the first; nothing here stops both sets
        ' naming the same field.
        HtOpts.OptionData(valueType.typeCost).AverageField2 = cboCstPgHtAvgType2.SelectedIndex

        'fill in options from page Histograms - Work:
        HtOpts.OptionData(valueType.typeWork).EV_E = GetCheckboxValue(chkWrkPgHtEVE)
        HtOpts.OptionData(valueType.typeWork).EV_L = GetCheckboxValue(chkWrkPgHtEVL)
        HtOpts.OptionData(valueType.typeWork).EV2_E = GetCheckboxValue(chkWrkPgHtEV2E)
        HtOpts.OptionData(valueType.typeWork).EV2_L = GetCheckboxValue(chkWrkPgHtEV2L)
        HtOpts.OptionData(valueType.typeWork).PV = GetCheckboxValue(chkWrkPgHtPV)
        HtOpts.OptionData(valueType.typeWork).PV2 = GetCheckboxValue(chkWrkPgHtPV2)
        HtOpts.OptionData(valueType.typeWork).AC_E = GetCheckboxValue(chkWrkPgHtACE)
        HtOpts.OptionData(valueType.typeWork).AC_L = GetCheckboxValue(chkWrkPgHtACL)

        'fill in options from page Histograms - Average Work:
        HtOpts.OptionData(valueType.typeWork).Average1 = GetCheckboxValue(chkWrkPgHtAvg1)
        HtOpts.OptionData(valueType.typeWork).SplitAverage1 = GetCheckboxValue(chkWrkPgHtSplitAvg1)
        ' The same rule as the cost averages applies: -1 is stored when nothing is selected, and
        ' the index follows the box's item order.
        HtOpts.OptionData(valueType.typeWork).AverageField1 = cboWrkPgHtAvgType1.SelectedIndex

        'fill in options from page Histograms - Average Work:
        HtOpts.OptionData(valueType.typeWork).Average2 = GetCheckboxValue(chkWrkPgHtAvg2)
        HtOpts.OptionData(valueType.typeWork).SplitAverage2 = GetCheckboxValue(chkWrkPgHtSplitAvg2)
        ' The second work average is independent of the first, as with cost.
        HtOpts.OptionData(valueType.typeWork).AverageField2 = cboWrkPgHtAvgType2.SelectedIndex

        'fill in options from page Histograms - Quantity:
        HtOpts.OptionData(valueType.typeQty).EV_E = GetCheckboxValue(chkQtyPgHtEVE)
        HtOpts.OptionData(valueType.typeQty).EV_L = GetCheckboxValue(chkQtyPgHtEVL)
        HtOpts.OptionData(valueType.typeQty).EV2_E = GetCheckboxValue(chkQtyPgHtEV2E)
        HtOpts.OptionData(valueType.typeQty).EV2_L = GetCheckboxValue(chkQtyPgHtEV2L)
        HtOpts.OptionData(valueType.typeQty).PV = GetCheckboxValue(chkQtyPgHtPV)
        HtOpts.OptionData(valueType.typeQty).PV2 = GetCheckboxValue(chkQtyPgHtPV2)
        HtOpts.OptionData(valueType.typeQty).AC_E = GetCheckboxValue(chkQtyPgHtACE)
        HtOpts.OptionData(valueType.typeQty).AC_L = GetCheckboxValue(chkQtyPgHtACL)

        'fill in options from page Histograms - Average Quantity:
        HtOpts.OptionData(valueType.typeQty).Average1 = GetCheckboxValue(chkQtyPgHtAvg1)
        HtOpts.OptionData(valueType.typeQty).SplitAverage1 = GetCheckboxValue(chkQtyPgHtSplitAvg1)
        ' The same rule applies to quantity: -1 is stored when nothing is selected, and the index
        ' follows the box's item order.
        HtOpts.OptionData(valueType.typeQty).AverageField1 = cboQtyPgHtAvgType1.SelectedIndex

        'fill in options from page Histograms - Average Quantity:
        HtOpts.OptionData(valueType.typeQty).Average2 = GetCheckboxValue(chkQtyPgHtAvg2)
        HtOpts.OptionData(valueType.typeQty).SplitAverage2 = GetCheckboxValue(chkQtyPgHtSplitAvg2)
        HtOpts.OptionData(valueType.typeQty).AverageField2 = cboQtyPgHtAvgType2.SelectedIndex

        'update HtOpts's internal variables:
        HtOpts.FinaliseOptions()

        'if no options have been chosen, then exit this function to the calling subroutine:
        If Not HtOpts.OptionsExist Then
            ' GlobalReportOpts is left untouched on this path, so a histogram setting stored by an
            ' earlier save stays in place.
            Return False
        End If

        'set the GlobalReportOpts HistogramOpts variable:
        GlobalReportOpts.HistogramOpts = HtOpts

        ' The stored object replaces any earlier histogram setting as a whole; choices are never
        ' merged with a previous save.
        Return True

    End Function

End Class
