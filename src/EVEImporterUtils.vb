''' <summary>
''' Adapts the host program's shared helpers to the IEveUtilities interface, forwarding form
''' preparation and cleanup to Utils, progress meters to the shared ProgressManager instance, and
''' unit stripping to Misc. It also exposes the Excel application object. The file dialog is wrapped
''' in PreForm and PostForm so the host is prepared before Excel shows it and restored afterwards.
''' </summary>
Friend Class EVEImporterUtils
    Implements IEveUtilities

    Public Sub PreForm() Implements IEveUtilities.PreForm
        Utils.preForm()
    End Sub

    Public Sub PostForm() Implements IEveUtilities.PostForm
        Utils.postForm()
    End Sub

    Public Function GetProgressBar(title As String) As IEveProgressMeter Implements IEveUtilities.GetProgressBar
        Return ProgressManager.GetSharedInstance.CreateProgressMeter(title)
    End Function

    Public Function openFileDialouge(FilterText As String, Caption As String) As Object Implements IEveUtilities.openFileDialouge
        PreForm()
        ' The result is returned as Object because Excel's GetOpenFilename gives False rather than
        ' a path when the user cancels, so callers must check its type.
        Dim fname = ExcelApp.GetOpenFilename(FilterText, , Caption)
        PostForm()
        Return fname
    End Function

    Public Function getCurrentExcel() As Object Implements IEveUtilities.getCurrentExcel
        Return ExcelApp
    End Function

    Public Function stripUnits(unitstring As String) As String Implements IEveUtilities.stripUnits
        Return Misc.stripUnits(unitstring)
    End Function

End Class
