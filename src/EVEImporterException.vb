''' <summary>
''' Base class used to model exceptions that may occur while importing a project into an EVEngine
''' compliant file.
''' </summary>
<Serializable()> Public MustInherit Class EveImporterException
    Inherits Exception

    ''' <summary>
    ''' Leaves the message to the default supplied by Exception.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(message As String)
        MyBase.New(message)
    End Sub

    ''' <summary>
    ''' Keeps the underlying failure as InnerException so the original cause stays visible.
    ''' </summary>
    Public Sub New(message As String, innerException As Exception)
        MyBase.New(message, innerException)
    End Sub

    ''' <summary>
    ''' Rebuilds an instance from serialized data. It is protected, so only deserialization and
    ''' subclasses use it.
    ''' </summary>
    Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub

End Class
''' <summary>
''' Exception used to signal that a user supplied input (usually a schedule or project file) is invalid and should not be 
''' inmported into the engine.
''' </summary>
Public Class EVEImporterInvalidDataException
    Inherits EveImporterException

    Public Sub New()
    End Sub

    Public Sub New(message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(message As String, innerException As Exception)
        MyBase.New(message, innerException)
    End Sub

    ''' <summary>
    ''' Chains to the base so the fields saved by Exception are restored.
    ''' </summary>
    Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub
End Class
''' <summary>
''' Exception used to signal that an error occurred in the importer and the import should be aborted. A non- EveImporterException may occur if
''' a a bug in the EVE Engine occurs. This Exception is intented for gracefull termination of the importer (usually a result of programmer error).
''' </summary>
Public Class EVEImporterErrorException
    Inherits EveImporterException

    Public Sub New()
    End Sub

    Public Sub New(message As String)
        MyBase.New(message)
    End Sub

    ''' <summary>
    ''' Wrap the failure that made the import abort so it is not lost.
    ''' </summary>
    Public Sub New(message As String, innerException As Exception)
        MyBase.New(message, innerException)
    End Sub

    Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub

End Class
