''' <summary>
''' Sends every ribbon button click through one helper. Each Click handler names a target routine
''' with AddressOf and passes its sender to RunMenu, which converts the sender to a RibbonButton and
''' hands both to RibonActions.PerformMenuAction. The handlers keep no state, so a new button only
''' needs a handler whose target matches the RibonActions.MenuEventHander signature.
''' </summary>
Public Class RibbonStandard

    ''' <summary>
    ''' The Load handler is empty, so nothing on the ribbon is set up when it loads.
    ''' </summary>
    Private Sub RibbonStandard_Load(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonUIEventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' All Click handlers share this method, so the cast and the dispatch call live in one place.
    ''' </summary>
    Private Sub RunMenu(ByVal DestFunction As RibonActions.MenuEventHander, ByVal sender As Object)

        ' CType throws InvalidCastException when sender is not a RibbonButton, so this helper
        ' suits button controls only; another ribbon control type would fail before
        ' PerformMenuAction runs.
        RibonActions.PerformMenuAction(DestFunction, CType(sender, Microsoft.Office.Tools.Ribbon.RibbonButton))

    End Sub
    Private Sub RunReports_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles RunReports.Click
        ' The parentheses make sender an expression passed by value; RunMenu already takes it
        ' ByVal, so they change nothing.
        RunMenu(AddressOf MenuActions.doReports, (sender))
    End Sub
    Private Sub CreateNew_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CreateNew.Click
        RunMenu(AddressOf MenuActions.CreateDataFileHandler, (sender))
    End Sub
    Private Sub Import_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Import.Click
        RunMenu(AddressOf MenuActions.openDataFile, (sender))
    End Sub
    Private Sub ValidateData_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles ValidateData.Click
        RunMenu(AddressOf MenuActions.doDataValidation, (sender))
    End Sub
    Private Sub StatusDate_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles StatusDate.Click
        RunMenu(AddressOf MenuActions.changeStatusDate, (sender))
    End Sub
    Private Sub EditData_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles EditData.Click
        RunMenu(AddressOf MenuActions.doDataEntryWizard, (sender))

    End Sub
    Private Sub EditCA_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles EditCA.Click
        RunMenu(AddressOf MenuActions.doEditCA, (sender))
    End Sub
    Private Sub About_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles About.Click
        RunMenu(AddressOf MenuActions.doAbout, (sender))
    End Sub
    Private Sub Registration_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Registration.Click
        RunMenu(AddressOf MenuActions.doGetUserKeys, (sender))
    End Sub

    ''' <summary>
    ''' This follows the same dispatch path, but its target comes from xDebugModule instead of
    ''' MenuActions.
    ''' </summary>
    Private Sub SpeedTest_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles SpeedTest.Click
        RunMenu(AddressOf xDebugModule.DoSpeedTest, (sender))
    End Sub
End Class
