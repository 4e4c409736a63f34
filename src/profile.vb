' Holds a ten-slot integer profile with a running total, so each slot can be read as a share of
' the whole, along with a name, a short name and a type. Slot writes go through the default
' indexer, which keeps the total in step, and the full constructor sets all ten values through it.
Option Explicit On
Imports System.math
Imports Microsoft.VisualBasic
Friend Class profile
#Region "Private Fields"
    Private ProfileValues(9) As Integer
    Private ProfileTotal As Integer
    Private myname As String = ""
    Private myshortname As String = ""
    Private myType As ProfileType
#End Region
#Region "Public Properties"
    ''' <summary>
    ''' Position must be 0 to 9, the array bounds. The setter adds only the change, so writing 5
    ''' over 3 raises the total by 2 without re-summing.
    ''' </summary>
    Default Public Property ProfileValue(ByVal Position As Integer) As Integer
        Get
            Return ProfileValues(Position)
        End Get
        Set(ByVal Value As Integer)
            'Change the Total Value
            ProfileTotal = ProfileTotal + (Value - ProfileValues(Position))
            ProfileValues(Position) = Value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return myname
        End Get
        Set(ByVal Value As String)
            ' Rejects empty names and any containing ~ or !; the exception is thrown before
            ' assignment, so the old name is kept.
            If InStr(Value, "~") <> 0 Or InStr(Value, "!") <> 0 Or Value = "" Then
                Throw New ApplicationException("Invalid Character in Profile Name")
            End If
            myname = Value
        End Set
    End Property

    Public Property shortName() As String
        Get
            Return myshortname
        End Get
        Set(ByVal Value As String)
            ' Trims and lowercases before the check, so "  ABC " is stored as "abc" and a
            ' blank-only value counts as empty.
            Value = LCase(Trim(Value))
            If InStr(Value, "~") <> 0 Or InStr(Value, "!") <> 0 Or Value = "" Then
                Throw New ApplicationException("Invalid Character in Profile Name")
            End If
            myshortname = Value
        End Set
    End Property

    Public ReadOnly Property ProfileFraction(ByVal position As Integer) As Double
        Get
            ' With a zero total, every one of the ten slots reports 0.1, an even split that still
            ' sums to 1.
            If ProfileTotal = 0 Then
                Return 0.1 'Avoid divide by Zero
            Else
                Return ProfileValues(position) / ProfileTotal
            End If
        End Get
    End Property
    Public ReadOnly Property getProfileType() As ProfileType
        Get
            Return myType
        End Get
    End Property

#End Region

#Region "Public Enum"
    Public Enum ProfileType
        ProfileBuiltin = 0
        ProfileUser = 1
        ProfileFirstDay = 2
        ProfileLastDay = 3
    End Enum
#End Region

#Region "Public Methods"
    Public Sub New()
        Dim j As Integer
        For j = 0 To 9
            ProfileValues(j) = 0
        Next j
        ProfileTotal = 0
        myType = ProfileType.ProfileUser
    End Sub
    ''' <summary>
    ''' Assigns the fields directly, bypassing the setter checks and the short-name lowercasing.
    ''' </summary>
    Public Sub New(ByVal Name As String, ByVal ShortName As String)
        Me.New()
        myname = Name
        myshortname = ShortName
    End Sub
    ''' <summary>
    ''' ShortName comes before Name here, the reverse of the two-argument constructor it chains to.
    ''' </summary>
    Public Sub New(ByVal ShortName As String, ByVal Name As String, ByVal value0 As Integer, ByVal value1 As Integer, ByVal value2 As Integer, ByVal value3 As Integer, ByVal value4 As Integer, ByVal value5 As Integer, ByVal value6 As Integer, ByVal value7 As Integer, ByVal value8 As Integer, ByVal value9 As Integer, ByVal ProfType As ProfileType)
        Me.New(Name, ShortName)
        Me(0) = value0
        Me(1) = value1
        Me(2) = value2
        Me(3) = value3
        Me(4) = value4
        Me(5) = value5
        Me(6) = value6
        Me(7) = value7
        Me(8) = value8
        Me(9) = value9
        myType = ProfType
    End Sub
#End Region
End Class
