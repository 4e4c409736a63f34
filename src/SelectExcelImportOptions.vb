''' <summary>
''' Lets the user pick a workbook sheet and an import strategy: callers fill the list via addSheet,
''' optionally lock the type choice with SheetSelectOnly, then read getsheet and importType, which
''' OK sets from the combo index.
''' </summary>
Public Class SelectExcelImportOptions

    Public importType As ImportStrategy

    Public Sub addSheet(sheetname As String)
        Sheets.Items.Add(sheetname)
        If LCase(sheetname) = LCase("EVE Project Data") Then
            Sheets.SelectedIndex = Sheets.Items.Count - 1
        End If
        ' Falls back to the first sheet when no name has matched, so getsheet has a selection
        ' after any add.
        If Sheets.SelectedIndex < 0 Then
            Sheets.SelectedIndex = 0
        End If

    End Sub
    Public Function getsheet() As String
        getsheet = Sheets.SelectedItem.ToString
    End Function
    Public Sub SheetSelectOnly()
        Me.typePrompt.Enabled = False
        Me.cboimportType.Enabled = False
    End Sub

    Private Sub SelectImportType_Load(sender As Object, e As EventArgs) Handles Me.Load
        cboimportType.SelectedIndex = 0
    End Sub

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        Select Case cboimportType.SelectedIndex
            Case 0
                importType = ImportStrategy.Import
            Case 1
                importType = ImportStrategy.UpdateData
        End Select

    End Sub

End Class
