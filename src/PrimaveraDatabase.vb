''' <summary>
''' Holds tabular text data in memory as named tables of string rows, with column lookup by header
''' name, and raises its own exception types when a table or field name is not found. The database
''' maps trimmed upper-case table names to tables. Each table maps trimmed lower-case header names
''' to column indexes, and each row reads a value by asking its parent table for that index. A row
''' needs both its parent and its data set before any value can be read from it.
''' </summary>
<Serializable()> _
Public MustInherit Class PrimaveraDatabaseException
    Inherits Exception

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal innerException As System.Exception)
        MyBase.New(message, innerException)
    End Sub

    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub
End Class


Public Class PrimaveraDatabaseMissingTableException
    Inherits PrimaveraDatabaseException

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal innerException As System.Exception)
        MyBase.New(message, innerException)
    End Sub

    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub

End Class

Public Class PrimaveraDatabaseMissingFieldException
    Inherits PrimaveraDatabaseException

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal innerException As System.Exception)
        MyBase.New(message, innerException)
    End Sub

    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub

End Class

Public Class PrimaveraDataBase
    ''' <summary>
    ''' Keyed by the normalized name from CreateTable, so lookups that differ in case or surrounding
    ''' spaces still find the same table.
    ''' </summary>
    Protected Primaveradata As New Dictionary(Of String, PrimaveraTable)

    Public Sub CreateTable(ByVal TableName As String)
        Dim newTable As PrimaveraTable = Nothing
        newTable = New PrimaveraTable
        TableName = UCase(Trim(TableName))
        newTable.name = TableName
        ' Add throws ArgumentException if a table with the same normalized name already exists,
        ' e.g. creating "Task" after " TASK ".
        Me.Primaveradata.Add(TableName, newTable)
    End Sub

    Public Function getTable(ByVal tablename As String) As PrimaveraTable
        tablename = UCase(Trim(tablename))
        If Not Primaveradata.ContainsKey(tablename) Then
            Throw New PrimaveraDatabaseMissingTableException("Unable to find table """ & tablename & """.")
        Else
            getTable = Primaveradata(tablename)
        End If
    End Function
End Class


Public Class PrimaveraTable
    Private TableName As String
    Private FieldMappings As New Dictionary(Of String, Integer)
    Private tableRows As New List(Of PrimaveraRow)

    Public Property name() As String
        Get
            name = TableName
        End Get
        Set(ByVal value As String)
            TableName = value
        End Set
    End Property


    Public Sub SaveHeaders(ByVal HeaderArray() As String)
        ' Index 0 of the header array is skipped, and each name keeps its own array position. So
        ' header " Task_ID " at index 1 maps "task_id" to 1, and a row's value for it is read from
        ' fields(1). A repeated header name makes Add throw.
        For iHeaderIndex As Integer = 1 To UBound(HeaderArray)
            FieldMappings.Add(LCase(Trim(HeaderArray(iHeaderIndex))), iHeaderIndex)
        Next
    End Sub

    Public Function getFieldForHeader(ByVal Field As String) As Integer
        Field = LCase(Trim(Field))
        If Not FieldMappings.ContainsKey(Field) Then
            Throw New PrimaveraDatabaseMissingFieldException("field """ & Field & """ does not exist in database """ & name & """.")
        Else
            getFieldForHeader = FieldMappings(Field)
        End If
    End Function

    Public Sub addrow(ByVal row As PrimaveraRow)
        Me.tableRows.Add(row)
    End Sub

    ''' <summary>
    ''' Returns the table's own list, not a copy, so rows added or removed through it change the
    ''' table.
    ''' </summary>
    Public ReadOnly Property rows() As List(Of PrimaveraRow)
        Get
            rows = tableRows
        End Get
    End Property
End Class

Public Class PrimaveraRow
    Private fields As String()

    Private parentTable As PrimaveraTable
    Public Property parent() As PrimaveraTable
        Get
            parent = parentTable
        End Get
        Set(ByVal mainTable As PrimaveraTable)
            parentTable = mainTable
        End Set
    End Property

    Public Function Getvalue(ByVal field As String) As String
        ' Throws PrimaveraDatabaseMissingFieldException from the parent for an unknown header. An
        ' index past the end of a short data row raises IndexOutOfRangeException.
        Getvalue = fields(parent.getFieldForHeader(field))
    End Function
    Public Sub SetData(ByVal datarow As String())
        ' Keeps the passed array itself, so the row sees any later changes the caller makes to it.
        fields = datarow
    End Sub

End Class
