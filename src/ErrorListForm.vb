''' <summary>
''' Lists the errors and warnings that LoadData returned, one row each with its type, cell and
''' message. Selecting a row takes the user to the cell that the error came from.
''' </summary>
Friend Class ErrorListForm

    Public Sub New(ByVal errors As ErrorList)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        For Each e As EVEError In errors.errors
            Dim item As New ListViewItem(e.ErrorTypeText())
            item.SubItems.Add(Trim(e.ErrorSheetName & " " & e.ErrorCell))
            item.SubItems.Add(e.ShortErrorMessage())
            item.Tag = e
            lstErrors.Items.Add(item)
        Next
    End Sub

    Private Sub lstErrors_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstErrors.SelectedIndexChanged
        If lstErrors.SelectedItems.Count = 0 Then Exit Sub
        CType(lstErrors.SelectedItems(0).Tag, EVEError).SelectErrorCell()
    End Sub

End Class
