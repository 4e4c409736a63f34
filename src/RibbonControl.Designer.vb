Partial Class RibbonControl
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
        InitializeComponent()
    End Sub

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
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.EVEngineProjectControl = Me.Factory.CreateRibbonTab()
        Me.Reports = Me.Factory.CreateRibbonGroup()
        Me.RunReports = Me.Factory.CreateRibbonButton()
        Me.DoDreports = Me.Factory.CreateRibbonButton()
        Me.ProjectManagementReports = Me.Factory.CreateRibbonButton()
        Me.Financial = Me.Factory.CreateRibbonGroup()
        Me.CashPosition = Me.Factory.CreateRibbonButton()
        Me.InvestmentAnalysis = Me.Factory.CreateRibbonButton()
        Me.Certificates = Me.Factory.CreateRibbonButton()
        Me.Project = Me.Factory.CreateRibbonGroup()
        Me.CreateNew = Me.Factory.CreateRibbonButton()
        Me.Import = Me.Factory.CreateRibbonButton()
        Me.ImportEstimate = Me.Factory.CreateRibbonButton()
        Me.ImportActuals = Me.Factory.CreateRibbonButton()
        Me.ValidateData = Me.Factory.CreateRibbonButton()
        Me.StatusDate = Me.Factory.CreateRibbonButton()
        Me.UpdateHistoricalData = Me.Factory.CreateRibbonButton()
        Me.ClearHistoricalData = Me.Factory.CreateRibbonButton()
        Me.WBS = Me.Factory.CreateRibbonGroup()
        Me.WBSsummary = Me.Factory.CreateRibbonButton()
        Me.CreateWBShierarchy = Me.Factory.CreateRibbonButton()
        Me.LevelWBS = Me.Factory.CreateRibbonButton()
        Me.ProjectControls = Me.Factory.CreateRibbonGroup()
        Me.CreateProjectControls = Me.Factory.CreateRibbonButton()
        Me.UpdateFromControls = Me.Factory.CreateRibbonButton()
        Me.CreateManagementReserveSheet = Me.Factory.CreateRibbonButton()
        Me.Edit = Me.Factory.CreateRibbonGroup()
        Me.EditData = Me.Factory.CreateRibbonButton()
        Me.EditControlsData = Me.Factory.CreateRibbonButton()
        Me.EditCA = Me.Factory.CreateRibbonButton()
        Me.General = Me.Factory.CreateRibbonGroup()
        Me.About = Me.Factory.CreateRibbonButton()
        Me.Registration = Me.Factory.CreateRibbonButton()
        Me.EditProfiles = Me.Factory.CreateRibbonButton()
        Me.Debug = Me.Factory.CreateRibbonGroup()
        Me.SpeedTest = Me.Factory.CreateRibbonButton()
        Me.HistoricalGroup = Me.Factory.CreateRibbonGroup()
        Me.ImportGroup = Me.Factory.CreateRibbonGroup()
        Me.EVEngineProjectControl.SuspendLayout()
        Me.Reports.SuspendLayout()
        Me.Financial.SuspendLayout()
        Me.Project.SuspendLayout()
        Me.WBS.SuspendLayout()
        Me.ProjectControls.SuspendLayout()
        Me.Edit.SuspendLayout()
        Me.General.SuspendLayout()
        Me.Debug.SuspendLayout()
        Me.HistoricalGroup.SuspendLayout()
        Me.ImportGroup.SuspendLayout()
        '
        'EVEngineProjectControl
        '
        Me.EVEngineProjectControl.Groups.Add(Me.Reports)
        Me.EVEngineProjectControl.Groups.Add(Me.Financial)
        Me.EVEngineProjectControl.Groups.Add(Me.Project)
        Me.EVEngineProjectControl.Groups.Add(Me.ImportGroup)
        Me.EVEngineProjectControl.Groups.Add(Me.HistoricalGroup)
        Me.EVEngineProjectControl.Groups.Add(Me.WBS)
        Me.EVEngineProjectControl.Groups.Add(Me.ProjectControls)
        Me.EVEngineProjectControl.Groups.Add(Me.Edit)
        Me.EVEngineProjectControl.Groups.Add(Me.General)
        Me.EVEngineProjectControl.Groups.Add(Me.Debug)
        Me.EVEngineProjectControl.Label = "EVEngine Project Control"
        Me.EVEngineProjectControl.Name = "EVEngineProjectControl"
        '
        'Reports
        '
        Me.Reports.Items.Add(Me.RunReports)
        Me.Reports.Items.Add(Me.DoDreports)
        Me.Reports.Items.Add(Me.ProjectManagementReports)
        Me.Reports.Label = "Reports"
        Me.Reports.Name = "Reports"
        '
        'RunReports
        '
        Me.RunReports.Label = "EVPM Reports and Graphs"
        Me.RunReports.Name = "RunReports"
        '
        'DoDreports
        '
        Me.DoDreports.Label = "Government Agency (CPR) Reports"
        Me.DoDreports.Name = "DoDreports"
        '
        'ProjectManagementReports
        '
        Me.ProjectManagementReports.Label = "Project/Cost Management Reports"
        Me.ProjectManagementReports.Name = "ProjectManagementReports"
        '
        'Financial
        '
        Me.Financial.Items.Add(Me.CashPosition)
        Me.Financial.Items.Add(Me.InvestmentAnalysis)
        Me.Financial.Items.Add(Me.Certificates)
        Me.Financial.Label = "Financial Reports"
        Me.Financial.Name = "Financial"
        '
        'CashPosition
        '
        Me.CashPosition.Label = "Cash Position"
        Me.CashPosition.Name = "CashPosition"
        '
        'InvestmentAnalysis
        '
        Me.InvestmentAnalysis.Label = "Investment Analysis"
        Me.InvestmentAnalysis.Name = "InvestmentAnalysis"
        '
        'Certificates
        '
        Me.Certificates.Label = "Certificates of Payment"
        Me.Certificates.Name = "Certificates"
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
        'ImportEstimate
        '
        Me.ImportEstimate.Label = "Import Estimate"
        Me.ImportEstimate.Name = "ImportEstimate"
        '
        'ImportActuals
        '
        Me.ImportActuals.Label = "Import Actuals"
        Me.ImportActuals.Name = "ImportActuals"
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
        'UpdateHistoricalData
        '
        Me.UpdateHistoricalData.Label = "Update Historical Data"
        Me.UpdateHistoricalData.Name = "UpdateHistoricalData"
        '
        'ClearHistoricalData
        '
        Me.ClearHistoricalData.Label = "Clear Historical Data"
        Me.ClearHistoricalData.Name = "ClearHistoricalData"
        '
        'WBS
        '
        Me.WBS.Items.Add(Me.WBSsummary)
        Me.WBS.Items.Add(Me.CreateWBShierarchy)
        Me.WBS.Items.Add(Me.LevelWBS)
        Me.WBS.Label = "WBS Hierarchy"
        Me.WBS.Name = "WBS"
        '
        'WBSsummary
        '
        Me.WBSsummary.Label = "Create WBS Summary"
        Me.WBSsummary.Name = "WBSsummary"
        '
        'CreateWBShierarchy
        '
        Me.CreateWBShierarchy.Label = "Build WBS Structure"
        Me.CreateWBShierarchy.Name = "CreateWBShierarchy"
        '
        'LevelWBS
        '
        Me.LevelWBS.Label = "Level WBS Hierarchy"
        Me.LevelWBS.Name = "LevelWBS"
        '
        'ProjectControls
        '
        Me.ProjectControls.Items.Add(Me.CreateProjectControls)
        Me.ProjectControls.Items.Add(Me.UpdateFromControls)
        Me.ProjectControls.Items.Add(Me.CreateManagementReserveSheet)
        Me.ProjectControls.Label = "Project Controls"
        Me.ProjectControls.Name = "ProjectControls"
        '
        'CreateProjectControls
        '
        Me.CreateProjectControls.Label = "Create Project Controls Sheet"
        Me.CreateProjectControls.Name = "CreateProjectControls"
        '
        'UpdateFromControls
        '
        Me.UpdateFromControls.Label = "Update from Controls Sheet"
        Me.UpdateFromControls.Name = "UpdateFromControls"
        '
        'CreateManagementReserveSheet
        '
        Me.CreateManagementReserveSheet.Label = "Create Management Reserve Sheet"
        Me.CreateManagementReserveSheet.Name = "CreateManagementReserveSheet"
        '
        'Edit
        '
        Me.Edit.Items.Add(Me.EditData)
        Me.Edit.Items.Add(Me.EditControlsData)
        Me.Edit.Items.Add(Me.EditCA)
        Me.Edit.Label = "Edit"
        Me.Edit.Name = "Edit"
        '
        'EditData
        '
        Me.EditData.Label = "Edit Project Data"
        Me.EditData.Name = "EditData"
        '
        'EditControlsData
        '
        Me.EditControlsData.Label = "Edit Project Controls Data"
        Me.EditControlsData.Name = "EditControlsData"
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
        Me.General.Items.Add(Me.EditProfiles)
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
        'EditProfiles
        '
        Me.EditProfiles.Label = "Profiles"
        Me.EditProfiles.Name = "EditProfiles"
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
        'HistoricalGroup
        '
        Me.HistoricalGroup.Items.Add(Me.UpdateHistoricalData)
        Me.HistoricalGroup.Items.Add(Me.ClearHistoricalData)
        Me.HistoricalGroup.Label = "Historical"
        Me.HistoricalGroup.Name = "HistoricalGroup"
        '
        'ImportGroup
        '
        Me.ImportGroup.Items.Add(Me.Import)
        Me.ImportGroup.Items.Add(Me.ImportEstimate)
        Me.ImportGroup.Items.Add(Me.ImportActuals)
        Me.ImportGroup.Label = "Import"
        Me.ImportGroup.Name = "ImportGroup"
        '
        'RibbonControl
        '
        Me.Name = "RibbonControl"
        Me.RibbonType = "Microsoft.Excel.Workbook"
        Me.Tabs.Add(Me.EVEngineProjectControl)
        Me.EVEngineProjectControl.ResumeLayout(False)
        Me.EVEngineProjectControl.PerformLayout()
        Me.Reports.ResumeLayout(False)
        Me.Reports.PerformLayout()
        Me.Financial.ResumeLayout(False)
        Me.Financial.PerformLayout()
        Me.Project.ResumeLayout(False)
        Me.Project.PerformLayout()
        Me.WBS.ResumeLayout(False)
        Me.WBS.PerformLayout()
        Me.ProjectControls.ResumeLayout(False)
        Me.ProjectControls.PerformLayout()
        Me.Edit.ResumeLayout(False)
        Me.Edit.PerformLayout()
        Me.General.ResumeLayout(False)
        Me.General.PerformLayout()
        Me.Debug.ResumeLayout(False)
        Me.Debug.PerformLayout()
        Me.HistoricalGroup.ResumeLayout(False)
        Me.HistoricalGroup.PerformLayout()
        Me.ImportGroup.ResumeLayout(False)
        Me.ImportGroup.PerformLayout()

    End Sub

    Friend WithEvents EVEngineProjectControl As Microsoft.Office.Tools.Ribbon.RibbonTab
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
    Friend WithEvents ImportEstimate As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ImportActuals As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents UpdateHistoricalData As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents WBS As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents WBSsummary As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents CreateWBShierarchy As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents LevelWBS As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents DoDreports As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents EditProfiles As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ProjectControls As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents CreateProjectControls As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents UpdateFromControls As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents CreateManagementReserveSheet As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents EditControlsData As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents CashPosition As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Financial As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents InvestmentAnalysis As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ProjectManagementReports As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Certificates As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ClearHistoricalData As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents HistoricalGroup As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents ImportGroup As Microsoft.Office.Tools.Ribbon.RibbonGroup
End Class
