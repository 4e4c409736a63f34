''' <summary>
''' Asks for the address of a SharePoint workbook and keeps a most-recent-first history of up to 25
''' addresses under the current user's registry key. Load fills both the drop-down list and the
''' autocomplete source from the numbered history values. OK validates the text, appends .xlsx when
''' it is missing, and rewrites the history with this address first. Each failed check sets
''' DialogResult to None so the dialog stays open. Callers read the trimmed result through URL.
''' </summary>
Friend Class frmSharepointURL
    Const HistoryDepth = 25
    Dim URLHistory As New AutoCompleteStringCollection

    Private Sub SahrepointURL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rkey As Microsoft.Win32.RegistryKey
        rkey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Obravex\EVE\SharepointHistroy", False)
        If rkey IsNot Nothing Then
            Dim regitem As Object
            ' Slots are SharepointHistory0 to SharepointHistory24, and missing or blank slots are
            ' skipped.
            For i As Integer = 0 To HistoryDepth - 1
                regitem = rkey.GetValue("SharepointHistory" & i)
                If regitem IsNot Nothing AndAlso regitem.ToString <> "" Then
                    URLHistory.Add(regitem.ToString)
                    cboURL.Items.Add(regitem.ToString)
                End If
            Next
            rkey.Close()
        End If
        cboURL.AutoCompleteSource = AutoCompleteSource.CustomSource
        cboURL.AutoCompleteCustomSource = URLHistory
        cboURL.AutoCompleteMode = AutoCompleteMode.SuggestAppend
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim FullURL As Uri = Nothing
        If Trim$(cboURL.Text) = "" Then
            MsgBox("You have not supplied an Address of a SharePoint Server")
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            Exit Sub
        End If
        Try
            FullURL = New Uri(cboURL.Text)
        Catch ex As UriFormatException
            MsgBox("The URL supplied is not valid")
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            Exit Sub
        End Try
        If Not (FullURL.Scheme = Uri.UriSchemeHttp Or FullURL.Scheme = Uri.UriSchemeHttps) Then
            MsgBox("You have not supplied a valid URL. A Url must be either http or https.")
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            Exit Sub
        End If
        cboURL.Text = Trim$(cboURL.Text)
        If Strings.Right(cboURL.Text, 1) = "/" Then
            MsgBox("You have not supplied a valid URL. A URL can not end with a slash (/).")
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            Exit Sub
        End If
        Dim Pointer As Integer
        If LCase$(Strings.Right(cboURL.Text, 5)) <> ".xlsx" Then
            cboURL.Text = cboURL.Text & ".xlsx"
        End If
        Dim RKey As Microsoft.Win32.RegistryKey
        RKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Obravex\EVE\SharepointHistroy", True)
        If RKey Is Nothing Then
            RKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Obravex\EVE\SharepointHistroy")
        End If

        Pointer = cboURL.SelectedIndex

        Dim i As Integer = 0
        RKey.SetValue("SharepointHistory" & i, Trim$(cboURL.Text))
        i = i + 1
        ' Older entries follow in loaded order, skipping any that equal the new address so it
        ' appears once, and stopping when all 25 slots are used.
        For Each item As String In URLHistory
            If Trim(item.ToString) <> Trim(cboURL.Text) Then
                RKey.SetValue("SharepointHistory" & i, item.ToString)
                i = i + 1
            End If
            If i > HistoryDepth - 1 Then Exit For
        Next
        ' Blanks the remaining slots so that stale entries from a longer history are not reloaded.
        For j As Integer = i To 24
            RKey.SetValue("SharepointHistory" & j, "")
        Next
        RKey.Close()
    End Sub

    Public Function URL() As String

        Return Trim$(cboURL.Text)
    End Function
End Class
