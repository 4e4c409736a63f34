''' <summary>
''' Signals that a requested field is absent from a props map or a var index; the constructors
''' follow the standard exception pattern, the protected one serving deserialization.
''' </summary>
<Serializable()> _
Friend Class MPPFieldNotFoundException
    Inherits System.Exception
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
