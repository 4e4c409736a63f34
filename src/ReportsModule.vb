' Turns the choices on the cross-tab and investment-analysis forms into report objects and Excel
' worksheets, then feeds and finishes them. Most builder subs, ProductivityReport through
' CombinedHistogram, read the form's check boxes and add a worksheet for each chosen value type or
' scope. They initialise a report object on that sheet and append it to a shared reports
' collection, while graph objects go to separate collections. The perform* subs then push tasks
' and control accounts into those reports, choosing each report by its type and by late-bound
' flags such as reporttype, byCA, ByTask and byProject. RunCrossTabReports fixes the order: build,
' feed, finish every report, then draw the graphs.
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports EVEngine.Constants
Imports Microsoft.Office.Interop
Imports System.Windows.Forms


Module ReportsModule

    ''' <summary>
    ''' Reports whether any cost custom-data check box is ticked. The control map comes from
    ''' whichever of the two form types was passed; for any other object it stays Nothing and the
    ''' loop below fails on it. Matching uses a lower-cased name prefix. For example, "chkCstCDR4"
    ''' matches on its first nine characters "chkcstcdr", and "chkSpCDR1" matches the
    ''' eight-character "chkspcdr".
    ''' </summary>
    Function customDataReportHasCost(ByRef inputForm As Object) As Boolean

        Dim controlsToName As Dictionary(Of String, Control) = Nothing

        If TypeOf inputForm Is frmCrossTab Then
            controlsToName = CType(inputForm, frmCrossTab).controlsToName
        ElseIf TypeOf inputForm Is frmInvestmentAnalysis Then
            controlsToName = CType(inputForm, frmInvestmentAnalysis).controlsToName
        End If

        Dim ctl As Control

        For Each ctl In controlsToName.Values
            ' Left returns the whole name when the name is shorter than the count, so a short name
            ' such as "chk" simply compares unequal.
            If VB.LCase(VB.Left(ctl.Name, 9)) = "chkcstcdr" Or VB.LCase(VB.Left(ctl.Name, 8)) = "chkspcdr" Then
                ' Any control whose name carries one of these prefixes must be a CheckBox, or this
                ' cast throws. The first ticked match returns True at once; the dictionary's order
                ' only decides which match is seen first.
                If CType(ctl, System.Windows.Forms.CheckBox).Checked Then
                    Return True
                End If
            End If
        Next

        ' Reached when no matching box is ticked, including when the form has no such controls at
        ' all.
        Return False
    End Function

    ''' <summary>
    ''' Same scan as customDataReportHasCost, keyed on the "chkwrkcdr" prefix. The form must be a
    ''' frmCrossTab or frmInvestmentAnalysis for the map to be set.
    ''' </summary>
    Function customDataReportHasWork(ByRef inputForm As Object) As Boolean

        Dim controlsToName As Dictionary(Of String, Control) = Nothing

        If TypeOf inputForm Is frmCrossTab Then
            controlsToName = CType(inputForm, frmCrossTab).controlsToName
        ElseIf TypeOf inputForm Is frmInvestmentAnalysis Then
            controlsToName = CType(inputForm, frmInvestmentAnalysis).controlsToName
        End If

        Dim ctl As Control

        For Each ctl In controlsToName.Values
            If VB.LCase(VB.Left(ctl.Name, 9)) = "chkwrkcdr" Then
                If CType(ctl, System.Windows.Forms.CheckBox).Checked Then
                    Return True
                End If
            End If
        Next

        Return False

    End Function

    ''' <summary>
    ''' Same scan again, matching names whose first nine characters lower-case to "chkqtycdr".
    ''' </summary>
    Function customDataReportHasQuantity(ByRef inputForm As Object) As Boolean

        Dim controlsToName As Dictionary(Of String, Control) = Nothing

        If TypeOf inputForm Is frmCrossTab Then
            controlsToName = CType(inputForm, frmCrossTab).controlsToName
        ElseIf TypeOf inputForm Is frmInvestmentAnalysis Then
            controlsToName = CType(inputForm, frmInvestmentAnalysis).controlsToName
        End If

        Dim ctl As Control

        For Each ctl In controlsToName.Values
            If VB.LCase(VB.Left(ctl.Name, 9)) = "chkqtycdr" Then
                If CType(ctl, System.Windows.Forms.CheckBox).Checked Then
                    Return True
                End If
            End If
        Next

        Return False

    End Function

    ''' <summary>
    ''' True only when the cost-per-work section applies: its period option must be enabled (not
    ''' necessarily selected) and at least one of the seven ratio boxes ticked. With every box
    ''' ticked but optCAWparPeriod disabled, the result is False.
    ''' </summary>
    Function ProductivityReportHasCAW(ByRef reportForm As frmCrossTab) As Boolean
        With reportForm
            ProductivityReportHasCAW = False
            If .optCAWparPeriod.Enabled And (.chkCAWparEVoverEVW.Checked Or _
                                           .chkCAWparACoverEVW.Checked Or _
                                           .chkCAWparACoverAW.Checked Or _
                                           .chkCAWparESPoverEVW.Checked Or _
                                           .chkCAWparESPoverAW.Checked Or _
                                           .chkCAWparPI.Checked Or _
                                           .chkCAWparIA.Checked) Then
                ProductivityReportHasCAW = True
            End If
        End With
        Return ProductivityReportHasCAW
    End Function

    ''' <summary>
    ''' Cost-per-quantity twin of ProductivityReportHasCAW. It is gated on optCAQparPeriod being
    ''' enabled and on one of its seven ratio boxes being ticked.
    ''' </summary>
    Function ProductivityReportHasCAQ(ByRef reportForm As frmCrossTab) As Boolean
        With reportForm
            ProductivityReportHasCAQ = False
            If .optCAQparPeriod.Enabled And (.chkCAQparEVoverEVQ.Checked Or _
                                           .chkCAQparACoverEVQ.Checked Or _
                                           .chkCAQparACoverAQ.Checked Or _
                                           .chkCAQparESPoverEVQ.Checked Or _
                                           .chkCAQparESPoverAQ.Checked Or _
                                           .chkCAQparPI.Checked Or _
                                           .chkCAQparIA.Checked) Then
                ProductivityReportHasCAQ = True
            End If
        End With
        Return ProductivityReportHasCAQ
    End Function

    ''' <summary>
    ''' Quantity-per-work check. This section has five ratio boxes and no ESP ratios, and it still
    ''' needs optQAWparPeriod enabled.
    ''' </summary>
    Function ProductivityReportHasQAW(ByRef reportForm As frmCrossTab) As Boolean
        With reportForm
            ProductivityReportHasQAW = False
            If .optQAWparPeriod.Enabled And (.chkQAWparEVQoverEVW.Checked Or _
                                           .chkQAWparAQoverEVW.Checked Or _
                                           .chkQAWparAQoverAW.Checked Or _
                                           .chkQAWparPI.Checked Or _
                                           .chkQAWparIA.Checked) Then
                ProductivityReportHasQAW = True
            End If
        End With
        Return ProductivityReportHasQAW
    End Function

    ''' <summary>
    ''' Work-per-quantity check with five ratio boxes, mirroring ProductivityReportHasQAW.
    ''' </summary>
    Function ProductivityReportHasWAQ(ByRef reportForm As frmCrossTab) As Boolean
        With reportForm
            ProductivityReportHasWAQ = False
            If .optWAQparPeriod.Enabled And (.chkWAQparEVWoverEVQ.Checked Or _
                                           .chkWAQparAWoverEVQ.Checked Or _
                                           .chkWAQparAWoverAQ.Checked Or _
                                           .chkWAQparPI.Checked Or _
                                           .chkWAQparIA.Checked) Then
                ProductivityReportHasWAQ = True
            End If
        End With
        Return ProductivityReportHasWAQ
    End Function

    ''' <summary>
    ''' Builds up to four productivity reports, one for each section that its ProductivityReportHas*
    ''' check accepts. Every sheet goes into SourceFile.Workbook and never into a separate
    ''' destination book. Apart from the sheet and the title, the code passed to Initialise ("CPW",
    ''' "CPQ", "QPW" or "WPQ") is the only argument that differs between the four calls. Each report
    ''' is appended to reports so that the later feed and finish passes reach it.
    ''' </summary>
    Sub ProductivityReport(ByRef reportForm As frmCrossTab, _
                           ByRef calcdata As Calculation, _
                           ByRef SourceFile As evefile, _
                           ByRef reports As VB.Collection)

        Dim reportname As String
        Dim sheet As Excel.Worksheet
        Dim report As ProductivityReport
        If ProductivityReportHasCAW(reportForm) Then
            sheet = addWorksheet(SourceFile.Workbook, "PRR - CPW")
            ' When hasSharepoint is set, the new sheet is registered in the workbook's
            ' ServerViewableItems list. The hidden scratch sheets built by CombinedHistogram are
            ' never registered.
            If hasSharepoint Then SourceFile.Workbook.ServerViewableItems.Add(sheet)
            reportname = "Productivity Report (Cost Per Work)"
            report = New ProductivityReport
            report.Initialise(reportForm, sheet, calcdata, reportname, "CPW")
            reports.Add(report)
        End If
        If ProductivityReportHasCAQ(reportForm) Then
            sheet = addWorksheet(SourceFile.Workbook, "PRR - CPQ")
            If hasSharepoint Then SourceFile.Workbook.ServerViewableItems.Add(sheet)
            reportname = "Productivity Report (Cost Per Quantity)"
            report = New ProductivityReport
            report.Initialise(reportForm, sheet, calcdata, reportname, "CPQ")
            reports.Add(report)
        End If
        If ProductivityReportHasQAW(reportForm) Then
            sheet = addWorksheet(SourceFile.Workbook, "PRR - QPW")
            If hasSharepoint Then SourceFile.Workbook.ServerViewableItems.Add(sheet)
            reportname = "Productivity Report (Quantity Per Work)"
            report = New ProductivityReport
            report.Initialise(reportForm, sheet, calcdata, reportname, "QPW")
            reports.Add(report)
        End If
        If ProductivityReportHasWAQ(reportForm) Then
            sheet = addWorksheet(SourceFile.Workbook, "PRR - WPQ")
            If hasSharepoint Then SourceFile.Workbook.ServerViewableItems.Add(sheet)
            reportname = "Productivity Report (Work Per Quantity)"
            report = New ProductivityReport
            report.Initialise(reportForm, sheet, calcdata, reportname, "WPQ")
            reports.Add(report)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other builders, this report is never added to reports. It is initialised and
    ''' finished at once, so none of the perform* feed passes reach it.
    ''' </summary>
    Sub HistoricalReport(ByRef reportForm As frmCrossTab, _
                         ByRef calcdata As Calculation)

        Dim Report As New HistoricalReport
        Report.Initialise(reportForm, calcdata)
        Report.finish(calcdata)

    End Sub

    ''' <summary>
    ''' Adds one first-layout schedule-variance report for each ticked scope option: task, control
    ''' account or project. Each option is tested on its own, so two ticked options give two
    ''' reports. wb is ByVal, so defaulting it to the source book here does not change the caller's
    ''' variable, unlike in ScheduleVarianceReport2.
    ''' </summary>
    Sub ScheduleVarianceReport1(ByRef reportForm As frmCrossTab, _
                           ByRef calcdata As Calculation, _
                           ByRef SourceFile As evefile, _
                           ByRef reports As VB.Collection, _
                           ByVal wb As Excel.Workbook)
        Dim SVRep1 As ScheduleVarianceReport1
        If reportForm.optSVRep1ByTask.Checked Then
            SVRep1 = New ScheduleVarianceReport1
            If wb Is Nothing Then wb = SourceFile.Workbook
            ' Scope decides which feed pass adds rows. performPeriodReports feeds reports whose
            ' ByTask is True, performPeriodCAReports those with byCA, and performByProjectReports
            ' those with byProject.
            SVRep1.Initialise(reportForm, calcdata, wb, EVEngine.ScheduleVarianceReport1.SVreportType.Task)
            reports.Add(SVRep1)
        End If
        If reportForm.optSVRep1ByCA.Checked Then
            SVRep1 = New ScheduleVarianceReport1
            If wb Is Nothing Then wb = SourceFile.Workbook
            SVRep1.Initialise(reportForm, calcdata, wb, EVEngine.ScheduleVarianceReport1.SVreportType.CA)
            reports.Add(SVRep1)
        End If
        If reportForm.optSVRep1ByProject.Checked Then
            SVRep1 = New ScheduleVarianceReport1
            If wb Is Nothing Then wb = SourceFile.Workbook
            SVRep1.Initialise(reportForm, calcdata, wb, EVEngine.ScheduleVarianceReport1.SVreportType.Project)
            reports.Add(SVRep1)
        End If

    End Sub

    ''' <summary>
    ''' Scope options are crossed with value-type boxes. Each ticked scope (task, control account,
    ''' project) gets one report for each ticked type, coded "C", "W" or "Q" from the cost, work and
    ''' quantity boxes, so three scopes and three types give nine reports. wb is ByRef: if the
    ''' caller passed Nothing, it leaves holding SourceFile.Workbook once at least one report has
    ''' been created.
    ''' </summary>
    Sub ScheduleVarianceReport2(ByRef reportForm As frmCrossTab, _
                           ByRef calcdata As Calculation, _
                           ByRef SourceFile As evefile, _
                           ByRef reports As VB.Collection, _
                           ByRef wb As Excel.Workbook)
        Dim SVRep2 As ScheduleVarianceReport2
        If reportForm.optSVRep2ByTask.Checked Then
            If reportForm.chkCstSVR.Checked Then
                SVRep2 = New ScheduleVarianceReport2
                ' The default is written at most once, because later reports find wb already set.
                If wb Is Nothing Then wb = SourceFile.Workbook
                SVRep2.Initialise(reportForm, calcdata, wb, EVEngine.ScheduleVarianceReport2.SVreportType.Task, "C")
                reports.Add(SVRep2)
            End If
            If reportForm.chkWrkSVR.Checked Then
                SVRep2 = New ScheduleVarianceReport2
                If wb Is Nothing Then wb = SourceFile.Workbook
                SVRep2.Initialise(reportForm, calcdata, wb, EVEngine.ScheduleVarianceReport2.SVreportType.Task, "W")
                reports.Add(SVRep2)
            End If
            If reportForm.chkQtySVR.Checked Then
                SVRep2 = New ScheduleVarianceReport2
                If wb Is Nothing Then wb = SourceFile.Workbook
                SVRep2.Initialise(reportForm, calcdata, wb, EVEngine.ScheduleVarianceReport2.SVreportType.Task, "Q")
                reports.Add(SVRep2)
            End If
        End If
        If reportForm.optSVRep2ByCA.Checked Then
            If reportForm.chkCstSVR.Checked Then
                SVRep2 = New ScheduleVarianceReport2
                If wb Is Nothing Then wb = SourceFile.Workbook
                SVRep2.Initialise(reportForm, calcdata, wb, EVEngine.ScheduleVarianceReport2.SVreportType.CA, "C")
                reports.Add(SVRep2)
            End If
            If reportForm.chkWrkSVR.Checked Then
                SVRep2 = New ScheduleVarianceReport2
                If wb Is Nothing Then wb = SourceFile.Workbook
                SVRep2.Initialise(reportForm, calcdata, wb, EVEngine.ScheduleVarianceReport2.SVreportType.CA, "W")
                reports.Add(SVRep2)
            End If
            If reportForm.chkQtySVR.Checked Then
                SVRep2 = New ScheduleVarianceReport2
                If wb Is Nothing Then wb = SourceFile.Workbook
                SVRep2.Initialise(reportForm, calcdata, wb, EVEngine.ScheduleVarianceReport2.SVreportType.CA, "Q")
                reports.Add(SVRep2)
            End If
        End If
        If reportForm.optSVRep2ByProject.Checked Then
            If reportForm.chkCstSVR.Checked Then
                SVRep2 = New ScheduleVarianceReport2
                If wb Is Nothing Then wb = SourceFile.Workbook
                SVRep2.Initialise(reportForm, calcdata, wb, EVEngine.ScheduleVarianceReport2.SVreportType.Project, "C")
                reports.Add(SVRep2)
            End If
            If reportForm.chkWrkSVR.Checked Then
                SVRep2 = New ScheduleVarianceReport2
                If wb Is Nothing Then wb = SourceFile.Workbook
                SVRep2.Initialise(reportForm, calcdata, wb, EVEngine.ScheduleVarianceReport2.SVreportType.Project, "W")
                reports.Add(SVRep2)
            End If
            If reportForm.chkQtySVR.Checked Then
                SVRep2 = New ScheduleVarianceReport2
                If wb Is Nothing Then wb = SourceFile.Workbook
                SVRep2.Initialise(reportForm, calcdata, wb, EVEngine.ScheduleVarianceReport2.SVreportType.Project, "Q")
                reports.Add(SVRep2)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds one integrated report per ticked value type, each on its own sheet in wb. Each is
    ''' titled from strlDataType using that type's current scaling and then fed the control accounts
    ''' checked in IRGCAListbox. wb is defaulted before the hasIRGCAes test, so even an early exit
    ''' hands SourceFile.Workbook back to a caller that passed Nothing.
    ''' </summary>
    Sub IntegratedReport(ByRef reportForm As frmCrossTab, _
                           ByRef calcdata As Calculation, _
                           ByRef SourceFile As evefile, _
                           ByRef reports As VB.Collection, _
                           ByRef wb As Excel.Workbook)
        Dim reportname As String
        Dim report As IntegratedReport
        Dim tempCalcData As New Calculation
        Dim ws As Excel.Worksheet

        If wb Is Nothing Then wb = SourceFile.Workbook
        ' Exits before any sheet is added when the form reports no control accounts for this
        ' report.
        If reportForm.hasIRGCAes = False Then Exit Sub

        If reportForm.chkCstIRGCost.Checked Then
            report = New IntegratedReport
            ws = addWorksheet(wb, "IRG - Cost")
            If hasSharepoint Then wb.ServerViewableItems.Add(ws)
            reportname = "Integrated Report and Graph (" & strlDataType(valueType.typeCost, calcdata.GetScaling(valueType.typeCost), calcdata) & ")"
            ' The report joins the collection before Initialise runs. It is therefore finished
            ' later whether or not the feed below added any accounts.
            reports.Add(report)
            report.Initialise(ws, reportForm, SourceFile.ControlSheet, calcdata, reportname, valueType.typeCost)
            performIRGCAReports(reportForm, report, calcdata.filteredCACollection)
        End If
        If reportForm.chkWrkIRGWork.Checked Then
            report = New IntegratedReport
            ws = addWorksheet(wb, "IRG - Wrk")
            If hasSharepoint Then wb.ServerViewableItems.Add(ws)
            reportname = "Integrated Report and Graph (" & strlDataType(valueType.typeWork, calcdata.GetScaling(valueType.typeWork), calcdata) & ")"
            reports.Add(report)
            report.Initialise(ws, reportForm, SourceFile.ControlSheet, calcdata, reportname, valueType.typeWork)
            performIRGCAReports(reportForm, report, calcdata.filteredCACollection)
        End If
        If reportForm.chkQtyIRGQuantity.Checked Then
            report = New IntegratedReport
            ws = addWorksheet(wb, "IRG - Qty")
            If hasSharepoint Then wb.ServerViewableItems.Add(ws)
            reportname = "Integrated Report and Graph (" & strlDataType(valueType.typeQty, calcdata.GetScaling(valueType.typeQty), calcdata) & ")"
            reports.Add(report)
            report.Initialise(ws, reportForm, SourceFile.ControlSheet, calcdata, reportname, valueType.typeQty)
            performIRGCAReports(reportForm, report, calcdata.filteredCACollection)
        End If

    End Sub

    ''' <summary>
    ''' Schedule-variance counterpart of IntegratedReport. It uses the same per-type sheets (named
    ''' "SVIRG - ...") and the same ByRef default of wb before the hasSVIRGCAes exit, but takes its
    ''' accounts from SVIRGCAListbox.
    ''' </summary>
    Sub SVIntegratedReport(ByRef reportForm As frmCrossTab, _
                           ByRef calcdata As Calculation, _
                           ByRef SourceFile As evefile, _
                           ByRef reports As VB.Collection, _
                           ByRef wb As Excel.Workbook)
        Dim reportname As String
        Dim report As IntegratedScheduleVariance
        Dim tempCalcData As New Calculation
        Dim ws As Excel.Worksheet

        If wb Is Nothing Then wb = SourceFile.Workbook
        If reportForm.hasSVIRGCAes = False Then Exit Sub


        If reportForm.chkCstSVIRGCost.Checked Then
            report = New IntegratedScheduleVariance
            ws = addWorksheet(wb, "SVIRG - Cost")
            If hasSharepoint Then wb.ServerViewableItems.Add(ws)
            reportname = "Integrated Schedule Variance Report and Graph (" & strlDataType(valueType.typeCost, calcdata.GetScaling(valueType.typeCost), calcdata) & ")"
            reports.Add(report)
            report.Initialise(ws, reportForm, SourceFile.ControlSheet, calcdata, reportname, valueType.typeCost)
            performSVIRGCAReports(reportForm, report, calcdata.filteredCACollection)
        End If
        If reportForm.chkWrkSVIRGWork.Checked Then
            report = New IntegratedScheduleVariance
            ws = addWorksheet(wb, "SVIRG - Wrk")
            If hasSharepoint Then wb.ServerViewableItems.Add(ws)
            reportname = "Integrated Schedule Variance Report and Graph (" & strlDataType(valueType.typeWork, calcdata.GetScaling(valueType.typeWork), calcdata) & ")"
            reports.Add(report)
            report.Initialise(ws, reportForm, SourceFile.ControlSheet, calcdata, reportname, valueType.typeWork)
            performSVIRGCAReports(reportForm, report, calcdata.filteredCACollection)
        End If
        If reportForm.chkQtySVIRGQuantity.Checked Then
            report = New IntegratedScheduleVariance
            ws = addWorksheet(wb, "SVIRG - Qty")
            If hasSharepoint Then wb.ServerViewableItems.Add(ws)
            reportname = "Integrated Schedule Variance Report and Graph (" & strlDataType(valueType.typeQty, calcdata.GetScaling(valueType.typeQty), calcdata) & ")"
            reports.Add(report)
            report.Initialise(ws, reportForm, SourceFile.ControlSheet, calcdata, reportname, valueType.typeQty)
            performSVIRGCAReports(reportForm, report, calcdata.filteredCACollection)
        End If

    End Sub

    ''' <summary>
    ''' For each ticked value type, builds a hidden scratch histogram sheet ("grCHR - ...") that
    ''' always exists and is the sheet handed to the graph. A visible copy ("CHR - ...") is added
    ''' only when visible is True. Work and quantity are built only while
    ''' cboHistogramField.SelectedIndex is 5 or less, so with index 6 only cost is made; an index of
    ''' -1 also passes. The hasCHGCAes exit comes before wb is defaulted, so an early exit leaves a
    ''' Nothing wb unchanged.
    ''' </summary>
    Sub CombinedHistogram(ByRef reportForm As frmCrossTab, _
                           ByRef calcdata As Calculation, _
                           ByRef SourceFile As evefile, _
                           ByRef reports As VB.Collection, _
                           ByRef graphs As VB.Collection, _
                           ByRef visible As Boolean, _
                           ByRef wb As Excel.Workbook)
        Dim report As CombinedHistogram
        Dim reportScratch As CombinedHistogram
        Dim tempCalcData As New Calculation
        Dim ws As Excel.Worksheet
        Dim wsScratch As Excel.Worksheet
        Dim graph As CombinedHistogramGraph

        If reportForm.hasCHGCAes = False Then Exit Sub
        If wb Is Nothing Then wb = SourceFile.Workbook
        If reportForm.chkCstCHGCost.Checked Then
            reportScratch = New CombinedHistogram
            wsScratch = addWorksheet(wb, "grCHR - Cost")
            ' The scratch report sits in reports, so it is fed and finished with the rest before
            ' RunCrossTabReports calls the graph's printvalues.
            reports.Add(reportScratch)
            reportScratch.Initialise(reportForm, wsScratch, calcdata, valueType.typeCost)
            performCHGCAReports(reportForm, reportScratch, calcdata.filteredCACollection)
            ' Only the visible CHR sheets are added to ServerViewableItems; scratch sheets never
            ' are.
            wsScratch.Visible = Excel.XlSheetVisibility.xlSheetHidden
            If visible Then
                report = New CombinedHistogram
                ws = addWorksheet(wb, "CHR - Cost")
                If hasSharepoint Then wb.ServerViewableItems.Add(ws)
                reports.Add(report)
                report.Initialise(reportForm, ws, calcdata, valueType.typeCost)
                performCHGCAReports(reportForm, report, calcdata.filteredCACollection)
            End If
            If reportForm.chkEnableCHG.Checked Then
                graph = New CombinedHistogramGraph
                ' taskCount is read here, after the feed into the scratch report has run.
                graph.Initialise(wsScratch, reportScratch.taskCount, calcdata, reportForm, valueType.typeCost)
                graphs.Add(graph)
            End If
        End If
        If reportForm.chkWrkCHGWork.Checked And reportForm.cboHistogramField.SelectedIndex <= 5 Then
            reportScratch = New CombinedHistogram
            wsScratch = addWorksheet(wb, "grCHR - Wrk")
            ' The work and quantity scratch sheets are hidden both before and after they are
            ' filled; the cost sheet is hidden only after.
            wsScratch.Visible = Excel.XlSheetVisibility.xlSheetHidden
            reports.Add(reportScratch)
            reportScratch.Initialise(reportForm, wsScratch, calcdata, valueType.typeWork)
            performCHGCAReports(reportForm, reportScratch, calcdata.filteredCACollection)
            wsScratch.Visible = Excel.XlSheetVisibility.xlSheetHidden
            If visible Then
                report = New CombinedHistogram
                ws = addWorksheet(wb, "CHR - Wrk")
                If hasSharepoint Then wb.ServerViewableItems.Add(ws)
                reports.Add(report)
                report.Initialise(reportForm, ws, calcdata, valueType.typeWork)
                performCHGCAReports(reportForm, report, calcdata.filteredCACollection)
            End If
            If reportForm.chkEnableCHG.Checked Then
                graph = New CombinedHistogramGraph
                graph.Initialise(wsScratch, reportScratch.taskCount, calcdata, reportForm, valueType.typeWork)
                graphs.Add(graph)
            End If
        End If
        If reportForm.chkQtyCHGQuantity.Checked And reportForm.cboHistogramField.SelectedIndex <= 5 Then
            reportScratch = New CombinedHistogram
            wsScratch = addWorksheet(wb, "grCHR - Qty")
            wsScratch.Visible = Excel.XlSheetVisibility.xlSheetHidden
            reports.Add(reportScratch)
            reportScratch.Initialise(reportForm, wsScratch, calcdata, valueType.typeQty)
            performCHGCAReports(reportForm, reportScratch, calcdata.filteredCACollection)
            wsScratch.Visible = Excel.XlSheetVisibility.xlSheetHidden
            If visible Then
                report = New CombinedHistogram
                ws = addWorksheet(wb, "CHR - Qty")
                If hasSharepoint Then wb.ServerViewableItems.Add(ws)
                reports.Add(report)
                report.Initialise(reportForm, ws, calcdata, valueType.typeQty)
                performCHGCAReports(reportForm, report, calcdata.filteredCACollection)
            End If
            If reportForm.chkEnableCHG.Checked Then
                graph = New CombinedHistogramGraph
                graph.Initialise(wsScratch, reportScratch.taskCount, calcdata, reportForm, valueType.typeQty)
                graphs.Add(graph)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Depth-first walk of the task tree from current. Each task with UseTask set is offered to
    ''' every report that takes rows task by task: WBS period reports, CPR reports not in
    ''' control-account mode, and schedule-variance reports with ByTask set. A task with UseTask
    ''' False is skipped itself, but its children and siblings are still walked. Members are reached
    ''' late-bound on Object, so a report lacking a named member fails only at run time.
    ''' </summary>
    Sub performPeriodReports(ByRef reports As VB.Collection, ByRef current As task)
        Dim sib As task
        Dim report As Object

        If current.UseTask Then
            ' Within one task, reports are visited in collection order, and each report receives
            ' tasks in tree order.
            For Each report In reports
                If TypeOf report Is PeriodReportBase Then
                    ' Only ByWBS period reports are fed here. byCA, ByProjectByCA and byProject
                    ' ones are fed by the account and project passes.
                    If report.reporttype = PeriodReportType.ByWBS Then
                        CType(report, PeriodReportBase).AddTask(current)
                    End If
                ElseIf TypeOf report Is CPR1and2Report Then
                    If Not report.byCA Then
                        CType(report, CPR1and2Report).addTask(current)
                    End If
                ElseIf TypeOf report Is CPR3Report Then
                    If Not report.byCA Then
                        CType(report, CPR3Report).addTask(current)
                    End If
                ElseIf TypeOf report Is CPR4Report Then
                    If Not report.byCA Then
                        CType(report, CPR4Report).addTask(current)
                    End If
                ElseIf TypeOf report Is CPR5Report Then
                    If Not report.byCA Then
                        CType(report, CPR5Report).addTask(current)
                    End If
                ElseIf TypeOf report Is ScheduleVarianceReport1 Then
                    If report.ByTask = True Then
                        report.addtask(current)
                    End If
                ElseIf TypeOf report Is ScheduleVarianceReport2 Then
                    If report.ByTask = True Then
                        report.addtask(current)
                    End If
                End If
            Next
        End If
        ' Children are visited before the sibling chain, so a parent's whole subtree is added
        ' before its next sibling appears.
        If Not current.Child Is Nothing Then performPeriodReports(reports, current.Child)
        ' The sibling chain is walked only from a task whose isSibling is False. Every task
        ' reached through GetSibling must therefore report isSibling True, or it would walk the
        ' rest of the chain again and add tasks twice. For example, with siblings A, B and C, the
        ' walk from A visits B and C, and each then adds only itself and its children.
        If Not current.isSibling Then
            sib = current.GetSibling
            Do Until sib Is Nothing
                performPeriodReports(reports, sib)
                sib = sib.GetSibling
            Loop
        End If

    End Sub

    ''' <summary>
    ''' Feeds each control account, in the SortedDictionary's key order, to the reports that run by
    ''' control account. PeriodReportBase reports marked byCA receive every account.
    ''' Schedule-variance, CPR1and2 and CPR5 reports receive only accounts with UseTask set. CPR3
    ''' and CPR4 reports are not fed here.
    ''' </summary>
    Sub performPeriodCAReports(ByRef reports As VB.Collection, ByRef CACollection As SortedDictionary(Of String, CATask))
        Dim report As Object
        Dim selectedCA As CATask

        For Each selectedCA In CACollection.Values
            For Each report In reports
                If TypeOf report Is PeriodReportBase Then
                    If report.reporttype = PeriodReportType.byCA Then
                        report.addTask(selectedCA)
                    End If
                ElseIf TypeOf report Is ScheduleVarianceReport1 Or TypeOf report Is ScheduleVarianceReport2 Then
                    If report.byCA = True Then
                        If selectedCA.UseTask Then report.addtask(selectedCA)
                    End If
                ElseIf TypeOf report Is CPR1and2Report Then
                    If report.byCA = True Then
                        If selectedCA.UseTask Then CType(report, CPR1and2Report).addTask(selectedCA)
                    End If
                ElseIf TypeOf report Is CPR5Report Then
                    If report.byCA = True Then
                        If selectedCA.UseTask Then CType(report, CPR5Report).addTask(selectedCA)
                    End If
                End If
            Next

        Next
    End Sub

    ''' <summary>
    ''' CAByProject maps each project to its own sorted set of control accounts. Rows therefore
    ''' arrive grouped by project in key order, and by account within each project. Only
    ''' ByProjectByCA period reports are fed, and only accounts with UseTask set.
    ''' </summary>
    Sub performByProjectCAReports(ByRef reports As VB.Collection, ByVal calc As Calculation)
        Dim report As Object
        Dim selectedCA As CATask
        Dim groupCA As SortedDictionary(Of String, CATask)

        For Each groupCA In calc.CAByProject.Values
            For Each selectedCA In groupCA.Values
                For Each report In reports
                    If TypeOf report Is PeriodReportBase Then
                        If report.reporttype = PeriodReportType.ByProjectByCA Then
                            If selectedCA.UseTask Then report.addtask(selectedCA)
                        End If
                    End If
                Next
            Next
        Next

    End Sub

    ''' <summary>
    ''' TotalsByProject holds one totals CATask per project. Each one with UseTask set goes to
    ''' byProject period reports and to schedule-variance reports whose byProject is True.
    ''' </summary>
    Sub performByProjectReports(ByRef reports As VB.Collection, ByVal calc As Calculation)
        Dim report As Object
        Dim selectedCA As CATask

        For Each selectedCA In calc.TotalsByProject.Values
            For Each report In reports
                If TypeOf report Is PeriodReportBase Then
                    If report.reporttype = PeriodReportType.byProject Then
                        If selectedCA.UseTask Then report.addTask(selectedCA)
                    End If
                ElseIf TypeOf report Is ScheduleVarianceReport1 Or TypeOf report Is ScheduleVarianceReport2 Then
                    If report.byProject = True Then
                        If selectedCA.UseTask Then report.addtask(selectedCA)
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Feeds the control accounts ticked in IRGCAListbox to one integrated report, in the list
    ''' box's order rather than the dictionary's. Item values are turned into strings so that they
    ''' can serve as dictionary keys.
    ''' </summary>
    Sub performIRGCAReports(ByRef reportForm As frmCrossTab, _
                            ByRef report As IntegratedReport, _
                            ByRef CACollection As SortedDictionary(Of String, CATask))
        Dim listItem As CAtwoItemList

        ' errorStop is checked once, before the loop, and not again between accounts.
        If report.errorStop Then Exit Sub


        For Each listItem In reportForm.IRGCAListbox.CheckedItems
            If CACollection.ContainsKey(CStr(listItem.Value)) Then
                report.addtask(CACollection(CStr(listItem.Value)))
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same feed for the integrated schedule-variance report, drawing on SVIRGCAListbox.
    ''' </summary>
    Sub performSVIRGCAReports(ByRef reportForm As frmCrossTab, _
                            ByRef report As IntegratedScheduleVariance, _
                            ByRef CACollection As SortedDictionary(Of String, CATask))
        Dim listItem As CAtwoItemList

        If report.errorStop Then Exit Sub

        For Each listItem In reportForm.SVIRGCAListbox.CheckedItems
            If CACollection.ContainsKey(CStr(listItem.Value)) Then
                report.addTask(CACollection(CStr(listItem.Value)))
            End If
        Next

    End Sub

    ''' <summary>
    ''' Like the IRG and SVIRG feeders, checked control accounts missing from CACollection are
    ''' skipped.
    ''' </summary>
    Sub performCHGCAReports(ByRef reportForm As frmCrossTab, _
                            ByRef report As CombinedHistogram, _
                            ByRef CACollection As SortedDictionary(Of String, CATask))
        Dim listItem As CAtwoItemList

        ' A report with errorStop set is left unfed, but it still sits in reports and is finished
        ' with the others.
        If report.errorStop Then Exit Sub

        For Each listItem In reportForm.CHGCAListbox.CheckedItems
            If CACollection.ContainsKey(CStr(listItem.Value)) Then
                report.addTask(CACollection(CStr(listItem.Value)))
            End If
        Next

    End Sub

    ''' <summary>
    ''' Runs the legacy reports and graphs ticked on frm; it follows ReportDriver.RunReports. The
    ''' reports are built and fed, then finished, and the graphs are then drawn from the finished
    ''' sheets. Each chart goes into the book that holds its data sheet, so the productivity
    ''' graphs stay in the source book. Last, the hidden graph sheets no chart uses leave destBook.
    ''' </summary>
    Friend Sub RunCrossTabReports(frm As frmCrossTab, calc As Calculation, srcFile As evefile, destBook As Excel.Workbook)
        ' reports collects everything that is finished together. Charts for graphs are added to
        ' destBook, and charts for srcGraphs to the source book.
        Dim reports As New VB.Collection
        Dim graphs As New VB.Collection
        Dim srcGraphs As New VB.Collection
        ' tdReport starts as Nothing and is printed at the end only if the time-displacement
        ' report call left it set.
        Dim tdReport As TimeDisplacementGraph = Nothing
        Dim item As Object

        If frm.chkEnableProductivityReport.Checked Then ProductivityReport(frm, calc, srcFile, reports)
        ' Productivity graphs go to srcGraphs, so their charts land in the source workbook
        ' alongside the PRR sheets.
        If frm.chkEnableProductivityGraph.Checked Then graphsModule.ProductivityGraph(frm, calc, srcFile, False, srcGraphs)
        ' The historical report finishes inside this call, before any collected report is fed.
        If frm.ChkEnableHistoricalReport.Checked Then HistoricalReport(frm, calc)
        ' destBook is passed ByRef to the SV2, IRG, SVIRG and histogram builders, which replace
        ' Nothing with the source workbook under the conditions each one sets.
        ' ScheduleVarianceReport1 takes it ByVal. The Charts.Add and cleanup calls below use
        ' whatever destBook holds after these calls.
        If frm.chkEnableScheduleVarianceRep1.Checked Then ScheduleVarianceReport1(frm, calc, srcFile, reports, destBook)
        If frm.chkEnableScheduleVarianceRep2.Checked Then ScheduleVarianceReport2(frm, calc, srcFile, reports, destBook)
        If frm.chkEnableIRG.Checked Then IntegratedReport(frm, calc, srcFile, reports, destBook)
        If frm.chkEnableIntegratedSV.Checked Then SVIntegratedReport(frm, calc, srcFile, reports, destBook)
        ' Runs when either the histogram graph or the table is wanted. The scratch sheets are made
        ' either way, and chkEnableCHR alone decides whether visible tables are added.
        If frm.chkEnableCHG.Checked Or frm.chkEnableCHR.Checked Then CombinedHistogram(frm, calc, srcFile, reports, graphs, frm.chkEnableCHR.Checked, destBook)
        If frm.chkEnableTDG.Checked Then graphsModule.TimeDisplacementGraph(frm, calc, srcFile, False, Nothing, destBook, graphs)
        If frm.chkEnableTDR.Checked Then graphsModule.TimeDisplacementGraph(frm, calc, srcFile, True, tdReport, destBook, graphs)

        ' Feed order is the task tree from calc.head, then control accounts, then accounts grouped
        ' by project, then project totals. Each pass selects reports by their mode.
        performPeriodReports(reports, calc.head)
        performPeriodCAReports(reports, calc.filteredCACollection)
        performByProjectCAReports(reports, calc)
        performByProjectReports(reports, calc)
        ' finish runs only after all four feed passes have offered their rows. The call is
        ' late-bound, so every item in reports must expose finish taking the Calculation.
        For Each item In reports
            item.finish(calc)
        Next
        ' Each chart is inserted before the first sheet, so charts pile up at the front in reverse
        ' order. For example, with graphs A then B, B ends up as sheet 1 and A as sheet 2.
        For Each item In graphs
            item.printvalues()
            ' destBook must be set whenever graphs is not empty, since Charts.Add is called on it.
            item.assemblegraph(destBook.Charts.Add(Before:=destBook.Sheets(1)))
        Next
        For Each item In srcGraphs
            item.printvalues()
            item.assemblegraph(srcFile.Workbook.Charts.Add(Before:=srcFile.Workbook.Sheets(1)))
        Next
        ' The time-displacement report only prints its values; no chart is assembled for it here.
        If Not tdReport Is Nothing Then tdReport.printvalues()

        cleanup(destBook)
    End Sub

End Module
