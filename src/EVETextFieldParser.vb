' Splits a file into lines and then into delimited fields, reading it byte by byte. Callers open
' it with a path, call SetDelimiters before ReadFields, read while EndOfData is false, then close
' it.
Imports System.IO

Public Class EVETextFieldParser
    Private inputStream As FileStream
    Private delimiterArray() As String

    Public Sub New(ByVal Path As String)
        inputStream = File.OpenRead(Path)
    End Sub

    Public Sub SetDelimiters(ByVal ParamArray delimiters() As String)
        delimiterArray = delimiters
    End Sub

    ''' <summary>
    ''' Each byte becomes one character, so multibyte text is not decoded. Only CR followed by LF
    ''' ends a line, and a lone CR stays in the text.
    ''' </summary>
    Public Function readline() As String
        Dim line As String = ""
        Dim f As Integer = inputStream.ReadByte()
        While f <> -1
            If ChrW(f) = vbCr Then
                f = inputStream.ReadByte()
                If ChrW(f) = vbLf Then
                    Return line
                End If
                line += vbCr
                If f = -1 Then Return line
            End If
            line += ChrW(f)
            f = inputStream.ReadByte()
        End While
        Return line
    End Function

    Public Function ReadFields() As String()
        Return readline.Split(delimiterArray, StringSplitOptions.None)
    End Function

    Public Sub close()
        inputStream.Close()
    End Sub

    Public ReadOnly Property EndOfData As Boolean
        Get
            ' True once one byte or fewer remains, so a single trailing byte counts as the end.
            Return inputStream.Length - inputStream.Position <= 1
        End Get
    End Property

End Class
