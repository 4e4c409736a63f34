''' <summary>
''' Dialog that allows the user to select the type of import to be performed on a selected schedule.
''' </summary>
Public Class SelectImportType
    ''' <summary>
    ''' Stores the selected import type
    ''' </summary>
    Public importType As ImportStrategy

    Private Sub SelectImportType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Preselecting index 0 makes Import/Replace the default choice.
        cboimportType.SelectedIndex = 0
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        ' Indices follow the item order set in the designer, so reordering the items changes the
        ' mapping.
        Select Case cboimportType.SelectedIndex
            Case 0
                Me.importType = ImportStrategy.Import
            Case 1
                Me.importType = ImportStrategy.UpdateData
            Case Else
                'Do nothing
        End Select

    End Sub
End Class
