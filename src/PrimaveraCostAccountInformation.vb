''' <summary>
''' Holds one cost account. Setting parentid marks that a parent ID exists. The code property
''' prefixes each ancestor's code with dots, so "B" under "A" reads "A.B". A parentCA chain that
''' loops back on itself would recurse without end.
''' </summary>
Public Class PrimaveraCostAccountInformation
    Public id As Long
    Private myCode As String
    Public description As String
    Private myParentID As Long
    Private hasParentID As Boolean = False
    Public parentCA As PrimaveraCostAccountInformation = Nothing

    Public ReadOnly Property hasPArentTask As Boolean
        Get
            Return hasParentID
        End Get
    End Property

    Public Property parentid As Long
        Get
            Return myParentID
        End Get
        Set(value As Long)
            myParentID = value
            hasParentID = True
        End Set
    End Property

    Public Property code As String
        Get
            If parentCA Is Nothing Then Return myCode
            Return parentCA.code & "." & myCode
        End Get
        Set(value As String)
            myCode = value
        End Set
    End Property
End Class
