Partial Class frmCrossTab
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart20()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCrossTab))
        Me.optSVRep1Late.AutoSize = True
        Me.optSVRep1Late.Location = New System.Drawing.Point(6, 61)
        Me.optSVRep1Late.Name = "optSVRep1Late"
        Me.optSVRep1Late.Size = New System.Drawing.Size(77, 18)
        Me.optSVRep1Late.TabIndex = 2
        Me.optSVRep1Late.Text = "Late Dates"
        Me.optSVRep1Late.UseCompatibleTextRendering = True
        Me.optSVRep1Late.UseVisualStyleBackColor = True
        '
        'optSVRep1Early
        '
        Me.optSVRep1Early.AutoSize = True
        Me.optSVRep1Early.Checked = True
        Me.optSVRep1Early.Location = New System.Drawing.Point(6, 40)
        Me.optSVRep1Early.Name = "optSVRep1Early"
        Me.optSVRep1Early.Size = New System.Drawing.Size(81, 18)
        Me.optSVRep1Early.TabIndex = 1
        Me.optSVRep1Early.TabStop = True
        Me.optSVRep1Early.Text = "Early Dates"
        Me.optSVRep1Early.UseCompatibleTextRendering = True
        Me.optSVRep1Early.UseVisualStyleBackColor = True
        '
        'optSVRep1ByProject
        '
        Me.optSVRep1ByProject.AutoSize = True
        Me.optSVRep1ByProject.Location = New System.Drawing.Point(149, 84)
        Me.optSVRep1ByProject.Name = "optSVRep1ByProject"
        Me.optSVRep1ByProject.Size = New System.Drawing.Size(75, 18)
        Me.optSVRep1ByProject.TabIndex = 6
        Me.optSVRep1ByProject.Text = "By Project"
        Me.optSVRep1ByProject.UseCompatibleTextRendering = True
        Me.optSVRep1ByProject.UseVisualStyleBackColor = True
        '
        'optSVRep1ByCA
        '
        Me.optSVRep1ByCA.AutoSize = True
        Me.optSVRep1ByCA.Location = New System.Drawing.Point(149, 62)
        Me.optSVRep1ByCA.Name = "optSVRep1ByCA"
        Me.optSVRep1ByCA.Size = New System.Drawing.Size(55, 18)
        Me.optSVRep1ByCA.TabIndex = 5
        Me.optSVRep1ByCA.Text = "By CA"
        Me.optSVRep1ByCA.UseCompatibleTextRendering = True
        Me.optSVRep1ByCA.UseVisualStyleBackColor = True
        '
        'optSVRep1ByTask
        '
        Me.optSVRep1ByTask.AutoSize = True
        Me.optSVRep1ByTask.Checked = True
        Me.optSVRep1ByTask.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optSVRep1ByTask.Location = New System.Drawing.Point(149, 41)
        Me.optSVRep1ByTask.Name = "optSVRep1ByTask"
        Me.optSVRep1ByTask.Size = New System.Drawing.Size(64, 18)
        Me.optSVRep1ByTask.TabIndex = 4
        Me.optSVRep1ByTask.Text = "By Task"
        Me.optSVRep1ByTask.UseCompatibleTextRendering = True
        Me.optSVRep1ByTask.UseVisualStyleBackColor = True
        '
        'chkEnableScheduleVarianceRep1
        '
        Me.chkEnableScheduleVarianceRep1.AutoSize = True
        Me.chkEnableScheduleVarianceRep1.Location = New System.Drawing.Point(6, 19)
        Me.chkEnableScheduleVarianceRep1.Name = "chkEnableScheduleVarianceRep1"
        Me.chkEnableScheduleVarianceRep1.Size = New System.Drawing.Size(194, 18)
        Me.chkEnableScheduleVarianceRep1.TabIndex = 0
        Me.chkEnableScheduleVarianceRep1.Text = "Enable Schedule Variance Report"
        Me.chkEnableScheduleVarianceRep1.UseCompatibleTextRendering = True
        Me.chkEnableScheduleVarianceRep1.UseVisualStyleBackColor = True
        '
        'CmdReportOptions
        '
        Me.CmdReportOptions.Location = New System.Drawing.Point(686, 10)
        Me.CmdReportOptions.Name = "CmdReportOptions"
        Me.CmdReportOptions.Size = New System.Drawing.Size(88, 23)
        Me.CmdReportOptions.TabIndex = 6
        Me.CmdReportOptions.Text = "Report Options"
        Me.CmdReportOptions.UseCompatibleTextRendering = True
        '
        'CmdPeriod
        '
        Me.CmdPeriod.Location = New System.Drawing.Point(578, 10)
        Me.CmdPeriod.Name = "CmdPeriod"
        Me.CmdPeriod.Size = New System.Drawing.Size(101, 23)
        Me.CmdPeriod.TabIndex = 11
        Me.CmdPeriod.Text = "Report Period"
        Me.CmdPeriod.UseVisualStyleBackColor = True
        '
        'frmCrossTab
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(784, 645)
        Me.Controls.Add(Me.CmdPeriod)
        Me.Controls.Add(Me.CmdReportOptions)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Multipage1)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.CboFiles)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cboDestFile)
        Me.Controls.Add(Me.lblDestFile)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 15)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCrossTab"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reports and Graphs"
        Me.IntegratedSV.ResumeLayout(False)
        Me.IntegratedSV.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.MiscellaneousReports.ResumeLayout(False)
        Me.MiscellaneousReports.PerformLayout()
        Me.PerformanceReportSummary.ResumeLayout(False)
        Me.PerformanceReportSummary.PerformLayout()
        Me.Frame52.ResumeLayout(False)
        Me.Frame52.PerformLayout()
        Me.Frame53.ResumeLayout(False)
        Me.Frame53.PerformLayout()
        Me.Frame54.ResumeLayout(False)
        Me.Frame54.PerformLayout()
        Me.Frame55.ResumeLayout(False)
        Me.Frame55.PerformLayout()
        Me.TimeDisplacementAnalyzer.ResumeLayout(False)
        Me.TimeDisplacementAnalyzer.PerformLayout()
        Me.HistoricalData.ResumeLayout(False)
        Me.HistoricalData.PerformLayout()
        Me.Frame99.ResumeLayout(False)
        Me.Frame99.PerformLayout()
        Me.PerformanceReportDetail.ResumeLayout(False)
        Me.PerformanceReportDetail.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame104.ResumeLayout(False)
        Me.Frame104.PerformLayout()
        Me.Frame105.ResumeLayout(False)
        Me.Frame105.PerformLayout()
        Me.IntegratedReport.ResumeLayout(False)
        Me.IntegratedReport.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Frame100.ResumeLayout(False)
        Me.Frame100.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.CombinedHistogram.ResumeLayout(False)
        Me.CombinedHistogram.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.VarianceAndIndices.ResumeLayout(False)
        Me.VarianceAndIndices.PerformLayout()
        Me.Frame8.ResumeLayout(False)
        Me.Frame8.PerformLayout()
        Me.Frame9.ResumeLayout(False)
        Me.Frame9.PerformLayout()
        Me.Frame10.ResumeLayout(False)
        Me.Frame10.PerformLayout()
        Me.Frame11.ResumeLayout(False)
        Me.Frame11.PerformLayout()
        Me.Frame12.ResumeLayout(False)
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.Frame13.ResumeLayout(False)
        Me.Frame13.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.Frame20.ResumeLayout(False)
        Me.Frame20.PerformLayout()
        Me.Frame21.ResumeLayout(False)
        Me.Frame21.PerformLayout()
        Me.Frame22.ResumeLayout(False)
        Me.Frame22.PerformLayout()
        Me.Frame23.ResumeLayout(False)
        Me.Frame23.PerformLayout()
        Me.Frame16.ResumeLayout(False)
        Me.Frame16.PerformLayout()
        Me.Frame17.ResumeLayout(False)
        Me.Frame17.PerformLayout()
        Me.Frame18.ResumeLayout(False)
        Me.Frame18.PerformLayout()
        Me.Frame19.ResumeLayout(False)
        Me.Frame19.PerformLayout()
        Me.ProductivityReportsAndGraphs.ResumeLayout(False)
        Me.ProductivityReportsAndGraphs.PerformLayout()
        Me.Frame56.ResumeLayout(False)
        Me.Frame56.PerformLayout()
        Me.Frame57.ResumeLayout(False)
        Me.Frame57.PerformLayout()
        Me.Frame59.ResumeLayout(False)
        Me.Frame59.PerformLayout()
        Me.Frame58.ResumeLayout(False)
        Me.Frame58.PerformLayout()
        Me.CustomDataReport.ResumeLayout(False)
        Me.CustomDataReport.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox33.PerformLayout()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.Frame44.ResumeLayout(False)
        Me.Frame44.PerformLayout()
        Me.Frame45.ResumeLayout(False)
        Me.Frame45.PerformLayout()
        Me.Frame46.ResumeLayout(False)
        Me.Frame46.PerformLayout()
        Me.Frame47.ResumeLayout(False)
        Me.Frame47.PerformLayout()
        Me.Frame48.ResumeLayout(False)
        Me.Frame48.PerformLayout()
        Me.Frame49.ResumeLayout(False)
        Me.Frame49.PerformLayout()
        Me.Frame50.ResumeLayout(False)
        Me.Frame50.PerformLayout()
        Me.Frame51.ResumeLayout(False)
        Me.Frame51.PerformLayout()
        Me.ProjectEstimates.ResumeLayout(False)
        Me.ProjectEstimates.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.Frame36.ResumeLayout(False)
        Me.Frame36.PerformLayout()
        Me.Frame37.ResumeLayout(False)
        Me.Frame37.PerformLayout()
        Me.Frame38.ResumeLayout(False)
        Me.Frame38.PerformLayout()
        Me.Frame39.ResumeLayout(False)
        Me.Frame39.PerformLayout()
        Me.Multipage1.ResumeLayout(False)
        Me.PerformanceGraphs.ResumeLayout(False)
        Me.PerformanceGraphs.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.Frame24.ResumeLayout(False)
        Me.Frame24.PerformLayout()
        Me.Frame25.ResumeLayout(False)
        Me.Frame25.PerformLayout()
        Me.Frame26.ResumeLayout(False)
        Me.Frame26.PerformLayout()
        Me.Frame27.ResumeLayout(False)
        Me.Frame27.PerformLayout()
        Me.Frame32.ResumeLayout(False)
        Me.Frame32.PerformLayout()
        Me.Frame33.ResumeLayout(False)
        Me.Frame33.PerformLayout()
        Me.Frame34.ResumeLayout(False)
        Me.Frame34.PerformLayout()
        Me.Frame35.ResumeLayout(False)
        Me.Frame35.PerformLayout()
        Me.Frame28.ResumeLayout(False)
        Me.Frame28.PerformLayout()
        Me.Frame29.ResumeLayout(False)
        Me.Frame29.PerformLayout()
        Me.Frame30.ResumeLayout(False)
        Me.Frame30.PerformLayout()
        Me.Frame31.ResumeLayout(False)
        Me.Frame31.PerformLayout()
        Me.ScheduleVariance.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
