Partial Class frmCrossTab
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart18()
        Me.cboCstPgHtAvgType1.Items.AddRange(New Object() {"EV", "EV(L)", "EV2", "EV2(L)", "PV", "PV2", "AC", "AC(L)", "PSP", "ESP", "ESP(L)"})
        Me.cboCstPgHtAvgType1.Location = New System.Drawing.Point(6, 220)
        Me.cboCstPgHtAvgType1.Name = "cboCstPgHtAvgType1"
        Me.cboCstPgHtAvgType1.Size = New System.Drawing.Size(61, 21)
        Me.cboCstPgHtAvgType1.TabIndex = 11
        Me.chkCstPgHtSplitAvg2.AutoSize = True
        Me.chkCstPgHtSplitAvg2.Enabled = False
        Me.chkCstPgHtSplitAvg2.Location = New System.Drawing.Point(30, 267)
        Me.chkCstPgHtSplitAvg2.Name = "chkCstPgHtSplitAvg2"
        Me.chkCstPgHtSplitAvg2.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgHtSplitAvg2.TabIndex = 10
        Me.chkCstPgHtSplitAvg2.UseVisualStyleBackColor = True
        Me.chkCstPgHtSplitAvg1.AutoSize = True
        Me.chkCstPgHtSplitAvg1.Enabled = False
        Me.chkCstPgHtSplitAvg1.Location = New System.Drawing.Point(30, 197)
        Me.chkCstPgHtSplitAvg1.Name = "chkCstPgHtSplitAvg1"
        Me.chkCstPgHtSplitAvg1.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgHtSplitAvg1.TabIndex = 10
        Me.chkCstPgHtSplitAvg1.UseVisualStyleBackColor = True
        Me.chkCstPgHtAvg2.AutoSize = True
        Me.chkCstPgHtAvg2.Location = New System.Drawing.Point(30, 247)
        Me.chkCstPgHtAvg2.Name = "chkCstPgHtAvg2"
        Me.chkCstPgHtAvg2.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgHtAvg2.TabIndex = 10
        Me.chkCstPgHtAvg2.UseVisualStyleBackColor = True
        Me.chkCstPgHtAvg1.AutoSize = True
        Me.chkCstPgHtAvg1.Location = New System.Drawing.Point(30, 177)
        Me.chkCstPgHtAvg1.Name = "chkCstPgHtAvg1"
        Me.chkCstPgHtAvg1.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgHtAvg1.TabIndex = 10
        Me.chkCstPgHtAvg1.UseVisualStyleBackColor = True
        Me.Label298.AutoSize = True
        Me.Label298.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label298.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label298.Location = New System.Drawing.Point(6, 16)
        Me.Label298.Name = "Label298"
        Me.Label298.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label298.Size = New System.Drawing.Size(30, 17)
        Me.Label298.TabIndex = 0
        Me.Label298.Text = "Early"
        Me.Label298.UseCompatibleTextRendering = True
        Me.Label299.AutoSize = True
        Me.Label299.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label299.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label299.Location = New System.Drawing.Point(42, 16)
        Me.Label299.Name = "Label299"
        Me.Label299.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label299.Size = New System.Drawing.Size(26, 17)
        Me.Label299.TabIndex = 1
        Me.Label299.Text = "Late"
        Me.Label299.UseCompatibleTextRendering = True
        Me.chkCstPgHtEV2E.AutoSize = True
        Me.chkCstPgHtEV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgHtEV2E.Location = New System.Drawing.Point(10, 56)
        Me.chkCstPgHtEV2E.Name = "chkCstPgHtEV2E"
        Me.chkCstPgHtEV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgHtEV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgHtEV2E.TabIndex = 2
        Me.chkCstPgHtEV2E.UseCompatibleTextRendering = True
        Me.chkCstPgHtEVE.AutoSize = True
        Me.chkCstPgHtEVE.Checked = True
        Me.chkCstPgHtEVE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCstPgHtEVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgHtEVE.Location = New System.Drawing.Point(10, 36)
        Me.chkCstPgHtEVE.Name = "chkCstPgHtEVE"
        Me.chkCstPgHtEVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgHtEVE.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgHtEVE.TabIndex = 2
        Me.chkCstPgHtEVE.UseCompatibleTextRendering = True
        Me.chkCstPgHtEV2L.AutoSize = True
        Me.chkCstPgHtEV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgHtEV2L.Location = New System.Drawing.Point(48, 56)
        Me.chkCstPgHtEV2L.Name = "chkCstPgHtEV2L"
        Me.chkCstPgHtEV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgHtEV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgHtEV2L.TabIndex = 3
        Me.chkCstPgHtEV2L.UseCompatibleTextRendering = True
        Me.chkCstPgHtEVL.AutoSize = True
        Me.chkCstPgHtEVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgHtEVL.Location = New System.Drawing.Point(48, 36)
        Me.chkCstPgHtEVL.Name = "chkCstPgHtEVL"
        Me.chkCstPgHtEVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgHtEVL.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgHtEVL.TabIndex = 3
        Me.chkCstPgHtEVL.UseCompatibleTextRendering = True
        Me.chkCstPgHtPV2.AutoSize = True
        Me.chkCstPgHtPV2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgHtPV2.Location = New System.Drawing.Point(30, 96)
        Me.chkCstPgHtPV2.Name = "chkCstPgHtPV2"
        Me.chkCstPgHtPV2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgHtPV2.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgHtPV2.TabIndex = 4
        Me.chkCstPgHtPV2.UseCompatibleTextRendering = True
        Me.chkCstPgHtPV.AutoSize = True
        Me.chkCstPgHtPV.Checked = True
        Me.chkCstPgHtPV.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCstPgHtPV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgHtPV.Location = New System.Drawing.Point(30, 76)
        Me.chkCstPgHtPV.Name = "chkCstPgHtPV"
        Me.chkCstPgHtPV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgHtPV.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgHtPV.TabIndex = 4
        Me.chkCstPgHtPV.UseCompatibleTextRendering = True
        Me.chkSpPgHtPSP.AutoSize = True
        Me.chkSpPgHtPSP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpPgHtPSP.Location = New System.Drawing.Point(30, 136)
        Me.chkSpPgHtPSP.Name = "chkSpPgHtPSP"
        Me.chkSpPgHtPSP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpPgHtPSP.Size = New System.Drawing.Size(15, 14)
        Me.chkSpPgHtPSP.TabIndex = 7
        Me.chkSpPgHtPSP.UseCompatibleTextRendering = True
        Me.chkCstPgHtACE.AutoSize = True
        Me.chkCstPgHtACE.Checked = True
        Me.chkCstPgHtACE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCstPgHtACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgHtACE.Location = New System.Drawing.Point(10, 116)
        Me.chkCstPgHtACE.Name = "chkCstPgHtACE"
        Me.chkCstPgHtACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgHtACE.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgHtACE.TabIndex = 5
        Me.chkCstPgHtACE.UseCompatibleTextRendering = True
        Me.chkSpPgHtESPE.AutoSize = True
        Me.chkSpPgHtESPE.Checked = True
        Me.chkSpPgHtESPE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSpPgHtESPE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpPgHtESPE.Location = New System.Drawing.Point(10, 156)
        Me.chkSpPgHtESPE.Name = "chkSpPgHtESPE"
        Me.chkSpPgHtESPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpPgHtESPE.Size = New System.Drawing.Size(15, 14)
        Me.chkSpPgHtESPE.TabIndex = 8
        Me.chkSpPgHtESPE.UseCompatibleTextRendering = True
        Me.chkSpPgHtESPL.AutoSize = True
        Me.chkSpPgHtESPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpPgHtESPL.Location = New System.Drawing.Point(48, 156)
        Me.chkSpPgHtESPL.Name = "chkSpPgHtESPL"
        Me.chkSpPgHtESPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpPgHtESPL.Size = New System.Drawing.Size(15, 14)
        Me.chkSpPgHtESPL.TabIndex = 9
        Me.chkSpPgHtESPL.UseCompatibleTextRendering = True
        Me.chkCstPgHtACL.AutoSize = True
        Me.chkCstPgHtACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgHtACL.Location = New System.Drawing.Point(48, 116)
        Me.chkCstPgHtACL.Name = "chkCstPgHtACL"
        Me.chkCstPgHtACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgHtACL.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgHtACL.TabIndex = 6
        Me.chkCstPgHtACL.UseCompatibleTextRendering = True
        Frame34.Controls.Add(Me.cboWrkPgHtAvgType2)
        Frame34.Controls.Add(Me.cboWrkPgHtAvgType1)
        Frame34.Controls.Add(Me.Label300)
        Frame34.Controls.Add(Me.chkWrkPgHtSplitAvg2)
        Frame34.Controls.Add(Me.chkWrkPgHtSplitAvg1)
        Frame34.Controls.Add(Me.chkWrkPgHtAvg2)
        Frame34.Controls.Add(Me.chkWrkPgHtAvg1)
        Frame34.Controls.Add(Me.Label301)
        Frame34.Controls.Add(Me.chkWrkPgHtEV2E)
        Frame34.Controls.Add(Me.chkWrkPgHtEVE)
        Frame34.Controls.Add(Me.chkWrkPgHtEV2L)
        Frame34.Controls.Add(Me.chkWrkPgHtEVL)
        Frame34.Controls.Add(Me.chkWrkPgHtPV2)
        Frame34.Controls.Add(Me.chkWrkPgHtPV)
        Frame34.Controls.Add(Me.chkWrkPgHtACE)
        Frame34.Controls.Add(Me.chkWrkPgHtACL)
        Frame34.ForeColor = System.Drawing.SystemColors.ControlText
        Frame34.Location = New System.Drawing.Point(144, 19)
        Frame34.Name = "Frame34"
        Frame34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Frame34.Size = New System.Drawing.Size(74, 325)
        Frame34.TabIndex = 6
        Frame34.TabStop = False
        Frame34.Text = "Work"
        Frame34.UseCompatibleTextRendering = True
        Me.cboWrkPgHtAvgType2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWrkPgHtAvgType2.Enabled = False
        Me.cboWrkPgHtAvgType2.FormattingEnabled = True
        Me.cboWrkPgHtAvgType2.Items.AddRange(New Object() {"EV", "EV(L)", "EV2", "EV2(L)", "PV", "PV2", "AC", "AC(L)", "PSP", "ESP", "ESP(L)"})
        Me.cboWrkPgHtAvgType2.Location = New System.Drawing.Point(6, 290)
        Me.cboWrkPgHtAvgType2.Name = "cboWrkPgHtAvgType2"
        Me.cboWrkPgHtAvgType2.Size = New System.Drawing.Size(61, 21)
        Me.cboWrkPgHtAvgType2.TabIndex = 11
        Me.cboWrkPgHtAvgType1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWrkPgHtAvgType1.Enabled = False
        Me.cboWrkPgHtAvgType1.FormattingEnabled = True
        Me.cboWrkPgHtAvgType1.Items.AddRange(New Object() {"EV", "EV(L)", "EV2", "EV2(L)", "PV", "PV2", "AC", "AC(L)", "PSP", "ESP", "ESP(L)"})
        Me.cboWrkPgHtAvgType1.Location = New System.Drawing.Point(6, 220)
        Me.cboWrkPgHtAvgType1.Name = "cboWrkPgHtAvgType1"
        Me.cboWrkPgHtAvgType1.Size = New System.Drawing.Size(61, 21)
        Me.cboWrkPgHtAvgType1.TabIndex = 11
        Me.Label300.AutoSize = True
        Me.Label300.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label300.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label300.Location = New System.Drawing.Point(6, 16)
        Me.Label300.Name = "Label300"
        Me.Label300.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label300.Size = New System.Drawing.Size(30, 17)
        Me.Label300.TabIndex = 0
        Me.Label300.Text = "Early"
        Me.Label300.UseCompatibleTextRendering = True
        Me.chkWrkPgHtSplitAvg2.AutoSize = True
        Me.chkWrkPgHtSplitAvg2.Enabled = False
        Me.chkWrkPgHtSplitAvg2.Location = New System.Drawing.Point(34, 267)
        Me.chkWrkPgHtSplitAvg2.Name = "chkWrkPgHtSplitAvg2"
        Me.chkWrkPgHtSplitAvg2.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgHtSplitAvg2.TabIndex = 10
        Me.chkWrkPgHtSplitAvg2.UseVisualStyleBackColor = True
        Me.chkWrkPgHtSplitAvg1.AutoSize = True
        Me.chkWrkPgHtSplitAvg1.Enabled = False
        Me.chkWrkPgHtSplitAvg1.Location = New System.Drawing.Point(34, 197)
        Me.chkWrkPgHtSplitAvg1.Name = "chkWrkPgHtSplitAvg1"
        Me.chkWrkPgHtSplitAvg1.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgHtSplitAvg1.TabIndex = 10
        Me.chkWrkPgHtSplitAvg1.UseVisualStyleBackColor = True
        Me.chkWrkPgHtAvg2.AutoSize = True
        Me.chkWrkPgHtAvg2.Location = New System.Drawing.Point(34, 247)
        Me.chkWrkPgHtAvg2.Name = "chkWrkPgHtAvg2"
        Me.chkWrkPgHtAvg2.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgHtAvg2.TabIndex = 10
        Me.chkWrkPgHtAvg2.UseVisualStyleBackColor = True
        Me.chkWrkPgHtAvg1.AutoSize = True
        Me.chkWrkPgHtAvg1.Location = New System.Drawing.Point(34, 177)
        Me.chkWrkPgHtAvg1.Name = "chkWrkPgHtAvg1"
        Me.chkWrkPgHtAvg1.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgHtAvg1.TabIndex = 10
        Me.chkWrkPgHtAvg1.UseVisualStyleBackColor = True
        Me.Label301.AutoSize = True
        Me.Label301.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label301.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label301.Location = New System.Drawing.Point(42, 16)
        Me.Label301.Name = "Label301"
        Me.Label301.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label301.Size = New System.Drawing.Size(26, 17)
        Me.Label301.TabIndex = 1
        Me.Label301.Text = "Late"
        Me.Label301.UseCompatibleTextRendering = True
        Me.chkWrkPgHtEV2E.AutoSize = True
        Me.chkWrkPgHtEV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgHtEV2E.Location = New System.Drawing.Point(17, 56)
        Me.chkWrkPgHtEV2E.Name = "chkWrkPgHtEV2E"
        Me.chkWrkPgHtEV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgHtEV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgHtEV2E.TabIndex = 2
        Me.chkWrkPgHtEV2E.UseCompatibleTextRendering = True
        Me.chkWrkPgHtEVE.AutoSize = True
        Me.chkWrkPgHtEVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgHtEVE.Location = New System.Drawing.Point(17, 36)
        Me.chkWrkPgHtEVE.Name = "chkWrkPgHtEVE"
        Me.chkWrkPgHtEVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgHtEVE.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgHtEVE.TabIndex = 2
        Me.chkWrkPgHtEVE.UseCompatibleTextRendering = True
        Me.chkWrkPgHtEV2L.AutoSize = True
        Me.chkWrkPgHtEV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgHtEV2L.Location = New System.Drawing.Point(50, 56)
        Me.chkWrkPgHtEV2L.Name = "chkWrkPgHtEV2L"
        Me.chkWrkPgHtEV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgHtEV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgHtEV2L.TabIndex = 3
        Me.chkWrkPgHtEV2L.UseCompatibleTextRendering = True
        Me.chkWrkPgHtEVL.AutoSize = True
        Me.chkWrkPgHtEVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgHtEVL.Location = New System.Drawing.Point(50, 36)
        Me.chkWrkPgHtEVL.Name = "chkWrkPgHtEVL"
        Me.chkWrkPgHtEVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgHtEVL.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgHtEVL.TabIndex = 3
        Me.chkWrkPgHtEVL.UseCompatibleTextRendering = True
        Me.chkWrkPgHtPV2.AutoSize = True
        Me.chkWrkPgHtPV2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgHtPV2.Location = New System.Drawing.Point(34, 96)
        Me.chkWrkPgHtPV2.Name = "chkWrkPgHtPV2"
        Me.chkWrkPgHtPV2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgHtPV2.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgHtPV2.TabIndex = 4
        Me.chkWrkPgHtPV2.UseCompatibleTextRendering = True
        Me.chkWrkPgHtPV.AutoSize = True
        Me.chkWrkPgHtPV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgHtPV.Location = New System.Drawing.Point(34, 76)
        Me.chkWrkPgHtPV.Name = "chkWrkPgHtPV"
        Me.chkWrkPgHtPV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgHtPV.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgHtPV.TabIndex = 4
        Me.chkWrkPgHtPV.UseCompatibleTextRendering = True
        Me.chkWrkPgHtACE.AutoSize = True
        Me.chkWrkPgHtACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgHtACE.Location = New System.Drawing.Point(17, 116)
        Me.chkWrkPgHtACE.Name = "chkWrkPgHtACE"
        Me.chkWrkPgHtACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgHtACE.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgHtACE.TabIndex = 5
        Me.chkWrkPgHtACE.UseCompatibleTextRendering = True
        Me.chkWrkPgHtACL.AutoSize = True
        Me.chkWrkPgHtACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgHtACL.Location = New System.Drawing.Point(50, 116)
        Me.chkWrkPgHtACL.Name = "chkWrkPgHtACL"
        Me.chkWrkPgHtACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgHtACL.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgHtACL.TabIndex = 6
        Me.chkWrkPgHtACL.UseCompatibleTextRendering = True
        Frame35.Controls.Add(Me.cboQtyPgHtAvgType2)
        Frame35.Controls.Add(Me.cboQtyPgHtAvgType1)
        Frame35.Controls.Add(Me.Label302)
        Frame35.Controls.Add(Me.chkQtyPgHtSplitAvg2)
        Frame35.Controls.Add(Me.chkQtyPgHtSplitAvg1)
        Frame35.Controls.Add(Me.chkQtyPgHtAvg2)
        Frame35.Controls.Add(Me.chkQtyPgHtAvg1)
        Frame35.Controls.Add(Me.Label303)
        Frame35.Controls.Add(Me.chkQtyPgHtEV2E)
        Frame35.Controls.Add(Me.chkQtyPgHtEVE)
        Frame35.Controls.Add(Me.chkQtyPgHtEV2L)
        Frame35.Controls.Add(Me.chkQtyPgHtEVL)
        Frame35.Controls.Add(Me.chkQtyPgHtPV2)
        Frame35.Controls.Add(Me.chkQtyPgHtPV)
        Frame35.Controls.Add(Me.chkQtyPgHtACE)
        Frame35.Controls.Add(Me.chkQtyPgHtACL)
        Frame35.ForeColor = System.Drawing.SystemColors.ControlText
        Frame35.Location = New System.Drawing.Point(224, 19)
        Frame35.Name = "Frame35"
        Frame35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Frame35.Size = New System.Drawing.Size(73, 324)
        Frame35.TabIndex = 7
        Frame35.TabStop = False
        Frame35.Text = "Quantity"
        Frame35.UseCompatibleTextRendering = True
        Me.cboQtyPgHtAvgType2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQtyPgHtAvgType2.Enabled = False
        Me.cboQtyPgHtAvgType2.FormattingEnabled = True
        Me.cboQtyPgHtAvgType2.Items.AddRange(New Object() {"EV", "EV(L)", "EV2", "EV2(L)", "PV", "PV2", "AC", "AC(L)", "PSP", "ESP", "ESP(L)"})
        Me.cboQtyPgHtAvgType2.Location = New System.Drawing.Point(6, 290)
        Me.cboQtyPgHtAvgType2.Name = "cboQtyPgHtAvgType2"
        Me.cboQtyPgHtAvgType2.Size = New System.Drawing.Size(61, 21)
        Me.cboQtyPgHtAvgType2.TabIndex = 11
        Me.cboQtyPgHtAvgType1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQtyPgHtAvgType1.Enabled = False
        Me.cboQtyPgHtAvgType1.FormattingEnabled = True
        Me.cboQtyPgHtAvgType1.Items.AddRange(New Object() {"EV", "EV(L)", "EV2", "EV2(L)", "PV", "PV2", "AC", "AC(L)", "PSP", "ESP", "ESP(L)"})
        Me.cboQtyPgHtAvgType1.Location = New System.Drawing.Point(6, 220)
        Me.cboQtyPgHtAvgType1.Name = "cboQtyPgHtAvgType1"
        Me.cboQtyPgHtAvgType1.Size = New System.Drawing.Size(61, 21)
        Me.cboQtyPgHtAvgType1.TabIndex = 11
        Me.Label302.AutoSize = True
        Me.Label302.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label302.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label302.Location = New System.Drawing.Point(6, 15)
        Me.Label302.Name = "Label302"
        Me.Label302.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label302.Size = New System.Drawing.Size(30, 17)
        Me.Label302.TabIndex = 0
        Me.Label302.Text = "Early"
        Me.Label302.UseCompatibleTextRendering = True
        Me.chkQtyPgHtSplitAvg2.AutoSize = True
        Me.chkQtyPgHtSplitAvg2.Enabled = False
        Me.chkQtyPgHtSplitAvg2.Location = New System.Drawing.Point(32, 267)
        Me.chkQtyPgHtSplitAvg2.Name = "chkQtyPgHtSplitAvg2"
        Me.chkQtyPgHtSplitAvg2.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgHtSplitAvg2.TabIndex = 10
        Me.chkQtyPgHtSplitAvg2.UseVisualStyleBackColor = True
        Me.chkQtyPgHtSplitAvg1.AutoSize = True
        Me.chkQtyPgHtSplitAvg1.Enabled = False
        Me.chkQtyPgHtSplitAvg1.Location = New System.Drawing.Point(32, 197)
        Me.chkQtyPgHtSplitAvg1.Name = "chkQtyPgHtSplitAvg1"
        Me.chkQtyPgHtSplitAvg1.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgHtSplitAvg1.TabIndex = 10
        Me.chkQtyPgHtSplitAvg1.UseVisualStyleBackColor = True
        Me.chkQtyPgHtAvg2.AutoSize = True
        Me.chkQtyPgHtAvg2.Location = New System.Drawing.Point(32, 247)
        Me.chkQtyPgHtAvg2.Name = "chkQtyPgHtAvg2"
        Me.chkQtyPgHtAvg2.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgHtAvg2.TabIndex = 10
        Me.chkQtyPgHtAvg2.UseVisualStyleBackColor = True
        Me.chkQtyPgHtAvg1.AutoSize = True
        Me.chkQtyPgHtAvg1.Location = New System.Drawing.Point(32, 177)
        Me.chkQtyPgHtAvg1.Name = "chkQtyPgHtAvg1"
        Me.chkQtyPgHtAvg1.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgHtAvg1.TabIndex = 10
        Me.chkQtyPgHtAvg1.UseVisualStyleBackColor = True
        Me.Label303.AutoSize = True
        Me.Label303.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label303.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label303.Location = New System.Drawing.Point(42, 15)
        Me.Label303.Name = "Label303"
        Me.Label303.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label303.Size = New System.Drawing.Size(26, 17)
        Me.Label303.TabIndex = 1
        Me.Label303.Text = "Late"
        Me.Label303.UseCompatibleTextRendering = True
        Me.chkQtyPgHtEV2E.AutoSize = True
        Me.chkQtyPgHtEV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgHtEV2E.Location = New System.Drawing.Point(16, 56)
        Me.chkQtyPgHtEV2E.Name = "chkQtyPgHtEV2E"
        Me.chkQtyPgHtEV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgHtEV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgHtEV2E.TabIndex = 2
        Me.chkQtyPgHtEV2E.UseCompatibleTextRendering = True
        Me.chkQtyPgHtEVE.AutoSize = True
        Me.chkQtyPgHtEVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgHtEVE.Location = New System.Drawing.Point(16, 36)
        Me.chkQtyPgHtEVE.Name = "chkQtyPgHtEVE"
        Me.chkQtyPgHtEVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgHtEVE.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgHtEVE.TabIndex = 2
        Me.chkQtyPgHtEVE.UseCompatibleTextRendering = True
        Me.chkQtyPgHtEV2L.AutoSize = True
        Me.chkQtyPgHtEV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgHtEV2L.Location = New System.Drawing.Point(48, 56)
        Me.chkQtyPgHtEV2L.Name = "chkQtyPgHtEV2L"
        Me.chkQtyPgHtEV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgHtEV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgHtEV2L.TabIndex = 3
        Me.chkQtyPgHtEV2L.UseCompatibleTextRendering = True
        Me.chkQtyPgHtEVL.AutoSize = True
        Me.chkQtyPgHtEVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgHtEVL.Location = New System.Drawing.Point(48, 36)
        Me.chkQtyPgHtEVL.Name = "chkQtyPgHtEVL"
        Me.chkQtyPgHtEVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgHtEVL.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgHtEVL.TabIndex = 3
        Me.chkQtyPgHtEVL.UseCompatibleTextRendering = True
        Me.chkQtyPgHtPV2.AutoSize = True
        Me.chkQtyPgHtPV2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgHtPV2.Location = New System.Drawing.Point(32, 96)
        Me.chkQtyPgHtPV2.Name = "chkQtyPgHtPV2"
        Me.chkQtyPgHtPV2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgHtPV2.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgHtPV2.TabIndex = 4
        Me.chkQtyPgHtPV2.UseCompatibleTextRendering = True
        Me.chkQtyPgHtPV.AutoSize = True
        Me.chkQtyPgHtPV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgHtPV.Location = New System.Drawing.Point(32, 76)
        Me.chkQtyPgHtPV.Name = "chkQtyPgHtPV"
        Me.chkQtyPgHtPV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgHtPV.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgHtPV.TabIndex = 4
        Me.chkQtyPgHtPV.UseCompatibleTextRendering = True
        Me.chkQtyPgHtACE.AutoSize = True
        Me.chkQtyPgHtACE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgHtACE.Location = New System.Drawing.Point(16, 116)
        Me.chkQtyPgHtACE.Name = "chkQtyPgHtACE"
        Me.chkQtyPgHtACE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgHtACE.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgHtACE.TabIndex = 5
        Me.chkQtyPgHtACE.UseCompatibleTextRendering = True
        Me.chkQtyPgHtACL.AutoSize = True
        Me.chkQtyPgHtACL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtyPgHtACL.Location = New System.Drawing.Point(48, 116)
        Me.chkQtyPgHtACL.Name = "chkQtyPgHtACL"
        Me.chkQtyPgHtACL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQtyPgHtACL.Size = New System.Drawing.Size(15, 14)
        Me.chkQtyPgHtACL.TabIndex = 6
        Me.chkQtyPgHtACL.UseCompatibleTextRendering = True
        Me.Label46.AutoSize = True
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(6, 75)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(26, 17)
        Me.Label46.TabIndex = 0
        Me.Label46.Text = "EV2"
        Me.Label46.UseCompatibleTextRendering = True
        Me.Label304.AutoSize = True
        Me.Label304.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label304.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label304.Location = New System.Drawing.Point(6, 55)
        Me.Label304.Name = "Label304"
        Me.Label304.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label304.Size = New System.Drawing.Size(19, 17)
        Me.Label304.TabIndex = 0
        Me.Label304.Text = "EV"
        Me.Label304.UseCompatibleTextRendering = True
        Me.Label305.AutoSize = True
        Me.Label305.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label305.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label305.Location = New System.Drawing.Point(6, 135)
        Me.Label305.Name = "Label305"
        Me.Label305.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label305.Size = New System.Drawing.Size(46, 17)
        Me.Label305.TabIndex = 2
        Me.Label305.Text = "AC/ETC"
        Me.Label305.UseCompatibleTextRendering = True
        Me.Label307.AutoSize = True
        Me.Label307.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label307.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label307.Location = New System.Drawing.Point(6, 155)
        Me.Label307.Name = "Label307"
        Me.Label307.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label307.Size = New System.Drawing.Size(27, 17)
        Me.Label307.TabIndex = 3
        Me.Label307.Text = "PSP"
        Me.Label307.UseCompatibleTextRendering = True
        Me.Label308.AutoSize = True
        Me.Label308.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label308.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label308.Location = New System.Drawing.Point(6, 175)
        Me.Label308.Name = "Label308"
        Me.Label308.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label308.Size = New System.Drawing.Size(27, 17)
        Me.Label308.TabIndex = 4
        Me.Label308.Text = "ESP"
        Me.Label308.UseCompatibleTextRendering = True
        Me.Label47.AutoSize = True
        Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(6, 112)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(26, 17)
        Me.Label47.TabIndex = 1
        Me.Label47.Text = "PV2"
        Me.Label47.UseCompatibleTextRendering = True
        Me.Label309.AutoSize = True
        Me.Label309.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label309.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label309.Location = New System.Drawing.Point(6, 95)
        Me.Label309.Name = "Label309"
        Me.Label309.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label309.Size = New System.Drawing.Size(19, 17)
        Me.Label309.TabIndex = 1
        Me.Label309.Text = "PV"
        Me.Label309.UseCompatibleTextRendering = True
        Frame28.Controls.Add(Me.Frame29)
        Frame28.Controls.Add(Me.Frame30)
        Frame28.Controls.Add(Me.Frame31)
        Frame28.Controls.Add(Me.Label44)
        Frame28.Controls.Add(Me.Label292)
        Frame28.Controls.Add(Me.Label293)
        Frame28.Controls.Add(Me.Label294)
        Frame28.Controls.Add(Me.Label295)
        Frame28.Controls.Add(Me.Label296)
        Frame28.Controls.Add(Me.Label45)
        Frame28.Controls.Add(Me.Label297)
        Frame28.ForeColor = System.Drawing.SystemColors.ControlText
        Frame28.Location = New System.Drawing.Point(3, 319)
        Frame28.Name = "Frame28"
        Frame28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Frame28.Size = New System.Drawing.Size(326, 229)
        Frame28.TabIndex = 2
        Frame28.TabStop = False
        Frame28.Text = "Cumulative % Complete"
        Frame29.Controls.Add(Me.Label286)
        Frame29.Controls.Add(Me.Label287)
        Frame29.Controls.Add(Me.chkCstPgCpEV2E)
        Frame29.Controls.Add(Me.chkCstPgCpEVE)
        Frame29.Controls.Add(Me.chkCstPgCpEV2L)
        Frame29.Controls.Add(Me.chkCstPgCpEVL)
        Frame29.Controls.Add(Me.chkCstPgCpPV2)
        Frame29.Controls.Add(Me.chkCstPgCpPV)
        Frame29.Controls.Add(Me.chkCstPgCpACbacE)
        Frame29.Controls.Add(Me.chkCstPgCpACbacL)
        Frame29.Controls.Add(Me.chkSpPgCpPSP)
        Frame29.Controls.Add(Me.chkCstPgCpACeacE)
        Frame29.Controls.Add(Me.chkSpPgCpESPE)
        Frame29.Controls.Add(Me.chkSpPgCpESPL)
        Frame29.Controls.Add(Me.chkCstPgCpACeacL)
        Frame29.ForeColor = System.Drawing.SystemColors.ControlText
        Frame29.Location = New System.Drawing.Point(76, 19)
        Frame29.Name = "Frame29"
        Frame29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Frame29.Size = New System.Drawing.Size(76, 199)
        Frame29.TabIndex = 6
        Frame29.TabStop = False
        Frame29.Text = "Cost"
        Frame29.UseCompatibleTextRendering = True
        Me.Label286.AutoSize = True
        Me.Label286.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label286.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label286.Location = New System.Drawing.Point(6, 16)
        Me.Label286.Name = "Label286"
        Me.Label286.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label286.Size = New System.Drawing.Size(30, 17)
        Me.Label286.TabIndex = 0
        Me.Label286.Text = "Early"
        Me.Label286.UseCompatibleTextRendering = True
        Me.Label287.AutoSize = True
        Me.Label287.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label287.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label287.Location = New System.Drawing.Point(42, 16)
        Me.Label287.Name = "Label287"
        Me.Label287.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label287.Size = New System.Drawing.Size(26, 17)
        Me.Label287.TabIndex = 1
        Me.Label287.Text = "Late"
        Me.Label287.UseCompatibleTextRendering = True
        Me.chkCstPgCpEV2E.AutoSize = True
        Me.chkCstPgCpEV2E.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCpEV2E.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCpEV2E.Location = New System.Drawing.Point(16, 56)
        Me.chkCstPgCpEV2E.Name = "chkCstPgCpEV2E"
        Me.chkCstPgCpEV2E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCpEV2E.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCpEV2E.TabIndex = 2
        Me.chkCstPgCpEV2E.UseCompatibleTextRendering = True
        Me.chkCstPgCpEV2E.UseVisualStyleBackColor = True
        Me.chkCstPgCpEVE.AutoSize = True
        Me.chkCstPgCpEVE.Checked = True
        Me.chkCstPgCpEVE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCstPgCpEVE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCpEVE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCpEVE.Location = New System.Drawing.Point(16, 36)
        Me.chkCstPgCpEVE.Name = "chkCstPgCpEVE"
        Me.chkCstPgCpEVE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCpEVE.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCpEVE.TabIndex = 2
        Me.chkCstPgCpEVE.UseCompatibleTextRendering = True
        Me.chkCstPgCpEVE.UseVisualStyleBackColor = True
        Me.chkCstPgCpEV2L.AutoSize = True
        Me.chkCstPgCpEV2L.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCpEV2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCpEV2L.Location = New System.Drawing.Point(50, 56)
        Me.chkCstPgCpEV2L.Name = "chkCstPgCpEV2L"
        Me.chkCstPgCpEV2L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCpEV2L.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCpEV2L.TabIndex = 3
        Me.chkCstPgCpEV2L.UseCompatibleTextRendering = True
        Me.chkCstPgCpEV2L.UseVisualStyleBackColor = True
        Me.chkCstPgCpEVL.AutoSize = True
        Me.chkCstPgCpEVL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCpEVL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCpEVL.Location = New System.Drawing.Point(50, 36)
        Me.chkCstPgCpEVL.Name = "chkCstPgCpEVL"
        Me.chkCstPgCpEVL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCpEVL.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCpEVL.TabIndex = 3
        Me.chkCstPgCpEVL.UseCompatibleTextRendering = True
        Me.chkCstPgCpEVL.UseVisualStyleBackColor = True
        Me.chkCstPgCpPV2.AutoSize = True
        Me.chkCstPgCpPV2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCpPV2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCpPV2.Location = New System.Drawing.Point(32, 96)
        Me.chkCstPgCpPV2.Name = "chkCstPgCpPV2"
        Me.chkCstPgCpPV2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCpPV2.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCpPV2.TabIndex = 4
        Me.chkCstPgCpPV2.UseCompatibleTextRendering = True
        Me.chkCstPgCpPV2.UseVisualStyleBackColor = True
        Me.chkCstPgCpPV.AutoSize = True
        Me.chkCstPgCpPV.Checked = True
        Me.chkCstPgCpPV.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCstPgCpPV.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCpPV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCpPV.Location = New System.Drawing.Point(32, 76)
        Me.chkCstPgCpPV.Name = "chkCstPgCpPV"
        Me.chkCstPgCpPV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCpPV.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCpPV.TabIndex = 4
        Me.chkCstPgCpPV.UseCompatibleTextRendering = True
        Me.chkCstPgCpPV.UseVisualStyleBackColor = True
        Me.chkCstPgCpACbacE.AutoSize = True
        Me.chkCstPgCpACbacE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCpACbacE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCpACbacE.Location = New System.Drawing.Point(16, 116)
        Me.chkCstPgCpACbacE.Name = "chkCstPgCpACbacE"
        Me.chkCstPgCpACbacE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCpACbacE.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCpACbacE.TabIndex = 5
        Me.chkCstPgCpACbacE.UseCompatibleTextRendering = True
        Me.chkCstPgCpACbacE.UseVisualStyleBackColor = True
        Me.chkCstPgCpACbacL.AutoSize = True
        Me.chkCstPgCpACbacL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCpACbacL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCpACbacL.Location = New System.Drawing.Point(50, 116)
        Me.chkCstPgCpACbacL.Name = "chkCstPgCpACbacL"
        Me.chkCstPgCpACbacL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCpACbacL.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCpACbacL.TabIndex = 6
        Me.chkCstPgCpACbacL.UseCompatibleTextRendering = True
        Me.chkCstPgCpACbacL.UseVisualStyleBackColor = True
        Me.chkSpPgCpPSP.AutoSize = True
        Me.chkSpPgCpPSP.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpPgCpPSP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpPgCpPSP.Location = New System.Drawing.Point(32, 176)
        Me.chkSpPgCpPSP.Name = "chkSpPgCpPSP"
        Me.chkSpPgCpPSP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpPgCpPSP.Size = New System.Drawing.Size(15, 14)
        Me.chkSpPgCpPSP.TabIndex = 11
        Me.chkSpPgCpPSP.UseCompatibleTextRendering = True
        Me.chkSpPgCpPSP.UseVisualStyleBackColor = True
        Me.chkCstPgCpACeacE.AutoSize = True
        Me.chkCstPgCpACeacE.Checked = True
        Me.chkCstPgCpACeacE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCstPgCpACeacE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCpACeacE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCpACeacE.Location = New System.Drawing.Point(16, 136)
        Me.chkCstPgCpACeacE.Name = "chkCstPgCpACeacE"
        Me.chkCstPgCpACeacE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCpACeacE.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCpACeacE.TabIndex = 7
        Me.chkCstPgCpACeacE.UseCompatibleTextRendering = True
        Me.chkCstPgCpACeacE.UseVisualStyleBackColor = True
        Me.chkSpPgCpESPE.AutoSize = True
        Me.chkSpPgCpESPE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpPgCpESPE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpPgCpESPE.Location = New System.Drawing.Point(16, 156)
        Me.chkSpPgCpESPE.Name = "chkSpPgCpESPE"
        Me.chkSpPgCpESPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpPgCpESPE.Size = New System.Drawing.Size(15, 14)
        Me.chkSpPgCpESPE.TabIndex = 9
        Me.chkSpPgCpESPE.UseCompatibleTextRendering = True
        Me.chkSpPgCpESPE.UseVisualStyleBackColor = True
        Me.chkSpPgCpESPL.AutoSize = True
        Me.chkSpPgCpESPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpPgCpESPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpPgCpESPL.Location = New System.Drawing.Point(50, 156)
        Me.chkSpPgCpESPL.Name = "chkSpPgCpESPL"
        Me.chkSpPgCpESPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpPgCpESPL.Size = New System.Drawing.Size(15, 14)
        Me.chkSpPgCpESPL.TabIndex = 10
        Me.chkSpPgCpESPL.UseCompatibleTextRendering = True
        Me.chkSpPgCpESPL.UseVisualStyleBackColor = True
        Me.chkCstPgCpACeacL.AutoSize = True
        Me.chkCstPgCpACeacL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCstPgCpACeacL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCstPgCpACeacL.Location = New System.Drawing.Point(50, 136)
        Me.chkCstPgCpACeacL.Name = "chkCstPgCpACeacL"
        Me.chkCstPgCpACeacL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCstPgCpACeacL.Size = New System.Drawing.Size(15, 14)
        Me.chkCstPgCpACeacL.TabIndex = 8
        Me.chkCstPgCpACeacL.UseCompatibleTextRendering = True
        Me.chkCstPgCpACeacL.UseVisualStyleBackColor = True
        Frame30.Controls.Add(Me.chkWrkPgCpACeacE)
        Frame30.Controls.Add(Me.chkWrkPgCpACeacL)
        Frame30.Controls.Add(Me.Label288)
        Frame30.Controls.Add(Me.Label289)
        Frame30.Controls.Add(Me.chkWrkPgCpEV2E)
        Frame30.Controls.Add(Me.chkWrkPgCpEVE)
        Frame30.Controls.Add(Me.chkWrkPgCpEV2L)
        Frame30.Controls.Add(Me.chkWrkPgCpEVL)
        Frame30.Controls.Add(Me.chkWrkPgCpPV2)
        Frame30.Controls.Add(Me.chkWrkPgCpPV)
        Frame30.Controls.Add(Me.chkWrkPgCpACbacE)
        Frame30.Controls.Add(Me.chkWrkPgCpACbacL)
        Frame30.ForeColor = System.Drawing.SystemColors.ControlText
        Frame30.Location = New System.Drawing.Point(158, 19)
        Frame30.Name = "Frame30"
        Frame30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Frame30.Size = New System.Drawing.Size(76, 199)
        Frame30.TabIndex = 7
        Frame30.TabStop = False
        Frame30.Text = "Work"
        Frame30.UseCompatibleTextRendering = True
        Me.chkWrkPgCpACeacE.AutoSize = True
        Me.chkWrkPgCpACeacE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkPgCpACeacE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgCpACeacE.Location = New System.Drawing.Point(16, 136)
        Me.chkWrkPgCpACeacE.Name = "chkWrkPgCpACeacE"
        Me.chkWrkPgCpACeacE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgCpACeacE.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgCpACeacE.TabIndex = 7
        Me.chkWrkPgCpACeacE.UseCompatibleTextRendering = True
        Me.chkWrkPgCpACeacE.UseVisualStyleBackColor = True
        Me.chkWrkPgCpACeacL.AutoSize = True
        Me.chkWrkPgCpACeacL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWrkPgCpACeacL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWrkPgCpACeacL.Location = New System.Drawing.Point(49, 136)
        Me.chkWrkPgCpACeacL.Name = "chkWrkPgCpACeacL"
        Me.chkWrkPgCpACeacL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWrkPgCpACeacL.Size = New System.Drawing.Size(15, 14)
        Me.chkWrkPgCpACeacL.TabIndex = 8
        Me.chkWrkPgCpACeacL.UseCompatibleTextRendering = True
        Me.chkWrkPgCpACeacL.UseVisualStyleBackColor = True
        Me.Label288.AutoSize = True
        Me.Label288.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label288.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label288.Location = New System.Drawing.Point(6, 15)
        Me.Label288.Name = "Label288"
        Me.Label288.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label288.Size = New System.Drawing.Size(30, 17)
        Me.Label288.TabIndex = 0
        Me.Label288.Text = "Early"
        Me.Label288.UseCompatibleTextRendering = True
    End Sub

End Class
