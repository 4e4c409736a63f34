' Describes one warning or fatal error raised while reading a worksheet, with an optional sheet,
' row and column marking where it came from. Row and column use -1 for not given, and the location
' properties and SelectErrorCell each pick the most specific form available: a single cell when
' both are set, otherwise a whole row or column, otherwise nothing. ErrorList gathers these
' objects.
Imports Microsoft.Office.Interop.Excel
Friend Class EVEError
    Public ReadOnly Property ErrorSheetName() As String
        Get
            If errorSourceSheet Is Nothing Then Return ""
            Return errorSourceSheet.Name
        End Get
    End Property

    Public ReadOnly Property ErrorRow() As Integer
        Get
            Return row
        End Get
    End Property


    Private myErrorString As String
    ''' <summary>
    ''' -1 marks an absent coordinate; every location member checks for it before using the value.
    ''' </summary>
    Private row As Integer = -1
    Private col As Integer = -1
    Private ErrorType As ErrorLevel = ErrorLevel.Unknown
    Private errorSourceSheet As Worksheet = Nothing

    Public ReadOnly Property ErrorColumn() As String
        Get
            If col <> -1 Then Return Utils.col2Str(col)
            Return ""
        End Get
    End Property

    Public ReadOnly Property ErrorCell() As String
        Get
            ' For row 5 and column 3 this yields the converted column text followed by 5; row
            ' alone gives "row 5", and column alone gives "Column " plus the converted text.
            If row <> -1 And col <> -1 Then Return Utils.col2Str(col) & row
            If row <> -1 Then Return "row " & row
            If col <> -1 Then Return "Column " & Utils.col2Str(col)
            Return ""
        End Get
    End Property

    Public Enum ErrorLevel
        Unknown
        Warning
        FatalError
    End Enum

    Public Function ShortErrorMessage() As String
        Dim retString As String = myErrorString
        Return retString
    End Function

    Public ReadOnly Property ErrorString() As String
        Get
            Return myErrorString
        End Get


    End Property


    Public Function isWarning() As Boolean
        Return (ErrorType = ErrorLevel.Warning)
    End Function

    Public Function isError() As Boolean
        Return (ErrorType = ErrorLevel.FatalError)
    End Function

    Public Sub SelectErrorCell()
        ' Without a source sheet there is nothing to select. The sheet is activated first because
        ' Excel only allows selecting ranges on the active sheet.
        If errorSourceSheet Is Nothing Then Exit Sub
        errorSourceSheet.Activate()
        If row <> -1 And col <> -1 Then
            errorSourceSheet.Cells(row, col).Select()
        ElseIf row <> -1 Then
            errorSourceSheet.Rows(row).Select()
        ElseIf col <> -1 Then
            errorSourceSheet.Columns(col).Select()
        End If
    End Sub


    Public Function ErrorTypeText() As String
        Select Case ErrorType
            Case ErrorLevel.Warning
                Return "Warning"
            Case ErrorLevel.FatalError
                Return "Error"
            Case ErrorLevel.Unknown
                Return "Unknown"
            Case Else
                Return "N/A"
        End Select
    End Function

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Sheet, row and column default to none, so a message and level alone give an error with no
    ''' location and empty location properties.
    ''' </summary>
    Public Sub New(ByVal Message As String, ByVal type As ErrorLevel, Optional ByVal sheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing, Optional ByVal row As Integer = -1, Optional ByVal column As Integer = -1)
        Me.New()
        myErrorString = Message
        ErrorType = type
        errorSourceSheet = sheet
        Me.row = row
        col = column
    End Sub
End Class
