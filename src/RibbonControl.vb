' Routes clicks on the Office ribbon's buttons to the add-in's actions. Each button's Click event
' is bound by a Handles clause to a handler that wraps a target method in a
' RibonActions.MenuEventHander delegate and passes it to RunMenu. RunMenu hands the delegate and
' the clicked control to RibonActions.PerformMenuAction, so every wired button goes through one
' shared entry point and no handler calls its target directly. The handlers keep no state; the
' ribbon event arguments are dropped and only the sender travels on. Most targets live in
' MenuActions, while the speed test goes to xDebugModule.
Partial Public Class RibbonControl


    Private Sub RibbonControls_Load(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonUIEventArgs)

    End Sub
    ''' <summary>
    ''' Single funnel for the click handlers: whether and how the target runs is left to
    ''' PerformMenuAction. A new button only needs a handler that passes its target here, and the
    ''' target's signature must be compatible with MenuEventHander or the AddressOf conversion will
    ''' not compile.
    ''' </summary>
    Private Sub RunMenu(ByVal DestFunction As RibonActions.MenuEventHander, ByVal sender As Object)
        ' The sender is forwarded unchanged, so the action receives the ribbon control that was
        ' clicked rather than this ribbon instance.
        RibonActions.PerformMenuAction(DestFunction, sender)
    End Sub
    ''' <summary>
    ''' The Handles clause is what connects this method to the RunReports button, so renaming that
    ''' control means updating the clause here as well.
    ''' </summary>
    Private Sub RunReports_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles RunReports.Click
        RunMenu(AddressOf MenuActions.doReports, sender)
    End Sub
    Private Sub DoDreports_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles DoDreports.Click
        RunMenu(AddressOf MenuActions.doDod, sender)
    End Sub
    Private Sub ProjectManagementReports_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles ProjectManagementReports.Click
        RunMenu(AddressOf MenuActions.doPMR, sender)
    End Sub
    Private Sub CashPosition_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CashPosition.Click
        RunMenu(AddressOf MenuActions.doCashPosition, sender)
    End Sub
    Private Sub InvestmentAnalysis_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles InvestmentAnalysis.Click
        RunMenu(AddressOf MenuActions.doInvestmentAnalysis, sender)
    End Sub
    Private Sub Certificates_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Certificates.Click
        RunMenu(AddressOf MenuActions.DoCertificates, sender)
    End Sub
    ''' <summary>
    ''' The handler name and the target name differ here; the binding is made only by the Handles
    ''' clause and the AddressOf target, not by matching names.
    ''' </summary>
    Private Sub CreateNew_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CreateNew.Click
        RunMenu(AddressOf MenuActions.CreateDataFileHandler, sender)
    End Sub
    ''' <summary>
    ''' Import, ImportEstimate and ImportActuals each pass a different MenuActions method, so each
    ''' kind of import goes through its own entry point.
    ''' </summary>
    Private Sub Import_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Import.Click
        RunMenu(AddressOf MenuActions.openDataFile, sender)
    End Sub
    Private Sub ImportEstimate_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles ImportEstimate.Click
        RunMenu(AddressOf MenuActions.openEstimateDataFile, sender)
    End Sub
    Private Sub ImportActuals_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles ImportActuals.Click
        RunMenu(AddressOf MenuActions.OpenActualDataFile, sender)
    End Sub
    ''' <summary>
    ''' Updating and clearing historical data are separate buttons with separate targets, so each
    ''' action is reached only from its own handler.
    ''' </summary>
    Private Sub UpdateHistoricalData_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles UpdateHistoricalData.Click
        RunMenu(AddressOf MenuActions.historicalData, sender)
    End Sub
    Private Sub ValidateData_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles ValidateData.Click
        RunMenu(AddressOf MenuActions.doDataValidation, sender)
    End Sub
    Private Sub StatusDate_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles StatusDate.Click
        RunMenu(AddressOf MenuActions.changeStatusDate, sender)
    End Sub
    Private Sub EditData_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles EditData.Click
        RunMenu(AddressOf MenuActions.doDataEntryWizard, sender)
    End Sub
    Private Sub EditControlsData_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles EditControlsData.Click
        RunMenu(AddressOf MenuActions.doContolSheetWizard, sender)
    End Sub
    Private Sub EditCA_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles EditCA.Click
        RunMenu(AddressOf MenuActions.doEditCA, sender)
    End Sub
    Private Sub EditProfiles_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles EditProfiles.Click
        RunMenu(AddressOf MenuActions.doEditProfile, sender)
    End Sub
    ''' <summary>
    ''' Creating the controls sheet and updating from it are separate targets, so any required order
    ''' between the two is not enforced by this class.
    ''' </summary>
    Private Sub CreateProjectControls_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CreateProjectControls.Click
        RunMenu(AddressOf MenuActions.doContolSheet, sender)
    End Sub
    Private Sub UpdateFromControls_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles UpdateFromControls.Click
        RunMenu(AddressOf MenuActions.doUpdateFromContolSheet, sender)
    End Sub
    Private Sub CreateManagementReserveSheet_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CreateManagementReserveSheet.Click
        RunMenu(AddressOf MenuActions.doManagementSheet, sender)
    End Sub
    Private Sub WBSsummary_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles WBSsummary.Click
        RunMenu(AddressOf MenuActions.doWBSSheet, sender)
    End Sub
    ''' <summary>
    ''' Building the WBS hierarchy and leveling it go to different targets, so the two steps run
    ''' only when their own buttons are clicked.
    ''' </summary>
    Private Sub CreateWBShierarchy_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CreateWBShierarchy.Click
        RunMenu(AddressOf MenuActions.doWBSHeirachy, sender)
    End Sub
    Private Sub LevelWBS_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles LevelWBS.Click
        RunMenu(AddressOf MenuActions.doFlattenWBSHeirachy, sender)
    End Sub
    Private Sub About_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles About.Click
        RunMenu(AddressOf MenuActions.doAbout, sender)
    End Sub
    Private Sub Registration_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Registration.Click
        RunMenu(AddressOf MenuActions.doGetUserKeys, sender)
    End Sub
    ''' <summary>
    ''' This is the only handler whose target is in xDebugModule instead of MenuActions, yet it
    ''' still goes through RunMenu like the others.
    ''' </summary>
    Private Sub SpeedTest_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles SpeedTest.Click
        RunMenu(AddressOf xDebugModule.DoSpeedTest, sender)
    End Sub
    ''' <summary>
    ''' As with every other handler, the event arguments e are not passed on; only the sender
    ''' reaches the action.
    ''' </summary>
    Private Sub ClearHistoricalData_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles ClearHistoricalData.Click
        RunMenu(AddressOf MenuActions.doClearHistoricalData, sender)
    End Sub
End Class
