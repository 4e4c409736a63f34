Partial Class frmCrossTab
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label30.Size = New System.Drawing.Size(52, 17)
        Label30.TabIndex = 11
        Label30.Text = "Averages"
        Label30.UseCompatibleTextRendering = True
        '
        'Label77
        '
        Label77.AutoSize = True
        Label77.Cursor = System.Windows.Forms.Cursors.Default
        Label77.ForeColor = System.Drawing.SystemColors.ControlText
        Label77.Location = New System.Drawing.Point(6, 375)
        Label77.Name = "Label77"
        Label77.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label77.Size = New System.Drawing.Size(19, 17)
        Label77.TabIndex = 11
        Label77.Text = "ES"
        Label77.UseCompatibleTextRendering = True
        '
        'Label328
        '
        Label328.AutoSize = True
        Label328.Cursor = System.Windows.Forms.Cursors.Default
        Label328.ForeColor = System.Drawing.SystemColors.ControlText
        Label328.Location = New System.Drawing.Point(6, 355)
        Label328.Name = "Label328"
        Label328.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label328.Size = New System.Drawing.Size(70, 17)
        Label328.TabIndex = 11
        Label328.Text = "Profit Indices"
        Label328.UseCompatibleTextRendering = True
        '
        'Label189
        '
        Label189.AutoSize = True
        Label189.Cursor = System.Windows.Forms.Cursors.Default
        Label189.ForeColor = System.Drawing.SystemColors.ControlText
        Label189.Location = New System.Drawing.Point(6, 335)
        Label189.Name = "Label189"
        Label189.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label189.Size = New System.Drawing.Size(68, 17)
        Label189.TabIndex = 10
        Label189.Text = "EVM Indices"
        Label189.UseCompatibleTextRendering = True
        '
        'Label190
        '
        Label190.AutoSize = True
        Label190.Cursor = System.Windows.Forms.Cursors.Default
        Label190.ForeColor = System.Drawing.SystemColors.ControlText
        Label190.Location = New System.Drawing.Point(6, 295)
        Label190.Name = "Label190"
        Label190.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label190.Size = New System.Drawing.Size(19, 17)
        Label190.TabIndex = 9
        Label190.Text = "PP"
        Label190.UseCompatibleTextRendering = True
        '
        'Label191
        '
        Label191.AutoSize = True
        Label191.Cursor = System.Windows.Forms.Cursors.Default
        Label191.ForeColor = System.Drawing.SystemColors.ControlText
        Label191.Location = New System.Drawing.Point(6, 275)
        Label191.Name = "Label191"
        Label191.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label191.Size = New System.Drawing.Size(12, 17)
        Label191.TabIndex = 8
        Label191.Text = "P"
        Label191.UseCompatibleTextRendering = True
        '
        'Frame3
        '
        Frame3.Controls.Add(chkProjectCA)
        Frame3.Controls.Add(chkProject)
        Frame3.Controls.Add(chkCA)
        Frame3.Controls.Add(chkWBS)
        Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Frame3.Location = New System.Drawing.Point(350, 27)
        Frame3.Name = "Frame3"
        Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Frame3.Size = New System.Drawing.Size(128, 112)
        Frame3.TabIndex = 2
        Frame3.TabStop = False
        Frame3.Text = "Report Types"
        Frame3.UseCompatibleTextRendering = True
        '
        'chkProjectCA
        '
        chkProjectCA.AutoSize = True
        chkProjectCA.Location = New System.Drawing.Point(6, 91)
        chkProjectCA.Name = "chkProjectCA"
        chkProjectCA.Size = New System.Drawing.Size(115, 18)
        chkProjectCA.TabIndex = 3
        chkProjectCA.Text = "By Project and CA"
        chkProjectCA.UseCompatibleTextRendering = True
        chkProjectCA.UseVisualStyleBackColor = True
        '
        'chkProject
        '
        chkProject.AutoSize = True
        chkProject.Location = New System.Drawing.Point(6, 67)
        chkProject.Name = "chkProject"
        chkProject.Size = New System.Drawing.Size(75, 18)
        chkProject.TabIndex = 2
        chkProject.Text = "By Project"
        chkProject.UseCompatibleTextRendering = True
        chkProject.UseVisualStyleBackColor = True
        '
        'chkCA
        '
        chkCA.AutoSize = True
        chkCA.Location = New System.Drawing.Point(6, 43)
        chkCA.Name = "chkCA"
        chkCA.Size = New System.Drawing.Size(55, 18)
        chkCA.TabIndex = 1
        chkCA.Text = "By CA"
        chkCA.UseCompatibleTextRendering = True
        chkCA.UseVisualStyleBackColor = True
        '
        'chkWBS
        '
        chkWBS.AutoSize = True
        chkWBS.Checked = True
        chkWBS.CheckState = System.Windows.Forms.CheckState.Checked
        chkWBS.Location = New System.Drawing.Point(6, 19)
        chkWBS.Name = "chkWBS"
        chkWBS.Size = New System.Drawing.Size(65, 18)
        chkWBS.TabIndex = 0
        chkWBS.Text = "By WBS"
        chkWBS.UseCompatibleTextRendering = True
        chkWBS.UseVisualStyleBackColor = True
        '
        'chkEnablePerfReport
        '
        chkEnablePerfReport.AutoSize = True
        chkEnablePerfReport.Cursor = System.Windows.Forms.Cursors.Default
        chkEnablePerfReport.ForeColor = System.Drawing.SystemColors.ControlText
        chkEnablePerfReport.Location = New System.Drawing.Point(3, 3)
        chkEnablePerfReport.Name = "chkEnablePerfReport"
        chkEnablePerfReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        chkEnablePerfReport.Size = New System.Drawing.Size(215, 18)
        chkEnablePerfReport.TabIndex = 0
        chkEnablePerfReport.Text = "Enable Performance Report - Detailed"
        chkEnablePerfReport.UseCompatibleTextRendering = True
        chkEnablePerfReport.UseVisualStyleBackColor = True
        '
        'Frame104
        '
        Frame104.Controls.Add(optFromStatus)
        Frame104.Controls.Add(optStatus)
        Frame104.Controls.Add(optAllPeriods)
        Frame104.ForeColor = System.Drawing.SystemColors.ControlText
        Frame104.Location = New System.Drawing.Point(350, 222)
        Frame104.Name = "Frame104"
        Frame104.RightToLeft = System.Windows.Forms.RightToLeft.No
        Frame104.Size = New System.Drawing.Size(128, 100)
        Frame104.TabIndex = 4
        Frame104.TabStop = False
        Frame104.Text = "Report Duration"
        Frame104.UseCompatibleTextRendering = True
        '
        'optFromStatus
        '
        optFromStatus.AutoSize = True
        optFromStatus.Location = New System.Drawing.Point(6, 67)
        optFromStatus.Name = "optFromStatus"
        optFromStatus.Size = New System.Drawing.Size(111, 18)
        optFromStatus.TabIndex = 2
        optFromStatus.TabStop = True
        optFromStatus.Text = "From Status Date"
        optFromStatus.UseCompatibleTextRendering = True
        optFromStatus.UseVisualStyleBackColor = True
        '
        'optStatus
        '
        optStatus.AutoSize = True
        optStatus.Cursor = System.Windows.Forms.Cursors.Default
        optStatus.ForeColor = System.Drawing.SystemColors.ControlText
        optStatus.Location = New System.Drawing.Point(6, 43)
        optStatus.Name = "optStatus"
        optStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        optStatus.Size = New System.Drawing.Size(97, 18)
        optStatus.TabIndex = 1
        optStatus.TabStop = True
        optStatus.Text = "To Status Date"
        optStatus.UseCompatibleTextRendering = True
        optStatus.UseVisualStyleBackColor = True
        '
        'optAllPeriods
        '
        optAllPeriods.AutoSize = True
        optAllPeriods.Checked = True
        optAllPeriods.Cursor = System.Windows.Forms.Cursors.Default
        optAllPeriods.ForeColor = System.Drawing.SystemColors.ControlText
        optAllPeriods.Location = New System.Drawing.Point(6, 19)
        optAllPeriods.Name = "optAllPeriods"
        optAllPeriods.RightToLeft = System.Windows.Forms.RightToLeft.No
        optAllPeriods.Size = New System.Drawing.Size(76, 18)
        optAllPeriods.TabIndex = 0
        optAllPeriods.TabStop = True
        optAllPeriods.Text = "All Periods"
        optAllPeriods.UseCompatibleTextRendering = True
        optAllPeriods.UseVisualStyleBackColor = True
        '
        'Frame105
        '
        Frame105.Controls.Add(ChkCum)
        Frame105.Controls.Add(chkPeriod)
        Frame105.ForeColor = System.Drawing.SystemColors.ControlText
        Frame105.Location = New System.Drawing.Point(350, 145)
        Frame105.Name = "Frame105"
        Frame105.RightToLeft = System.Windows.Forms.RightToLeft.No
        Frame105.Size = New System.Drawing.Size(128, 71)
        Frame105.TabIndex = 3
        Frame105.TabStop = False
        Frame105.UseCompatibleTextRendering = True
        '
        'ChkCum
        '
        ChkCum.AutoSize = True
        ChkCum.Checked = True
        ChkCum.CheckState = System.Windows.Forms.CheckState.Checked
        ChkCum.Cursor = System.Windows.Forms.Cursors.Default
        ChkCum.ForeColor = System.Drawing.SystemColors.ControlText
        ChkCum.Location = New System.Drawing.Point(6, 19)
        ChkCum.Name = "ChkCum"
        ChkCum.RightToLeft = System.Windows.Forms.RightToLeft.No
        ChkCum.Size = New System.Drawing.Size(80, 18)
        ChkCum.TabIndex = 0
        ChkCum.Text = "Cumulative"
        ChkCum.UseCompatibleTextRendering = True
        ChkCum.UseVisualStyleBackColor = True
        '
        'chkPeriod
        '
        chkPeriod.AutoSize = True
        chkPeriod.Cursor = System.Windows.Forms.Cursors.Default
        chkPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        chkPeriod.Location = New System.Drawing.Point(6, 43)
        chkPeriod.Name = "chkPeriod"
        chkPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        chkPeriod.Size = New System.Drawing.Size(56, 18)
        chkPeriod.TabIndex = 1
        chkPeriod.Text = "Period"
        chkPeriod.UseCompatibleTextRendering = True
        chkPeriod.UseVisualStyleBackColor = True
        '
        'IntegratedReport
        '
        Me.IntegratedReport.Controls.Add(Me.cmdIRGRemoveAll)
        Me.IntegratedReport.Controls.Add(Me.GroupBox5)
        Me.IntegratedReport.Controls.Add(Me.cmdIRGSort)
        Me.IntegratedReport.Controls.Add(Me.cmdIRGAddAll)
        Me.IntegratedReport.Controls.Add(Me.chkEnableIRG)
        Me.IntegratedReport.Controls.Add(Me.IRGCAListbox)
        Me.IntegratedReport.Location = New System.Drawing.Point(4, 58)
        Me.IntegratedReport.Name = "IntegratedReport"
        Me.IntegratedReport.Size = New System.Drawing.Size(754, 503)
        Me.IntegratedReport.TabIndex = 4
        Me.IntegratedReport.Text = "Integrated Report and Graph"
        Me.IntegratedReport.UseVisualStyleBackColor = True
        '
        'cmdIRGRemoveAll
        '
        Me.cmdIRGRemoveAll.Location = New System.Drawing.Point(147, 397)
        Me.cmdIRGRemoveAll.Name = "cmdIRGRemoveAll"
        Me.cmdIRGRemoveAll.Size = New System.Drawing.Size(75, 23)
        Me.cmdIRGRemoveAll.TabIndex = 3
        Me.cmdIRGRemoveAll.Text = "Deselect All"
        Me.cmdIRGRemoveAll.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkIRGnoGraphs)
        Me.GroupBox5.Controls.Add(Me.Frame100)
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Controls.Add(Me.GroupBox7)
        Me.GroupBox5.Location = New System.Drawing.Point(309, 27)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(150, 296)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.UseCompatibleTextRendering = True
        '
        'chkIRGnoGraphs
        '
        Me.chkIRGnoGraphs.AutoSize = True
        Me.chkIRGnoGraphs.Location = New System.Drawing.Point(6, 268)
        Me.chkIRGnoGraphs.Name = "chkIRGnoGraphs"
        Me.chkIRGnoGraphs.Size = New System.Drawing.Size(133, 18)
        Me.chkIRGnoGraphs.TabIndex = 4
        Me.chkIRGnoGraphs.Text = "Do not include graphs"
        Me.chkIRGnoGraphs.UseCompatibleTextRendering = True
        Me.chkIRGnoGraphs.UseVisualStyleBackColor = True
        '
        'Frame100
        '
        Me.Frame100.Controls.Add(Me.optIRGCASelections)
        Me.Frame100.Controls.Add(Me.optIRGTotalProjectValue)
        Me.Frame100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame100.Location = New System.Drawing.Point(6, 193)
        Me.Frame100.Name = "Frame100"
        Me.Frame100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame100.Size = New System.Drawing.Size(135, 69)
        Me.Frame100.TabIndex = 2
        Me.Frame100.TabStop = False
        Me.Frame100.Text = "Total Based on"
        Me.Frame100.UseCompatibleTextRendering = True
        '
        'optIRGCASelections
        '
        Me.optIRGCASelections.AutoSize = True
        Me.optIRGCASelections.Cursor = System.Windows.Forms.Cursors.Default
        Me.optIRGCASelections.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optIRGCASelections.Location = New System.Drawing.Point(6, 19)
        Me.optIRGCASelections.Name = "optIRGCASelections"
        Me.optIRGCASelections.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optIRGCASelections.Size = New System.Drawing.Size(93, 18)
        Me.optIRGCASelections.TabIndex = 0
        Me.optIRGCASelections.TabStop = True
        Me.optIRGCASelections.Text = "CA Selections"
        Me.optIRGCASelections.UseCompatibleTextRendering = True
        Me.optIRGCASelections.UseVisualStyleBackColor = True
        '
        'optIRGTotalProjectValue
        '
        Me.optIRGTotalProjectValue.AutoSize = True
        Me.optIRGTotalProjectValue.Checked = True
        Me.optIRGTotalProjectValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.optIRGTotalProjectValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optIRGTotalProjectValue.Location = New System.Drawing.Point(6, 43)
        Me.optIRGTotalProjectValue.Name = "optIRGTotalProjectValue"
        Me.optIRGTotalProjectValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optIRGTotalProjectValue.Size = New System.Drawing.Size(118, 18)
        Me.optIRGTotalProjectValue.TabIndex = 1
        Me.optIRGTotalProjectValue.TabStop = True
        Me.optIRGTotalProjectValue.Text = "Total Project Value"
        Me.optIRGTotalProjectValue.UseCompatibleTextRendering = True
        Me.optIRGTotalProjectValue.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkQtyIRGQuantity)
        Me.GroupBox6.Controls.Add(Me.chkWrkIRGWork)
        Me.GroupBox6.Controls.Add(Me.chkCstIRGCost)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 16)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(133, 94)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.UseCompatibleTextRendering = True
        '
        'chkQtyIRGQuantity
        '
        Me.chkQtyIRGQuantity.AutoSize = True
        Me.chkQtyIRGQuantity.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyIRGQuantity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyIRGQuantity.Location = New System.Drawing.Point(6, 67)
        Me.chkQtyIRGQuantity.Name = "chkQtyIRGQuantity"
        Me.chkQtyIRGQuantity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyIRGQuantity.Size = New System.Drawing.Size(65, 18)
        Me.chkQtyIRGQuantity.TabIndex = 2
        Me.chkQtyIRGQuantity.Text = "Quantity"
        Me.chkQtyIRGQuantity.UseCompatibleTextRendering = True
        Me.chkQtyIRGQuantity.UseVisualStyleBackColor = True
        '
        'chkWrkIRGWork
        '
        Me.chkWrkIRGWork.AutoSize = True
        Me.chkWrkIRGWork.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkIRGWork.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkIRGWork.Location = New System.Drawing.Point(6, 43)
        Me.chkWrkIRGWork.Name = "chkWrkIRGWork"
        Me.chkWrkIRGWork.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkIRGWork.Size = New System.Drawing.Size(50, 18)
        Me.chkWrkIRGWork.TabIndex = 1
        Me.chkWrkIRGWork.Text = "Work"
        Me.chkWrkIRGWork.UseCompatibleTextRendering = True
        Me.chkWrkIRGWork.UseVisualStyleBackColor = True
        '
        'chkCstIRGCost
        '
        Me.chkCstIRGCost.AutoSize = True
        Me.chkCstIRGCost.Checked = True
        Me.chkCstIRGCost.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCstIRGCost.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstIRGCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstIRGCost.Location = New System.Drawing.Point(6, 19)
        Me.chkCstIRGCost.Name = "chkCstIRGCost"
        Me.chkCstIRGCost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstIRGCost.Size = New System.Drawing.Size(46, 18)
        Me.chkCstIRGCost.TabIndex = 0
        Me.chkCstIRGCost.Text = "Cost"
        Me.chkCstIRGCost.UseCompatibleTextRendering = True
        Me.chkCstIRGCost.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkIRGSPT1)
        Me.GroupBox7.Controls.Add(Me.chkIRGSPT2)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 116)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(133, 71)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.UseCompatibleTextRendering = True
        '
        'chkIRGSPT1
        '
        Me.chkIRGSPT1.AutoSize = True
        Me.chkIRGSPT1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIRGSPT1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIRGSPT1.Location = New System.Drawing.Point(6, 19)
        Me.chkIRGSPT1.Name = "chkIRGSPT1"
        Me.chkIRGSPT1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIRGSPT1.Size = New System.Drawing.Size(94, 18)
        Me.chkIRGSPT1.TabIndex = 0
        Me.chkIRGSPT1.Text = "%Spent(BAC)"
        Me.chkIRGSPT1.UseCompatibleTextRendering = True
        Me.chkIRGSPT1.UseVisualStyleBackColor = True
        '
        'chkIRGSPT2
        '
        Me.chkIRGSPT2.AutoSize = True
        Me.chkIRGSPT2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIRGSPT2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIRGSPT2.Location = New System.Drawing.Point(6, 43)
        Me.chkIRGSPT2.Name = "chkIRGSPT2"
        Me.chkIRGSPT2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIRGSPT2.Size = New System.Drawing.Size(94, 18)
        Me.chkIRGSPT2.TabIndex = 1
        Me.chkIRGSPT2.Text = "%Spent(EAC)"
        Me.chkIRGSPT2.UseCompatibleTextRendering = True
        Me.chkIRGSPT2.UseVisualStyleBackColor = True
        '
        'cmdIRGSort
        '
        Me.cmdIRGSort.Location = New System.Drawing.Point(228, 397)
        Me.cmdIRGSort.Name = "cmdIRGSort"
        Me.cmdIRGSort.Size = New System.Drawing.Size(75, 23)
        Me.cmdIRGSort.TabIndex = 4
        Me.cmdIRGSort.Text = "Sort"
        Me.cmdIRGSort.UseCompatibleTextRendering = True
        '
        'cmdIRGAddAll
        '
        Me.cmdIRGAddAll.Location = New System.Drawing.Point(66, 397)
        Me.cmdIRGAddAll.Name = "cmdIRGAddAll"
        Me.cmdIRGAddAll.Size = New System.Drawing.Size(75, 23)
        Me.cmdIRGAddAll.TabIndex = 2
        Me.cmdIRGAddAll.Text = "Select All"
        Me.cmdIRGAddAll.UseCompatibleTextRendering = True
        '
        'chkEnableIRG
        '
        Me.chkEnableIRG.AutoSize = True
        Me.chkEnableIRG.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEnableIRG.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnableIRG.Location = New System.Drawing.Point(3, 3)
        Me.chkEnableIRG.Name = "chkEnableIRG"
        Me.chkEnableIRG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEnableIRG.Size = New System.Drawing.Size(206, 18)
        Me.chkEnableIRG.TabIndex = 0
        Me.chkEnableIRG.Text = "Enable Integrated Report and Graph"
        Me.chkEnableIRG.UseCompatibleTextRendering = True
        Me.chkEnableIRG.UseVisualStyleBackColor = True
        '
        'IRGCAListbox
        '
        Me.IRGCAListbox.CheckOnClick = True
        Me.IRGCAListbox.FormattingEnabled = True
        Me.IRGCAListbox.Location = New System.Drawing.Point(3, 27)
        Me.IRGCAListbox.Name = "IRGCAListbox"
        Me.IRGCAListbox.Size = New System.Drawing.Size(300, 334)
        Me.IRGCAListbox.TabIndex = 1
        Me.IRGCAListbox.UseCompatibleTextRendering = True
        '
        'CombinedHistogram
        '
        Me.CombinedHistogram.Controls.Add(Me.cmdCHGRemoveAll)
        Me.CombinedHistogram.Controls.Add(Me.GroupBox10)
        Me.CombinedHistogram.Controls.Add(Me.cmdCHGSort)
        Me.CombinedHistogram.Controls.Add(Me.cmdCHGAddAll)
        Me.CombinedHistogram.Controls.Add(Me.chkEnableCHG)
        Me.CombinedHistogram.Controls.Add(Me.chkEnableCHR)
        Me.CombinedHistogram.Controls.Add(Me.CHGCAListbox)
        Me.CombinedHistogram.Location = New System.Drawing.Point(4, 58)
        Me.CombinedHistogram.Name = "CombinedHistogram"
        Me.CombinedHistogram.Size = New System.Drawing.Size(754, 503)
        Me.CombinedHistogram.TabIndex = 3
        Me.CombinedHistogram.Text = "Combined Histogram"
        Me.CombinedHistogram.UseVisualStyleBackColor = True
        '
        'cmdCHGRemoveAll
        '
        Me.cmdCHGRemoveAll.Location = New System.Drawing.Point(147, 352)
        Me.cmdCHGRemoveAll.Name = "cmdCHGRemoveAll"
        Me.cmdCHGRemoveAll.Size = New System.Drawing.Size(75, 23)
        Me.cmdCHGRemoveAll.TabIndex = 4
        Me.cmdCHGRemoveAll.Text = "Deselect All"
        Me.cmdCHGRemoveAll.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.cboHistogramField)
        Me.GroupBox10.Controls.Add(Me.GroupBox9)
        Me.GroupBox10.Controls.Add(Me.chkCHGGraphTotals)
        Me.GroupBox10.Location = New System.Drawing.Point(309, 27)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(165, 167)
        Me.GroupBox10.TabIndex = 6
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.UseCompatibleTextRendering = True
        '
        'cboHistogramField
        '
        Me.cboHistogramField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHistogramField.FormattingEnabled = True
        Me.cboHistogramField.Items.AddRange(New Object() {"EV", "EV(L)", "PV", "AC", "AC(L)", "PSP", "ESP", "ESP(L)"})
        Me.cboHistogramField.Location = New System.Drawing.Point(6, 133)
        Me.cboHistogramField.Name = "cboHistogramField"
        Me.cboHistogramField.Size = New System.Drawing.Size(149, 21)
        Me.cboHistogramField.TabIndex = 2
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.chkCstCHGCost)
        Me.GroupBox9.Controls.Add(Me.chkWrkCHGWork)
        Me.GroupBox9.Controls.Add(Me.chkQtyCHGQuantity)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(149, 84)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.UseCompatibleTextRendering = True
        '
        'chkCstCHGCost
        '
        Me.chkCstCHGCost.AutoSize = True
        Me.chkCstCHGCost.Checked = True
        Me.chkCstCHGCost.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCstCHGCost.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstCHGCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstCHGCost.Location = New System.Drawing.Point(6, 12)
        Me.chkCstCHGCost.Name = "chkCstCHGCost"
        Me.chkCstCHGCost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstCHGCost.Size = New System.Drawing.Size(46, 18)
        Me.chkCstCHGCost.TabIndex = 0
        Me.chkCstCHGCost.Text = "Cost"
        Me.chkCstCHGCost.UseCompatibleTextRendering = True
        Me.chkCstCHGCost.UseVisualStyleBackColor = True
        '
        'chkWrkCHGWork
        '
        Me.chkWrkCHGWork.AutoSize = True
        Me.chkWrkCHGWork.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkCHGWork.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkCHGWork.Location = New System.Drawing.Point(6, 36)
        Me.chkWrkCHGWork.Name = "chkWrkCHGWork"
        Me.chkWrkCHGWork.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkCHGWork.Size = New System.Drawing.Size(50, 18)
        Me.chkWrkCHGWork.TabIndex = 1
        Me.chkWrkCHGWork.Text = "Work"
        Me.chkWrkCHGWork.UseCompatibleTextRendering = True
        Me.chkWrkCHGWork.UseVisualStyleBackColor = True
        '
        'chkQtyCHGQuantity
        '
        Me.chkQtyCHGQuantity.AutoSize = True
        Me.chkQtyCHGQuantity.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQtyCHGQuantity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyCHGQuantity.Location = New System.Drawing.Point(6, 60)
        Me.chkQtyCHGQuantity.Name = "chkQtyCHGQuantity"
        Me.chkQtyCHGQuantity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyCHGQuantity.Size = New System.Drawing.Size(65, 18)
        Me.chkQtyCHGQuantity.TabIndex = 2
        Me.chkQtyCHGQuantity.Text = "Quantity"
        Me.chkQtyCHGQuantity.UseCompatibleTextRendering = True
        Me.chkQtyCHGQuantity.UseVisualStyleBackColor = True
        '
        'chkCHGGraphTotals
        '
        Me.chkCHGGraphTotals.AutoSize = True
        Me.chkCHGGraphTotals.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCHGGraphTotals.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCHGGraphTotals.Location = New System.Drawing.Point(6, 109)
        Me.chkCHGGraphTotals.Name = "chkCHGGraphTotals"
        Me.chkCHGGraphTotals.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCHGGraphTotals.Size = New System.Drawing.Size(128, 18)
        Me.chkCHGGraphTotals.TabIndex = 1
        Me.chkCHGGraphTotals.Text = "Include Graph Totals"
        Me.chkCHGGraphTotals.UseCompatibleTextRendering = True
        Me.chkCHGGraphTotals.UseVisualStyleBackColor = True
        '
        'cmdCHGSort
        '
        Me.cmdCHGSort.Location = New System.Drawing.Point(228, 352)
        Me.cmdCHGSort.Name = "cmdCHGSort"
        Me.cmdCHGSort.Size = New System.Drawing.Size(75, 23)
        Me.cmdCHGSort.TabIndex = 5
        Me.cmdCHGSort.Text = "Sort"
        Me.cmdCHGSort.UseCompatibleTextRendering = True
        '
        'cmdCHGAddAll
        '
        Me.cmdCHGAddAll.Location = New System.Drawing.Point(66, 352)
        Me.cmdCHGAddAll.Name = "cmdCHGAddAll"
        Me.cmdCHGAddAll.Size = New System.Drawing.Size(75, 23)
        Me.cmdCHGAddAll.TabIndex = 3
        Me.cmdCHGAddAll.Text = "Select All"
        Me.cmdCHGAddAll.UseCompatibleTextRendering = True
        '
        'chkEnableCHG
        '
        Me.chkEnableCHG.AutoSize = True
        Me.chkEnableCHG.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEnableCHG.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnableCHG.Location = New System.Drawing.Point(3, 3)
        Me.chkEnableCHG.Name = "chkEnableCHG"
        Me.chkEnableCHG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEnableCHG.Size = New System.Drawing.Size(168, 18)
        Me.chkEnableCHG.TabIndex = 0
        Me.chkEnableCHG.Text = "Enable Combined Histogram"
        Me.chkEnableCHG.UseCompatibleTextRendering = True
        Me.chkEnableCHG.UseVisualStyleBackColor = True
        '
        'chkEnableCHR
        '
        Me.chkEnableCHR.AutoSize = True
        Me.chkEnableCHR.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEnableCHR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnableCHR.Location = New System.Drawing.Point(177, 3)
        Me.chkEnableCHR.Name = "chkEnableCHR"
        Me.chkEnableCHR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEnableCHR.Size = New System.Drawing.Size(205, 18)
        Me.chkEnableCHR.TabIndex = 1
        Me.chkEnableCHR.Text = "Enable Combined Histogram Report"
        Me.chkEnableCHR.UseCompatibleTextRendering = True
        Me.chkEnableCHR.UseVisualStyleBackColor = True
        '
        'CHGCAListbox
        '
        Me.CHGCAListbox.CheckOnClick = True
        Me.CHGCAListbox.FormattingEnabled = True
        Me.CHGCAListbox.Location = New System.Drawing.Point(3, 27)
        Me.CHGCAListbox.Name = "CHGCAListbox"
        Me.CHGCAListbox.Size = New System.Drawing.Size(300, 304)
        Me.CHGCAListbox.TabIndex = 2
        Me.CHGCAListbox.UseCompatibleTextRendering = True
        '
        'VarianceAndIndices
        '
        Me.VarianceAndIndices.AutoScroll = True
        Me.VarianceAndIndices.Controls.Add(Me.Frame8)
        Me.VarianceAndIndices.Controls.Add(Me.Frame12)
        Me.VarianceAndIndices.Controls.Add(Me.Frame20)
        Me.VarianceAndIndices.Controls.Add(Me.Frame16)
        Me.VarianceAndIndices.Controls.Add(Me.ChkEnableVarAndInd)
        Me.VarianceAndIndices.Location = New System.Drawing.Point(4, 58)
        Me.VarianceAndIndices.Name = "VarianceAndIndices"
        Me.VarianceAndIndices.Size = New System.Drawing.Size(754, 503)
        Me.VarianceAndIndices.TabIndex = 1
        Me.VarianceAndIndices.Text = "Variance and Indices Graphs"
        Me.VarianceAndIndices.UseVisualStyleBackColor = True
        '
        'Frame8
        '
        Me.Frame8.Controls.Add(Me.Frame9)
        Me.Frame8.Controls.Add(Me.Frame10)
        Me.Frame8.Controls.Add(Me.Frame11)
        Me.Frame8.Controls.Add(Me.Label245)
        Me.Frame8.Controls.Add(Me.Label26)
        Me.Frame8.Controls.Add(Me.Label246)
        Me.Frame8.Controls.Add(Me.Label247)
        Me.Frame8.Controls.Add(Me.Label248)
        Me.Frame8.Controls.Add(Me.Label249)
        Me.Frame8.Controls.Add(Me.Label250)
        Me.Frame8.Controls.Add(Me.Label251)
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(394, 294)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(351, 234)
        Me.Frame8.TabIndex = 3
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Variance % Graphs"
        Me.Frame8.UseCompatibleTextRendering = True
        '
        'Frame9
        '
        Me.Frame9.Controls.Add(Me.Label162)
        Me.Frame9.Controls.Add(Me.Label165)
        Me.Frame9.Controls.Add(Me.chkCSTvaiPctSVE)
        Me.Frame9.Controls.Add(Me.chkCSTvaiPctSVL)
        Me.Frame9.Controls.Add(Me.chkCSTvaiPctCVE)
        Me.Frame9.Controls.Add(Me.chkCSTvaiPctCVL)
        Me.Frame9.Controls.Add(Me.chkCSTvaiPctSVtE)
        Me.Frame9.Controls.Add(Me.chkCSTvaiPctSVtL)
        Me.Frame9.Controls.Add(Me.chkCSTvaiPctSPVE)
        Me.Frame9.Controls.Add(Me.chkCSTvaiPctSPVL)
        Me.Frame9.Controls.Add(Me.chkSPvaiPctPE)
        Me.Frame9.Controls.Add(Me.chkSPvaiPctPL)
        Me.Frame9.Controls.Add(Me.chkSPvaiPctPPE)
        Me.Frame9.Controls.Add(Me.chkSPvaiPctSPSVL)
        Me.Frame9.Controls.Add(Me.chkSPvaiPctSPSVE)
        Me.Frame9.Controls.Add(Me.chkSPvaiPctPVARE)
        Me.Frame9.Controls.Add(Me.chkSPvaiPctPVARL)
        Me.Frame9.Controls.Add(Me.chkSPvaiPctPPL)
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(93, 19)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame9.Size = New System.Drawing.Size(88, 206)
        Me.Frame9.TabIndex = 8
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "Cost"
        Me.Frame9.UseCompatibleTextRendering = True
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label162.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label162.Location = New System.Drawing.Point(6, 16)
        Me.Label162.Name = "Label162"
        Me.Label162.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label162.Size = New System.Drawing.Size(30, 17)
        Me.Label162.TabIndex = 0
        Me.Label162.Text = "Early"
        Me.Label162.UseCompatibleTextRendering = True
        '
        'Label165
        '
        Me.Label165.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label165.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label165.Location = New System.Drawing.Point(42, 16)
        Me.Label165.Name = "Label165"
        Me.Label165.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label165.Size = New System.Drawing.Size(32, 15)
        Me.Label165.TabIndex = 1
        Me.Label165.Text = "Late"
        '
        'chkCSTvaiPctSVE
        '
        Me.chkCSTvaiPctSVE.AutoSize = True
        Me.chkCSTvaiPctSVE.Checked = True
        Me.chkCSTvaiPctSVE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTvaiPctSVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiPctSVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiPctSVE.Location = New System.Drawing.Point(15, 36)
        Me.chkCSTvaiPctSVE.Name = "chkCSTvaiPctSVE"
        Me.chkCSTvaiPctSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiPctSVE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiPctSVE.TabIndex = 2
        Me.chkCSTvaiPctSVE.UseCompatibleTextRendering = True
        Me.chkCSTvaiPctSVE.UseVisualStyleBackColor = True
        '
        'chkCSTvaiPctSVL
        '
        Me.chkCSTvaiPctSVL.AutoSize = True
        Me.chkCSTvaiPctSVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiPctSVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiPctSVL.Location = New System.Drawing.Point(48, 36)
        Me.chkCSTvaiPctSVL.Name = "chkCSTvaiPctSVL"
        Me.chkCSTvaiPctSVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiPctSVL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiPctSVL.TabIndex = 3
        Me.chkCSTvaiPctSVL.UseCompatibleTextRendering = True
        Me.chkCSTvaiPctSVL.UseVisualStyleBackColor = True
        '
        'chkCSTvaiPctCVE
        '
        Me.chkCSTvaiPctCVE.AutoSize = True
        Me.chkCSTvaiPctCVE.Checked = True
        Me.chkCSTvaiPctCVE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCSTvaiPctCVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiPctCVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiPctCVE.Location = New System.Drawing.Point(15, 76)
        Me.chkCSTvaiPctCVE.Name = "chkCSTvaiPctCVE"
        Me.chkCSTvaiPctCVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiPctCVE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiPctCVE.TabIndex = 6
        Me.chkCSTvaiPctCVE.UseCompatibleTextRendering = True
        Me.chkCSTvaiPctCVE.UseVisualStyleBackColor = True
        '
        'chkCSTvaiPctCVL
        '
        Me.chkCSTvaiPctCVL.AutoSize = True
        Me.chkCSTvaiPctCVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiPctCVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiPctCVL.Location = New System.Drawing.Point(48, 76)
        Me.chkCSTvaiPctCVL.Name = "chkCSTvaiPctCVL"
        Me.chkCSTvaiPctCVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiPctCVL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiPctCVL.TabIndex = 7
        Me.chkCSTvaiPctCVL.UseCompatibleTextRendering = True
        Me.chkCSTvaiPctCVL.UseVisualStyleBackColor = True
        '
        'chkCSTvaiPctSVtE
        '
        Me.chkCSTvaiPctSVtE.AutoSize = True
        Me.chkCSTvaiPctSVtE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiPctSVtE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiPctSVtE.Location = New System.Drawing.Point(15, 56)
        Me.chkCSTvaiPctSVtE.Name = "chkCSTvaiPctSVtE"
        Me.chkCSTvaiPctSVtE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiPctSVtE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiPctSVtE.TabIndex = 4
        Me.chkCSTvaiPctSVtE.UseCompatibleTextRendering = True
        Me.chkCSTvaiPctSVtE.UseVisualStyleBackColor = True
        '
        'chkCSTvaiPctSVtL
        '
        Me.chkCSTvaiPctSVtL.AutoSize = True
        Me.chkCSTvaiPctSVtL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiPctSVtL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiPctSVtL.Location = New System.Drawing.Point(48, 56)
        Me.chkCSTvaiPctSVtL.Name = "chkCSTvaiPctSVtL"
        Me.chkCSTvaiPctSVtL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiPctSVtL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiPctSVtL.TabIndex = 5
        Me.chkCSTvaiPctSVtL.UseCompatibleTextRendering = True
        Me.chkCSTvaiPctSVtL.UseVisualStyleBackColor = True
        '
        'chkCSTvaiPctSPVE
        '
        Me.chkCSTvaiPctSPVE.AutoSize = True
        Me.chkCSTvaiPctSPVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiPctSPVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiPctSPVE.Location = New System.Drawing.Point(15, 96)
        Me.chkCSTvaiPctSPVE.Name = "chkCSTvaiPctSPVE"
        Me.chkCSTvaiPctSPVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiPctSPVE.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiPctSPVE.TabIndex = 8
        Me.chkCSTvaiPctSPVE.UseCompatibleTextRendering = True
        Me.chkCSTvaiPctSPVE.UseVisualStyleBackColor = True
        '
        'chkCSTvaiPctSPVL
        '
        Me.chkCSTvaiPctSPVL.AutoSize = True
        Me.chkCSTvaiPctSPVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSTvaiPctSPVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSTvaiPctSPVL.Location = New System.Drawing.Point(48, 96)
        Me.chkCSTvaiPctSPVL.Name = "chkCSTvaiPctSPVL"
        Me.chkCSTvaiPctSPVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSTvaiPctSPVL.Size = New System.Drawing.Size(15, 14)
        Me.chkCSTvaiPctSPVL.TabIndex = 9
        Me.chkCSTvaiPctSPVL.UseCompatibleTextRendering = True
        Me.chkCSTvaiPctSPVL.UseVisualStyleBackColor = True
        '
        'chkSPvaiPctPE
        '
        Me.chkSPvaiPctPE.AutoSize = True
        Me.chkSPvaiPctPE.Checked = True
        Me.chkSPvaiPctPE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSPvaiPctPE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPvaiPctPE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPvaiPctPE.Location = New System.Drawing.Point(15, 116)
        Me.chkSPvaiPctPE.Name = "chkSPvaiPctPE"
        Me.chkSPvaiPctPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPvaiPctPE.Size = New System.Drawing.Size(15, 14)
        Me.chkSPvaiPctPE.TabIndex = 10
        Me.chkSPvaiPctPE.UseCompatibleTextRendering = True
        Me.chkSPvaiPctPE.UseVisualStyleBackColor = True
        '
        'chkSPvaiPctPL
        '
        Me.chkSPvaiPctPL.AutoSize = True
        Me.chkSPvaiPctPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPvaiPctPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPvaiPctPL.Location = New System.Drawing.Point(48, 116)
        Me.chkSPvaiPctPL.Name = "chkSPvaiPctPL"
        Me.chkSPvaiPctPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPvaiPctPL.Size = New System.Drawing.Size(15, 14)
        Me.chkSPvaiPctPL.TabIndex = 11
        Me.chkSPvaiPctPL.UseCompatibleTextRendering = True
        Me.chkSPvaiPctPL.UseVisualStyleBackColor = True
        '
        'chkSPvaiPctPPE
        '
        Me.chkSPvaiPctPPE.AutoSize = True
        Me.chkSPvaiPctPPE.Checked = True
        Me.chkSPvaiPctPPE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSPvaiPctPPE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPvaiPctPPE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPvaiPctPPE.Location = New System.Drawing.Point(15, 136)
        Me.chkSPvaiPctPPE.Name = "chkSPvaiPctPPE"
        Me.chkSPvaiPctPPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPvaiPctPPE.Size = New System.Drawing.Size(15, 14)
        Me.chkSPvaiPctPPE.TabIndex = 12
        Me.chkSPvaiPctPPE.UseCompatibleTextRendering = True
        Me.chkSPvaiPctPPE.UseVisualStyleBackColor = True
        '
        'chkSPvaiPctSPSVL
        '
        Me.chkSPvaiPctSPSVL.AutoSize = True
        Me.chkSPvaiPctSPSVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPvaiPctSPSVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPvaiPctSPSVL.Location = New System.Drawing.Point(48, 156)
        Me.chkSPvaiPctSPSVL.Name = "chkSPvaiPctSPSVL"
        Me.chkSPvaiPctSPSVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPvaiPctSPSVL.Size = New System.Drawing.Size(15, 14)
        Me.chkSPvaiPctSPSVL.TabIndex = 15
        Me.chkSPvaiPctSPSVL.UseCompatibleTextRendering = True
        Me.chkSPvaiPctSPSVL.UseVisualStyleBackColor = True
        '
        'chkSPvaiPctSPSVE
        '
        Me.chkSPvaiPctSPSVE.AutoSize = True
        Me.chkSPvaiPctSPSVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPvaiPctSPSVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPvaiPctSPSVE.Location = New System.Drawing.Point(15, 156)
        Me.chkSPvaiPctSPSVE.Name = "chkSPvaiPctSPSVE"
        Me.chkSPvaiPctSPSVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPvaiPctSPSVE.Size = New System.Drawing.Size(15, 14)
        Me.chkSPvaiPctSPSVE.TabIndex = 14
        Me.chkSPvaiPctSPSVE.UseCompatibleTextRendering = True
        Me.chkSPvaiPctSPSVE.UseVisualStyleBackColor = True
        '
        'chkSPvaiPctPVARE
        '
        Me.chkSPvaiPctPVARE.AutoSize = True
        Me.chkSPvaiPctPVARE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPvaiPctPVARE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPvaiPctPVARE.Location = New System.Drawing.Point(15, 176)
        Me.chkSPvaiPctPVARE.Name = "chkSPvaiPctPVARE"
        Me.chkSPvaiPctPVARE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPvaiPctPVARE.Size = New System.Drawing.Size(15, 14)
        Me.chkSPvaiPctPVARE.TabIndex = 16
        Me.chkSPvaiPctPVARE.UseCompatibleTextRendering = True
        Me.chkSPvaiPctPVARE.UseVisualStyleBackColor = True
        '
        'chkSPvaiPctPVARL
        '
        Me.chkSPvaiPctPVARL.AutoSize = True
        Me.chkSPvaiPctPVARL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPvaiPctPVARL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPvaiPctPVARL.Location = New System.Drawing.Point(48, 176)
        Me.chkSPvaiPctPVARL.Name = "chkSPvaiPctPVARL"
        Me.chkSPvaiPctPVARL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPvaiPctPVARL.Size = New System.Drawing.Size(15, 14)
        Me.chkSPvaiPctPVARL.TabIndex = 17
        Me.chkSPvaiPctPVARL.UseCompatibleTextRendering = True
        Me.chkSPvaiPctPVARL.UseVisualStyleBackColor = True
        '
        'chkSPvaiPctPPL
        '
        Me.chkSPvaiPctPPL.AutoSize = True
        Me.chkSPvaiPctPPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSPvaiPctPPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSPvaiPctPPL.Location = New System.Drawing.Point(48, 136)
        Me.chkSPvaiPctPPL.Name = "chkSPvaiPctPPL"
        Me.chkSPvaiPctPPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSPvaiPctPPL.Size = New System.Drawing.Size(15, 14)
        Me.chkSPvaiPctPPL.TabIndex = 13
        Me.chkSPvaiPctPPL.UseCompatibleTextRendering = True
        Me.chkSPvaiPctPPL.UseVisualStyleBackColor = True
        '
        'Frame10
        '
        Me.Frame10.Controls.Add(Me.chkWRKvaiPctSPVE)
        Me.Frame10.Controls.Add(Me.chkWRKvaiPctSPVL)
        Me.Frame10.Controls.Add(Me.Label215)
        Me.Frame10.Controls.Add(Me.Label216)
        Me.Frame10.Controls.Add(Me.chkWRKvaiPctSVE)
        Me.Frame10.Controls.Add(Me.chkWRKvaiPctSVL)
        Me.Frame10.Controls.Add(Me.chkWRKvaiPctSVtE)
        Me.Frame10.Controls.Add(Me.chkWRKvaiPctCVE)
        Me.Frame10.Controls.Add(Me.chkWRKvaiPctSVtL)
        Me.Frame10.Controls.Add(Me.chkWRKvaiPctCVL)
        Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame10.Location = New System.Drawing.Point(187, 19)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame10.Size = New System.Drawing.Size(76, 206)
        Me.Frame10.TabIndex = 9
        Me.Frame10.TabStop = False
        Me.Frame10.Text = "Work"
        Me.Frame10.UseCompatibleTextRendering = True
        '
        'chkWRKvaiPctSPVE
        '
        Me.chkWRKvaiPctSPVE.AutoSize = True
        Me.chkWRKvaiPctSPVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKvaiPctSPVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKvaiPctSPVE.Location = New System.Drawing.Point(15, 96)
        Me.chkWRKvaiPctSPVE.Name = "chkWRKvaiPctSPVE"
        Me.chkWRKvaiPctSPVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKvaiPctSPVE.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKvaiPctSPVE.TabIndex = 8
        Me.chkWRKvaiPctSPVE.UseCompatibleTextRendering = True
        Me.chkWRKvaiPctSPVE.UseVisualStyleBackColor = True
        '
        'chkWRKvaiPctSPVL
        '
        Me.chkWRKvaiPctSPVL.AutoSize = True
        Me.chkWRKvaiPctSPVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKvaiPctSPVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWRKvaiPctSPVL.Location = New System.Drawing.Point(48, 96)
        Me.chkWRKvaiPctSPVL.Name = "chkWRKvaiPctSPVL"
        Me.chkWRKvaiPctSPVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWRKvaiPctSPVL.Size = New System.Drawing.Size(15, 14)
        Me.chkWRKvaiPctSPVL.TabIndex = 9
        Me.chkWRKvaiPctSPVL.UseCompatibleTextRendering = True
        Me.chkWRKvaiPctSPVL.UseVisualStyleBackColor = True
        '
        'Label215
        '
        Me.Label215.AutoSize = True
        Me.Label215.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label215.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label215.Location = New System.Drawing.Point(6, 16)
        Me.Label215.Name = "Label215"
        Me.Label215.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label215.Size = New System.Drawing.Size(30, 17)
        Me.Label215.TabIndex = 0
        Me.Label215.Text = "Early"
        Me.Label215.UseCompatibleTextRendering = True
        '
        'Label216
        '
        Me.Label216.AutoSize = True
        Me.Label216.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label216.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label216.Location = New System.Drawing.Point(42, 16)
        Me.Label216.Name = "Label216"
        Me.Label216.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label216.Size = New System.Drawing.Size(26, 17)
        Me.Label216.TabIndex = 1
        Me.Label216.Text = "Late"
        Me.Label216.UseCompatibleTextRendering = True
        '
        'chkWRKvaiPctSVE
        '
        Me.chkWRKvaiPctSVE.AutoSize = True
        Me.chkWRKvaiPctSVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWRKvaiPctSVE.ForeColor = System.Drawing.SystemColors.ControlText
    End Sub
End Class
