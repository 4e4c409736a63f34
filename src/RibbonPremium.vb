Imports System.xml
Partial Public Class RibbonPremium
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    ''' <summary>
    ''' Both constructors carry DebuggerNonUserCode, so with Just My Code enabled the debugger steps
    ''' over them instead of into them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' This chains to this class's own parameterless constructor first, so the ribbon is fully
        ' constructed before it is registered with the container.
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            ' Once added, the ribbon is disposed together with the container. With a Nothing
            ' container, the caller stays responsible for disposing it.
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The ribbon factory reaches the base class before InitializeComponent runs, because
        ' InitializeComponent creates every tab, group and button through Me.Factory; calling it
        ' first would leave those controls with no factory to come from.
        MyBase.New(Globals.Factory.GetRibbonFactory())
        InitializeComponent()
    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The base Dispose sits in Finally so that base cleanup still runs if disposing the
        ' component list throws.
        Try
            ' When disposing is False, the call came from finalization, so the managed components
            ' are left alone. The same applies when no components were ever created.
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
        Me.EVEnginePremium = Me.Factory.CreateRibbonTab
        Me.Reports = Me.Factory.CreateRibbonGroup
        Me.RunReports = Me.Factory.CreateRibbonButton
        Me.DoDreports = Me.Factory.CreateRibbonButton
        Me.Project = Me.Factory.CreateRibbonGroup
        Me.CreateNew = Me.Factory.CreateRibbonButton
        Me.Import = Me.Factory.CreateRibbonButton
        Me.ImportEstimate = Me.Factory.CreateRibbonButton
        Me.ImportActuals = Me.Factory.CreateRibbonButton
        Me.ValidateData = Me.Factory.CreateRibbonButton
        Me.StatusDate = Me.Factory.CreateRibbonButton
        Me.UpdateHistoricalData = Me.Factory.CreateRibbonButton
        Me.ClearHistoricalData = Me.Factory.CreateRibbonButton
        Me.WBS = Me.Factory.CreateRibbonGroup
        Me.WBSsummary = Me.Factory.CreateRibbonButton
        Me.CreateWBShierarchy = Me.Factory.CreateRibbonButton
        Me.LevelWBS = Me.Factory.CreateRibbonButton
        Me.Edit = Me.Factory.CreateRibbonGroup
        Me.EditData = Me.Factory.CreateRibbonButton
        Me.EditCA = Me.Factory.CreateRibbonButton
        Me.General = Me.Factory.CreateRibbonGroup
        Me.About = Me.Factory.CreateRibbonButton
        Me.Registration = Me.Factory.CreateRibbonButton
        Me.EditProfiles = Me.Factory.CreateRibbonButton
        Me.Debug = Me.Factory.CreateRibbonGroup
        Me.SpeedTest = Me.Factory.CreateRibbonButton
        Me.HistoricalGroup = Me.Factory.CreateRibbonGroup
        Me.ImportGroup = Me.Factory.CreateRibbonGroup
        Me.EVEnginePremium.SuspendLayout()
        Me.Reports.SuspendLayout()
        Me.Project.SuspendLayout()
        Me.WBS.SuspendLayout()
        Me.Edit.SuspendLayout()
        Me.General.SuspendLayout()
        Me.Debug.SuspendLayout()
        Me.HistoricalGroup.SuspendLayout()
        Me.ImportGroup.SuspendLayout()
        '
        'EVEnginePremium
        '
        Me.EVEnginePremium.Groups.Add(Me.Reports)
        Me.EVEnginePremium.Groups.Add(Me.Project)
        Me.EVEnginePremium.Groups.Add(Me.ImportGroup)
        Me.EVEnginePremium.Groups.Add(Me.HistoricalGroup)
        Me.EVEnginePremium.Groups.Add(Me.WBS)
        Me.EVEnginePremium.Groups.Add(Me.Edit)
        Me.EVEnginePremium.Groups.Add(Me.General)
        Me.EVEnginePremium.Groups.Add(Me.Debug)
        Me.EVEnginePremium.Label = "EVEngine Premium"
        Me.EVEnginePremium.Name = "EVEnginePremium"
        '
        'Reports
        '
        Me.Reports.Items.Add(Me.RunReports)
        Me.Reports.Items.Add(Me.DoDreports)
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
        'RibbonPremium
        '
        Me.Name = "RibbonPremium"
        Me.RibbonType = "Microsoft.Excel.Workbook"
        Me.Tabs.Add(Me.EVEnginePremium)
        Me.EVEnginePremium.ResumeLayout(False)
        Me.EVEnginePremium.PerformLayout()
        Me.Reports.ResumeLayout(False)
        Me.Reports.PerformLayout()
        Me.Project.ResumeLayout(False)
        Me.Project.PerformLayout()
        Me.WBS.ResumeLayout(False)
        Me.WBS.PerformLayout()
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

    ''' <summary>
    ''' These fields must stay WithEvents for the Handles clauses below to bind. Renaming a field
    ''' means renaming its Handles clause too, or that button silently does nothing.
    ''' </summary>
    Friend WithEvents EVEnginePremium As Microsoft.Office.Tools.Ribbon.RibbonTab
    ''' <summary>
    ''' Declaration order here has no effect on layout. The groups appear in the order of the
    ''' Groups.Add calls in InitializeComponent: Reports, Project, Import, Historical, WBS
    ''' Hierarchy, Edit, EVEngine, Debug.
    ''' </summary>
    Friend WithEvents Project As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents CreateNew As Microsoft.Office.Tools.Ribbon.RibbonButton
    ''' <summary>
    ''' Although declared beside CreateNew, Import is placed in ImportGroup together with
    ''' ImportEstimate and ImportActuals, not in the Project group.
    ''' </summary>
    Friend WithEvents Import As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents EditData As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ValidateData As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents EditCA As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Reports As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents RunReports As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents StatusDate As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Edit As Microsoft.Office.Tools.Ribbon.RibbonGroup
    ''' <summary>
    ''' General is labelled "EVEngine" on the tab and holds About, Registration and EditProfiles.
    ''' </summary>
    Friend WithEvents General As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents About As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Registration As Microsoft.Office.Tools.Ribbon.RibbonButton
    ''' <summary>
    ''' Debug is created and laid out like the other groups but has Visible set to False, so its
    ''' SpeedTest button is present yet hidden.
    ''' </summary>
    Friend WithEvents Debug As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents SpeedTest As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ImportEstimate As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ImportActuals As Microsoft.Office.Tools.Ribbon.RibbonButton
    ''' <summary>
    ''' UpdateHistoricalData and ClearHistoricalData both belong to HistoricalGroup, which the tab
    ''' lists fourth.
    ''' </summary>
    Friend WithEvents UpdateHistoricalData As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents WBS As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents WBSsummary As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents CreateWBShierarchy As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents LevelWBS As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents DoDreports As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents EditProfiles As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ClearHistoricalData As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents HistoricalGroup As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents ImportGroup As Microsoft.Office.Tools.Ribbon.RibbonGroup

    Private Sub RibbonPremium_Load(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonUIEventArgs)

    End Sub


    ''' <summary>
    ''' Every button handler funnels through here so that each one reaches
    ''' RibonActions.PerformMenuAction in the same way. The sender is cast to RibbonButton, so
    ''' wiring this to a control that is not a RibbonButton throws InvalidCastException at click
    ''' time.
    ''' </summary>
    Private Sub RunMenu(ByVal DestFunction As RibonActions.MenuEventHander, ByVal sender As Object)
        ' Only the delegate and the clicked button are forwarded; the RibbonControlEventArgs each
        ' handler receives is dropped here, so PerformMenuAction cannot read it.
        RibonActions.PerformMenuAction(DestFunction, CType(sender, Microsoft.Office.Tools.Ribbon.RibbonButton))
    End Sub

    ''' <summary>
    ''' Each handler passes one MenuActions method as the delegate. That method must match the
    ''' RibonActions.MenuEventHander signature or AddressOf will not compile.
    ''' </summary>
    Private Sub RunReports_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles RunReports.Click
        ' The "EVPM Reports and Graphs" button runs MenuActions.doReports.
        RunMenu(AddressOf MenuActions.doReports, sender)
    End Sub
    Private Sub DoDreports_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles DoDreports.Click
        ' The "Government Agency (CPR) Reports" button shares the Reports group but runs a
        ' separate delegate, doDod.
        RunMenu(AddressOf MenuActions.doDod, sender)
    End Sub


    Private Sub CreateNew_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CreateNew.Click
        ' "New Empty Project" runs CreateDataFileHandler, which sits among the other MenuActions
        ' entries yet uses a different naming pattern.
        RunMenu(AddressOf MenuActions.CreateDataFileHandler, sender)
    End Sub

    Private Sub Import_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Import.Click
        ' "Import Project" runs openDataFile; the estimate and actuals imports beside it each pass
        ' their own delegate.
        RunMenu(AddressOf MenuActions.openDataFile, sender)
    End Sub

    Private Sub ImportEstimate_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles ImportEstimate.Click
        ' "Import Estimate" runs openEstimateDataFile.
        RunMenu(AddressOf MenuActions.openEstimateDataFile, sender)
    End Sub

    Private Sub ImportActuals_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles ImportActuals.Click
        ' "Import Actuals" runs OpenActualDataFile.
        RunMenu(AddressOf MenuActions.OpenActualDataFile, sender)
    End Sub

    ''' <summary>
    ''' This updates historical data. ClearHistoricalData is a separate button with its own handler
    ''' further down.
    ''' </summary>
    Private Sub UpdateHistoricalData_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles UpdateHistoricalData.Click
        RunMenu(AddressOf MenuActions.historicalData, sender)
    End Sub

    Private Sub ValidateData_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles ValidateData.Click
        ' "Validate Project Data" runs doDataValidation.
        RunMenu(AddressOf MenuActions.doDataValidation, sender)
    End Sub

    Private Sub StatusDate_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles StatusDate.Click
        ' "Change Status Date" runs changeStatusDate.
        RunMenu(AddressOf MenuActions.changeStatusDate, sender)
    End Sub

    Private Sub EditData_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles EditData.Click
        ' "Edit Project Data" runs doDataEntryWizard rather than a method named after the button.
        RunMenu(AddressOf MenuActions.doDataEntryWizard, sender)
    End Sub

    Private Sub EditCA_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles EditCA.Click
        ' "Edit CA Details" runs doEditCA.
        RunMenu(AddressOf MenuActions.doEditCA, sender)
    End Sub

    Private Sub EditProfiles_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles EditProfiles.Click
        ' The "Profiles" button sits in the General group, not in Edit, and runs doEditProfile.
        RunMenu(AddressOf MenuActions.doEditProfile, sender)
    End Sub

    Private Sub WBSsummary_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles WBSsummary.Click
        ' "Create WBS Summary" runs doWBSSheet.
        RunMenu(AddressOf MenuActions.doWBSSheet, sender)
    End Sub

    Private Sub CreateWBShierarchy_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CreateWBShierarchy.Click
        ' "Build WBS Structure" runs doWBSHeirachy; the method name must be kept exactly as
        ' spelled for AddressOf to resolve.
        RunMenu(AddressOf MenuActions.doWBSHeirachy, sender)
    End Sub

    Private Sub LevelWBS_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles LevelWBS.Click
        ' "Level WBS Hierarchy" runs doFlattenWBSHeirachy, the companion to the structure-building
        ' handler above.
        RunMenu(AddressOf MenuActions.doFlattenWBSHeirachy, sender)
    End Sub

    Private Sub About_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles About.Click
        ' "About EVEngine" runs doAbout through the same RunMenu path as every other button.
        RunMenu(AddressOf MenuActions.doAbout, sender)
    End Sub


    ''' <summary>
    ''' The "Enter License Code" button runs doGetUserKeys.
    ''' </summary>
    Private Sub Registration_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Registration.Click
        RunMenu(AddressOf MenuActions.doGetUserKeys, sender)
    End Sub


    ''' <summary>
    ''' SpeedTest lives in the Debug group, which is set to Visible = False. This handler can
    ''' therefore only fire if that group is shown.
    ''' </summary>
    Private Sub SpeedTest_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles SpeedTest.Click
        ' This is the one handler whose delegate comes from xDebugModule instead of MenuActions;
        ' DoSpeedTest still has to match the MenuEventHander signature.
        RunMenu(AddressOf xDebugModule.DoSpeedTest, sender)
    End Sub

    Private Sub ClearHistoricalData_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles ClearHistoricalData.Click
        ' "Clear Historical Data" runs doClearHistoricalData and is independent of
        ' UpdateHistoricalData_Click.
        RunMenu(AddressOf MenuActions.doClearHistoricalData, sender)
    End Sub
End Class
