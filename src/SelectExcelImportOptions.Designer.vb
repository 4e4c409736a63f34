<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectExcelImportOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectExcelImportOptions))
        Me.cboimportType = New System.Windows.Forms.ComboBox()
        Me.typePrompt = New System.Windows.Forms.Label()
        Me.OK = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Sheets = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'cboimportType
        '
        Me.cboimportType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboimportType.FormattingEnabled = True
        Me.cboimportType.Items.AddRange(New Object() {"Import/Replace Project Data", "Update Project Data"})
        Me.cboimportType.Location = New System.Drawing.Point(114, 37)
        Me.cboimportType.Name = "cboimportType"
        Me.cboimportType.Size = New System.Drawing.Size(209, 21)
        Me.cboimportType.TabIndex = 3
        '
        'typePrompt
        '
        Me.typePrompt.AutoSize = True
        Me.typePrompt.Location = New System.Drawing.Point(13, 40)
        Me.typePrompt.Name = "typePrompt"
        Me.typePrompt.Size = New System.Drawing.Size(95, 17)
        Me.typePrompt.TabIndex = 2
        Me.typePrompt.Text = "Select import type"
        Me.typePrompt.UseCompatibleTextRendering = True
        '
        'OK
        '
        Me.OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK.Location = New System.Drawing.Point(248, 64)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(75, 23)
        Me.OK.TabIndex = 4
        Me.OK.Text = "OK"
        Me.OK.UseCompatibleTextRendering = True
        Me.OK.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Select Sheet"
        Me.Label2.UseCompatibleTextRendering = True
        '
        'Sheets
        '
        Me.Sheets.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sheets.FormattingEnabled = True
        Me.Sheets.Location = New System.Drawing.Point(114, 10)
        Me.Sheets.Name = "Sheets"
        Me.Sheets.Size = New System.Drawing.Size(209, 21)
        Me.Sheets.TabIndex = 1
        '
        'SelectExcelImportOptions
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 99)
        Me.Controls.Add(Me.Sheets)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.typePrompt)
        Me.Controls.Add(Me.cboimportType)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SelectExcelImportOptions"
        Me.Text = "SelectImportType"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboimportType As System.Windows.Forms.ComboBox
    Friend WithEvents typePrompt As System.Windows.Forms.Label
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Sheets As System.Windows.Forms.ComboBox
End Class
