''' <summary>
''' Holds small helper types used elsewhere in the program. TwoItemList pairs a description string
''' with a value of any type and shows the description as its text. CAtwoItemList derives from it
''' and builds its display text from the value, the description, or both joined by " - ".
''' MetaDataList keeps a de-duplicated set of metadata field combinations and returns sorted
''' distinct lists of one field or of project names, limited to the combinations a Filters object
''' accepts. NonZeroArray puts an arbitrary lower bound on a zero-based array, grows it in either
''' direction on assignment, and returns fixed early or late values when read outside its range.
''' </summary>
Friend Class TwoItemList
    Protected pDescription As String
    Protected pValue As Object

    ''''''''''''''''
    'Constructors
    ''''''''''''''''
    Public Sub New(ByVal Description As Object, ByVal Value As Object)
        ' A description or value of Nothing is stored as an empty string, so the ToString calls in
        ' this class and in CAtwoItemList work on freshly constructed items.
        If Description Is Nothing Then
            pDescription = ""
        Else
            pDescription = Description.toString
        End If
        If Value Is Nothing Then
            pValue = ""
        Else
            pValue = Value
        End If
    End Sub


    ''''''''''''''''
    'Constructors
    ''''''''''''''''
    Public Sub New(ByVal Description As Object, ByVal Value As Object, ByVal DisplayDesc As Boolean, ByVal DisplayVal As Boolean)
        ' The two display flags are not stored here. CAtwoItemList's matching constructor sets
        ' them itself after it calls the two-argument base constructor.
        If Description Is Nothing Then
            pDescription = ""
        Else
            pDescription = Description.toString
        End If
        If Value Is Nothing Then
            pValue = ""
        Else
            pValue = Value
        End If
    End Sub


    ''''''''''''''''''''''''''
    'Calculation Properties
    ''''''''''''''''''''''''''
    Public Property Description() As String
        Get
            Return pDescription
        End Get
        Set(ByVal value As String)
            pDescription = value.ToString
        End Set
    End Property

    Public Property Value() As Object
        Get
            Return pValue
        End Get
        Set(ByVal value As Object)
            pValue = value
        End Set
    End Property

    ''' <summary>
    ''' Display goes through the overridable ToString, so for a CAtwoItemList it shows the value and
    ''' description formatting rather than the bare description.
    ''' </summary>
    Public ReadOnly Property Display() As Object
        Get
            Return Me.ToString
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return pDescription.ToString
    End Function
    ''' <summary>
    ''' Width is the character length of the current display text, so for a CAtwoItemList it also
    ''' counts the value and the separator.
    ''' </summary>
    Public ReadOnly Property Width() As String
        Get
            Return Len(Me.ToString)
        End Get
    End Property
End Class

Friend Class CAtwoItemList
    Inherits TwoItemList
    ''' <summary>
    ''' Both flags default to true, so an item built with the two-argument constructor shows both
    ''' the value and the description.
    ''' </summary>
    Public DisplayValue As Boolean = True
    Public DisplayDescription As Boolean = True
    ''' <summary>
    ''' When this is set, a blank value counts as unspecified and ToString falls back to the bare
    ''' description. Otherwise the marker "~*~" plays that role.
    ''' </summary>
    Public UnspecifiedAsBlank As Boolean


    ''''''''''''''''
    'Constructors
    ''''''''''''''''
    Public Sub New(ByVal Description As Object, ByVal Value As Object)

        MyBase.new(Description, Value)

    End Sub

    Public Sub New(ByVal Description As Object, ByVal Value As Object, ByVal DisplayDesc As Boolean, ByVal DisplayVal As Boolean)

        MyBase.new(Description, Value)
        DisplayValue = DisplayVal
        DisplayDescription = DisplayDesc
    End Sub
    Public Overrides Function ToString() As String
        Dim myString As String = ""
        ' Example: value "12" and description "Alpha" with both flags true give "12 - Alpha". With
        ' DisplayValue false the result is "Alpha", and with DisplayDescription false it is "12".
        ' An unspecified value skips the flags entirely.
        If pValue.ToString = UnspecifiedString() Then
            Return pDescription.ToString
        End If
        If DisplayValue Then myString = pValue
        ' The separator is added only when text is already present and a description will follow,
        ' so an empty value or description never leaves a dangling " - ".
        If DisplayDescription And myString <> "" And pDescription <> "" Then myString += " - "
        If DisplayDescription Then myString += pDescription.ToString
        Return myString
    End Function
    Private Function UnspecifiedString() As String
        If UnspecifiedAsBlank Then Return ""
        Return "~*~"
    End Function
End Class

Friend Class MetaDataList
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Each entry is a distinct combination, because addMetadata drops any combination that
    ''' MetaDataCombination.Equals matches to one already stored.
    ''' </summary>
    Private CombinationList As New List(Of MetaDataCombination)
    Public Sub addMetadata(ByVal Project As String, ByVal ca As String, ByVal obs As String, ByVal resource As String, ByVal stage As String, ByVal area As String, ByVal user1 As String, ByVal user2 As String, ByVal milestone As String, ByVal wbs As String, ByVal EndDate As Date, ByVal LateEndDate As Date)
        Dim cmnt As New MetaDataCombination
        With cmnt
            .Project = Project : .CA = ca : .OBS = obs : .Resource = resource : .Stage = stage : .area = area : .User1 = user1 : .User2 = user2 : .milestone = milestone : .WBS = wbs
            .EndDate = EndDate : .LateEndDate = LateEndDate
        End With
        ' Text fields are matched case-insensitively with surrounding spaces ignored, and both
        ' dates must match exactly. The spelling added first is the one kept. Exists scans the
        ' whole list on every add.
        If Not CombinationList.Exists(Function(c As MetaDataCombination) cmnt.Equals(c, cmnt)) Then CombinationList.Add(cmnt)
    End Sub

    ''' <summary>
    ''' Returns the sorted distinct values of ListField over the accepted combinations. When the
    ''' listed field is also the grouping field, each value first goes through the options' rollup,
    ''' so several raw values can collapse into one entry.
    ''' </summary>
    Public Function GetList(ByVal myFilter As Filters, ByVal ListField As CAfieldType, ByVal options As CalculationOptions, ByVal GroupingField As CAfieldType) As List(Of String)
        Dim theList As New List(Of String)
        Dim value As String
        For Each cmnt As MetaDataCombination In CombinationList
            If ListField = GroupingField Then
                value = cmnt.RolledupGrouping(options.rollup, GroupingField)
            Else
                value = cmnt.SelectedFieldValue(ListField)
            End If

            ' The value is computed before the filter test but kept only when the filter includes
            ' the combination. GroupingField and options are passed to the filter as well.
            If myFilter.FilterIncludes(cmnt.Project, cmnt.WBS, cmnt.CA, cmnt.OBS, cmnt.Resource, cmnt.Stage, cmnt.Area, cmnt.User1, cmnt.User2, cmnt.EndDate, cmnt.LateEndDate, GroupingField, options) Then
                ' List.Contains compares strings exactly, so values that differ only in case or
                ' spacing are listed separately.
                If Not theList.Contains(value) Then theList.Add(value)
            End If
        Next
        theList.Sort()
        Return theList
    End Function

    ''' <summary>
    ''' Applies the same filtering as GetList but lists project names, with no rollup applied.
    ''' </summary>
    Public Function GetProjectGrouping(ByVal myFilter As Filters, ByVal options As CalculationOptions, ByVal GroupingField As CAfieldType) As List(Of String)
        Dim theList As New List(Of String)
        For Each cmnt As MetaDataCombination In CombinationList
            If myFilter.FilterIncludes(cmnt.Project, cmnt.WBS, cmnt.CA, cmnt.OBS, cmnt.Resource, cmnt.Stage, cmnt.Area, cmnt.User1, cmnt.User2, cmnt.EndDate, cmnt.LateEndDate, GroupingField, options) Then
                If Not theList.Contains(cmnt.Project) Then theList.Add(cmnt.Project)
            End If
        Next
        theList.Sort()
        Return theList
    End Function
    ''' <summary>
    ''' Holds one row of metadata. It also acts as its own IEqualityComparer, so Equals compares its
    ''' two arguments and ignores the instance it is called on.
    ''' </summary>
    Private Class MetaDataCombination
        Implements IEqualityComparer
        Public Sub New()

        End Sub
        Public Project As String
        Public CA As String
        Public OBS As String
        Public Resource As String
        Public Stage As String
        Public Area As String
        Public User1 As String
        Public User2 As String
        Public milestone As String
        Public WBS As String
        Public EndDate As Date
        Public LateEndDate As Date

        Public Overloads Function Equals(ByVal x As Object, ByVal y As Object) As Boolean Implements System.Collections.IEqualityComparer.Equals
            ' Any argument that is not a MetaDataCombination, including Nothing, compares unequal.
            If TypeOf x Is MetaDataCombination Then
                If TypeOf y Is MetaDataCombination Then

                Else
                    Return False
                End If


            Else
                Return False
            End If
            Dim firstItem As MetaDataCombination = x
            Dim secondItem As MetaDataCombination = y
            Return LCase(Trim(firstItem.Project)) = LCase(Trim(secondItem.Project)) And LCase(Trim(firstItem.CA)) = LCase(Trim(secondItem.CA)) And LCase(Trim(firstItem.OBS)) = LCase(Trim(secondItem.OBS)) And LCase(Trim(firstItem.Resource)) = LCase(Trim(secondItem.Resource)) And LCase(Trim(firstItem.Stage)) = LCase(Trim(secondItem.Stage)) And LCase(Trim(firstItem.area)) = LCase(Trim(secondItem.area)) And LCase(Trim(firstItem.User1)) = LCase(Trim(secondItem.User1)) And LCase(Trim(firstItem.User2)) = LCase(Trim(secondItem.User2)) And LCase(Trim(firstItem.milestone)) = LCase(Trim(secondItem.milestone)) And LCase(Trim(firstItem.WBS)) = LCase(Trim(secondItem.WBS)) _
             And firstItem.EndDate = secondItem.EndDate And firstItem.LateEndDate = secondItem.LateEndDate
        End Function

        ''' <summary>
        ''' Hashes one lowercased, trimmed key string built from the same fields that Equals
        ''' compares, so items that Equals treats as equal get the same hash.
        ''' </summary>
        Public Overloads Function GetHashCode(ByVal obj As Object) As Integer Implements System.Collections.IEqualityComparer.GetHashCode
            Dim o As MetaDataCombination = DirectCast(obj, MetaDataCombination)
            Return (LCase(Trim(o.Project)) & "~" & LCase(Trim(o.CA)) & "~" & LCase(Trim(o.OBS)) & "~" & LCase(Trim(o.Resource)) & "~" & LCase(Trim(o.Stage)) & "~" & LCase(Trim(o.Area)) & "~" & LCase(Trim(o.User1)) & "~" & LCase(Trim(o.User2)) & LCase(Trim(o.milestone)) & LCase(Trim(o.WBS)) & o.EndDate.ToString & o.LateEndDate.ToString).GetHashCode
        End Function
        Public Function RolledupGrouping(ByVal rollup As CARollUp, ByVal [field] As CAfieldType) As String
            Return rollup.Rollup(SelectedFieldValue([field]))
        End Function
        Public Function SelectedFieldValue(ByVal [field] As CAfieldType) As String
            Select Case [field]
                Case CAfieldType.Project : Return Project
                Case CAfieldType.CA : Return CA
                Case CAfieldType.OBS : Return OBS
                Case CAfieldType.Resource : Return Resource
                Case CAfieldType.Stage : Return Stage
                Case CAfieldType.Area : Return area
                Case CAfieldType.User1 : Return User1
                Case CAfieldType.User2 : Return User2
                Case CAfieldType.Milestone : Return milestone
                ' CAResource joins the two fields with a hyphen, so CA "C1" with Resource "R2"
                ' gives "C1-R2".
                Case CAfieldType.CAResource : Return CA & "-" & Resource
                ' Any other field type falls back to the CA value.
                Case Else : Return CA
            End Select
        End Function
    End Class
End Class


Friend Class NonZeroArray(Of t)

    ''' <summary>
    ''' MinimumIndex is the logical index held in ArrayValue(0), so logical index i is stored at
    ''' ArrayValue(i - MinimumIndex).
    ''' </summary>
    Private MinimumIndex As Integer
    Private ArrayValue() As t
    Private lowvalue, highvalue As t
    ''' <summary>
    ''' Shifts every logical index by offset without moving any data. For example, LBound 5 with
    ''' offset 3 becomes 8, and UBound rises by 3 too.
    ''' </summary>
    Public Sub AdjsutIndex(ByVal offset As Integer)

        MinimumIndex += offset
    End Sub

    Public ReadOnly Property UBound() As Integer
        Get
            ' Before any assignment the range is empty, so UBound sits one below LBound.
            If ArrayValue Is Nothing Then Return MinimumIndex - 1
            ' Example: with MinimumIndex 3 and slots 0 to 4, the last logical index is 7.
            Return Information.UBound(ArrayValue) + MinimumIndex

        End Get
    End Property

    Public ReadOnly Property LBound() As Integer
        Get
            Return MinimumIndex
        End Get
    End Property

    Default Public Property index(ByVal offset As Integer) As t
        Get
            ' Reading before any assignment yields the type's default value, not EarlyValue or
            ' LateValue.
            If ArrayValue Is Nothing Then Return Nothing
            ' A read below the filled range returns EarlyValue and a read above it returns
            ' LateValue, instead of throwing.
            If offset < MinimumIndex Then Return lowvalue
            If offset > Information.UBound(ArrayValue) + MinimumIndex Then Return highvalue
            Return ArrayValue(offset - MinimumIndex)

        End Get
        Set(ByVal value As t)


            ' The first assignment creates a single slot and anchors the lower bound at that
            ' index, then falls through to the final store.
            If ArrayValue Is Nothing Then ReDim ArrayValue(0) : MinimumIndex = offset

            ' Grows downward by diff slots and moves existing items up by diff, working from the
            ' end so nothing is overwritten before it is copied. Example: with LBound 5 and UBound
            ' 7, assigning index 3 gives diff 2. Items move from slots 0-2 to slots 2-4, and slots
            ' 0-1 are left cleared.
            If offset < MinimumIndex Then
                Dim diff As Integer = MinimumIndex - offset
                ReDim Preserve ArrayValue(Information.UBound(ArrayValue) + diff)
                For deletion As Integer = Information.UBound(ArrayValue) - diff To 0 Step -1
                    ArrayValue(deletion + diff) = ArrayValue(deletion)
                    ArrayValue(deletion) = Nothing

                Next
                MinimumIndex = offset


            ElseIf offset > Information.UBound(ArrayValue) + MinimumIndex Then
                ' Grows upward by appending slots only, and skipped indexes keep the default
                ' value. Example: with LBound 3 and UBound 5, assigning 8 gives diff 3.
                Dim diff As Integer = offset - (Information.UBound(ArrayValue) + MinimumIndex)

                ReDim Preserve ArrayValue(Information.UBound(ArrayValue) + diff)
            End If

            ArrayValue(offset - MinimumIndex) = value

        End Set
    End Property


    ''' <summary>
    ''' Item is a named alias for the default indexer.
    ''' </summary>
    Public Property Item(ByVal offset As Integer) As t
        Get
            Return index(offset)
        End Get
        Set(ByVal value As t)
            index(offset) = value
        End Set
    End Property

    ''' <summary>
    ''' EarlyValue can only be set. It is what reads below LBound return, while LateValue serves
    ''' reads above UBound.
    ''' </summary>
    Public WriteOnly Property EarlyValue() As t
        Set(ByVal value As t)
            lowvalue = value
        End Set
    End Property

    Public WriteOnly Property LateValue() As t
        Set(ByVal value As t)
            highvalue = value
        End Set
    End Property
End Class
