' Runs a ribbon menu handler inside a fixed cleanup routine, and holds the shared Excel
' application reference and a flag in a module. Shared caches, escalation, progress and window
' state are cleared both before and after the handler runs. Exceptions from the handler are shown
' to the user rather than propagated, and Excel cursor and display settings are reset afterward.
Option Explicit On
Option Strict On

Imports Microsoft
Imports Microsoft.Office.Tools.Ribbon
Imports System.Windows.Forms
Imports Microsoft.Office.Interop

Module EVEglobals

    Public ExcelApp As Excel.Application
    Public hasSharepoint As Boolean = False

End Module


Friend Class RibonActions

#Region "Run Menu Actions"

    ''' <summary>
    ''' Clearing shared state on both sides means each action starts fresh and leaves nothing
    ''' behind, even when the previous action failed.
    ''' </summary>
    Public Shared Sub PerformMenuAction(ByVal targetfunction As MenuEventHander, ByVal ctrl As Microsoft.Office.Tools.Ribbon.RibbonButton)
        OBSCollection.cleanCache()
        EscalationIndex.ReleaseSharedEscalation()
        ProgressManager.ClearSharedInstance()
        progressWindowLocation.DestroyWindowManager()
        PerformMenuActionInternal(targetfunction, ctrl)
        OBSCollection.cleanCache()
        EscalationIndex.ReleaseSharedEscalation()
        ProgressManager.ClearSharedInstance()
        progressWindowLocation.DestroyWindowManager()

        'Clear all Excel resources
        Utils.clearCursor()
        Utils.clearDisplayAlerts()
        Utils.clearDisplayUpdates()

        ' The second collection reclaims objects released by finalizers that ran after the first
        ' one.
        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()
        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()
    End Sub

    ''' <summary>
    ''' The specific exception types are caught before the general Exception handler, which would
    ''' otherwise catch all of them.
    ''' </summary>
    Public Shared Sub PerformMenuActionInternal(ByVal targetfunction As MenuEventHander, ByVal ctrl As Microsoft.Office.Tools.Ribbon.RibbonButton)
        Try
            targetfunction.Invoke()
        Catch e As EVEImporterInvalidDataException
            MsgBox(e.Message)
            Utils.clearCursor()
            Utils.clearDisplayUpdates()
            GC.Collect()
        Catch e3 As EVEImporterErrorException
            Utils.DisplayException(e3, "thrown from the import plugin")
            Utils.clearCursor()
            Utils.clearDisplayUpdates()
            GC.Collect()
        Catch se As Security.SecurityException
            Utils.DisplayException(se, "while importing the data file")
            Utils.clearCursor()
            Utils.clearDisplayUpdates()
            GC.Collect()
        Catch rtle As System.Reflection.ReflectionTypeLoadException
            ' Each loader exception message goes on its own line, so every type load failure
            ' appears in the dialog.
            Dim sb As String = vbCrLf & "Additional information:" & vbCrLf
            For Each ex As Exception In rtle.LoaderExceptions
                sb += ex.Message & vbCrLf
            Next

            ' When ctrl is Nothing, generic wording replaces the button label.
            If Not IsNothing(ctrl) Then
                Utils.DisplayException(rtle, "while running " & ctrl.Label & sb)
            Else
                Utils.DisplayException(rtle, "while trying to execute the menu" & sb)
            End If

            Utils.clearCursor()
            Utils.clearDisplayUpdates()
            GC.Collect()
        Catch e2 As Exception
            If Not IsNothing(ctrl) Then
                Utils.DisplayException(e2, "while running " & ctrl.Label)
            Else
                Utils.DisplayException(e2, "while trying to execute the menu")
            End If

            Utils.clearCursor()
            Utils.clearDisplayUpdates()
            ' Only this handler destroys the window manager itself; PerformMenuAction destroys it
            ' again after return.
            progressWindowLocation.DestroyWindowManager()
        Finally
            targetfunction = Nothing
        End Try
    End Sub

    Public Delegate Sub MenuEventHander()

#End Region

End Class
