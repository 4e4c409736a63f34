' Dialog that lets the user pick an open EVE workbook and type a WBS separator. SetupForm fills
' the list and preselects a book, or cancels when none is open. After the dialog closes, Cancel
' and WBSseperator hold the choice, and GetFile wraps the selected workbook.
<System.Runtime.InteropServices.ComVisible(False)> Partial Friend Class WBSHeirachyOptions
	Inherits System.Windows.Forms.Form

    Public Cancel As Boolean
    Public WBSseperator As String

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

	Public Function SetupForm() As Object
        Dim BookList As String
        Dim iAt As Integer
        Dim MaxLen As Integer
        Dim source1 As New evefile
        BookList = source1.getEVEBooks
        ' getEVEBooks returns names separated by colons. For "A:B", the loop adds "A" and leaves
        ' "B" for the check after it. A trailing colon leaves an empty remainder, so nothing extra
        ' is added.
        iAt = InStr(1, BookList, ":")
        Do While iAt > 0
            CboFiles.Items.Add(Microsoft.VisualBasic.Left(BookList, iAt - 1))
            BookList = Microsoft.VisualBasic.Right(BookList, Len(BookList) - iAt)
            iAt = InStr(1, BookList, ":")
        Loop
        If Len(BookList) > 0 Then
            CboFiles.Items.Add(BookList)
        End If
        If CboFiles.Items.Count = 0 Then
            preForm()
            MsgBox("there are no open files.")
            postForm()
            Cancel = True
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            SetupForm = False
            Exit Function
        End If
        For iAt = 0 To CboFiles.Items.Count - 1
            If MaxLen < Len(CboFiles.Items.Item(iAt)) * 6 Then MaxLen = Len(CboFiles.Items.Item(iAt)) * 6
            If Not ExcelApp.ActiveWorkbook Is Nothing Then
                ' The match ignores case and outer spaces. If no entry matches, the first entry is
                ' selected below.
                If UCase(Trim(CboFiles.Items.Item(iAt))) = UCase(Trim(ExcelApp.ActiveWorkbook.Name)) Then
                    CboFiles.SelectedIndex = iAt
                End If
            End If

        Next
        If CboFiles.SelectedIndex < 0 Then
            CboFiles.SelectedIndex = 0
        End If

        Return True
    End Function
    Public Function GetFile() As evefile
        Dim source As New evefile
        ' Looks the workbook up by the selected name.
        source.SetupBook(ExcelApp.Workbooks(CboFiles.SelectedItem))
        Return source
    End Function


    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        Cancel = True
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub


    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click

        Cancel = False
        WBSseperator = WBSsepBox.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
