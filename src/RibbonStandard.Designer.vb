Partial Class RibbonStandard
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New(Globals.Factory.GetRibbonFactory())

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Component overrides dispose to clean up the component list.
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

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.EVEngineStandard = Me.Factory.CreateRibbonTab
        Me.Reports = Me.Factory.CreateRibbonGroup
        Me.RunReports = Me.Factory.CreateRibbonButton
        Me.Project = Me.Factory.CreateRibbonGroup
        Me.CreateNew = Me.Factory.CreateRibbonButton
        Me.Import = Me.Factory.CreateRibbonButton
        Me.ValidateData = Me.Factory.CreateRibbonButton
        Me.StatusDate = Me.Factory.CreateRibbonButton
        Me.Edit = Me.Factory.CreateRibbonGroup
        Me.EditData = Me.Factory.CreateRibbonButton
        Me.EditCA = Me.Factory.CreateRibbonButton
        Me.General = Me.Factory.CreateRibbonGroup
        Me.About = Me.Factory.CreateRibbonButton
        Me.Registration = Me.Factory.CreateRibbonButton
        Me.Debug = Me.Factory.CreateRibbonGroup
        Me.SpeedTest = Me.Factory.CreateRibbonButton
        Me.ImportGroup = Me.Factory.CreateRibbonGroup
        Me.EVEngineStandard.SuspendLayout()
        Me.Reports.SuspendLayout()
        Me.Project.SuspendLayout()
        Me.Edit.SuspendLayout()
        Me.General.SuspendLayout()
        Me.Debug.SuspendLayout()
        Me.ImportGroup.SuspendLayout()
        '
        'EVEngineStandard
        '
        Me.EVEngineStandard.Groups.Add(Me.Reports)
        Me.EVEngineStandard.Groups.Add(Me.Project)
        Me.EVEngineStandard.Groups.Add(Me.ImportGroup)
        Me.EVEngineStandard.Groups.Add(Me.Edit)
        Me.EVEngineStandard.Groups.Add(Me.General)
        Me.EVEngineStandard.Groups.Add(Me.Debug)
        Me.EVEngineStandard.Label = "EVEngine Standard"
        Me.EVEngineStandard.Name = "EVEngineStandard"
        '
        'Reports
        '
        Me.Reports.Items.Add(Me.RunReports)
        Me.Reports.Label = "Reports"
        Me.Reports.Name = "Reports"
        '
        'RunReports
        '
        Me.RunReports.Label = "EVPM Reports and Graphs"
        Me.RunReports.Name = "RunReports"
        '
        'Project
        '
        Me.Project.Items.Add(Me.CreateNew)
        Me.Project.Items.Add(Me.ValidateData)
        Me.Project.Items.Add(Me.StatusDate)
        Me.Project.Label = "Project"
        Me.Project.Name = "Project"
        '
        'CreateNew
        '
        Me.CreateNew.Label = "New Empty Project"
        Me.CreateNew.Name = "CreateNew"
        '
        'Import
        '
        Me.Import.Label = "Import Project"
        Me.Import.Name = "Import"
        '
        'ValidateData
        '
        Me.ValidateData.Label = "Validate Project Data"
        Me.ValidateData.Name = "ValidateData"
        '
        'StatusDate
        '
        Me.StatusDate.Label = "Change Status Date"
        Me.StatusDate.Name = "StatusDate"
        '
        'Edit
        '
        Me.Edit.Items.Add(Me.EditData)
        Me.Edit.Items.Add(Me.EditCA)
        Me.Edit.Label = "Edit"
        Me.Edit.Name = "Edit"
        '
        'EditData
        '
        Me.EditData.Label = "Edit Project Data"
        Me.EditData.Name = "EditData"
        '
        'EditCA
        '
        Me.EditCA.Label = "Edit CA Details"
        Me.EditCA.Name = "EditCA"
        '
        'General
        '
        Me.General.Items.Add(Me.About)
        Me.General.Items.Add(Me.Registration)
        Me.General.Label = "EVEngine"
        Me.General.Name = "General"
        '
        'About
        '
        Me.About.Label = "About EVEngine"
        Me.About.Name = "About"
        '
        'Registration
        '
        Me.Registration.Label = "Enter License Code"
        Me.Registration.Name = "Registration"
        '
        'Debug
        '
        Me.Debug.Items.Add(Me.SpeedTest)
        Me.Debug.Label = "Debug"
        Me.Debug.Name = "Debug"
        Me.Debug.Visible = False
        '
        'SpeedTest
        '
        Me.SpeedTest.Label = "SpeedTest"
        Me.SpeedTest.Name = "SpeedTest"
        '
        'ImportGroup
        '
        Me.ImportGroup.Items.Add(Me.Import)
        Me.ImportGroup.Label = "Import"
        Me.ImportGroup.Name = "ImportGroup"
        '
        'RibbonStandard
        '
        Me.Name = "RibbonStandard"
        Me.RibbonType = "Microsoft.Excel.Workbook"
        Me.Tabs.Add(Me.EVEngineStandard)
        Me.EVEngineStandard.ResumeLayout(False)
        Me.EVEngineStandard.PerformLayout()
        Me.Reports.ResumeLayout(False)
        Me.Reports.PerformLayout()
        Me.Project.ResumeLayout(False)
        Me.Project.PerformLayout()
        Me.Edit.ResumeLayout(False)
        Me.Edit.PerformLayout()
        Me.General.ResumeLayout(False)
        Me.General.PerformLayout()
        Me.Debug.ResumeLayout(False)
        Me.Debug.PerformLayout()
        Me.ImportGroup.ResumeLayout(False)
        Me.ImportGroup.PerformLayout()

    End Sub

    Friend WithEvents EVEngineStandard As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents Project As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents CreateNew As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Import As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents EditData As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ValidateData As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents EditCA As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Reports As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents RunReports As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents StatusDate As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Edit As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents General As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents About As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Registration As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Debug As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents SpeedTest As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ImportGroup As Microsoft.Office.Tools.Ribbon.RibbonGroup

End Class
