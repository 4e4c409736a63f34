''' <summary>
''' Holds the report filter: up to two field filters, primary and secondary, each with a field, a
''' match type and text, plus project, WBS and critical-path float filters. Text setters keep a
''' trimmed lowercase copy for matching and a trimmed original for display, and an empty text or
''' negative float limit turns that filter off. FilterIncludes tests one record against every active
''' filter, passing field matches to CheckFilter. The query functions tell callers whether the
''' current filter is absent or limited to an exact match on one field, and FilterString renders a
''' readable summary.
''' </summary>
Friend Class Filters

    Public Sub New()

    End Sub


    Private _primaryFilterField As CAfieldType = CAfieldType.CA
    Private _primaryFilterType As CAFilter = CAFilter.Equal
    Private _primaryFilterText As String = ""
    Private _PrimaryFilterTextOrig As String = ""
    Private _SecondaryFilterField As CAfieldType = CAfieldType.OBS
    Private _SecondaryFilterType As CAFilter = CAFilter.Equal
    Private _SecondaryFilterText As String = ""
    Private _SecondaryFiltertextOrig As String = ""
    Private _ProjectFilter As String = ""
    Private _ProjectFilterOrig As String = ""
    ''' <summary>
    ''' -1 means no critical-path filter; 0 or more is the largest allowed gap in days between end
    ''' and late end.
    ''' </summary>
    Private _CriticalPathFilter As Integer = -1
    Private _WBSFilter As String = ""
    Private _WBSFilterOrig As String = ""


    Public Property PrimaryFilterField() As CAfieldType
        Set(ByVal value As CAfieldType)
            _primaryFilterField = value
        End Set
        Get
            Return _primaryFilterField
        End Get
    End Property

    Public Property PrimaryFilterType() As CAFilter
        Set(ByVal value As CAFilter)
            _primaryFilterType = value
        End Set
        Get
            Return _primaryFilterType
        End Get
    End Property

    Public Property PrimaryFilterText() As String
        Set(ByVal value As String)
            ' Matching uses the lowercase copy while the getter returns the original, so filtering
            ' ignores case but displays keep the typed case.
            _primaryFilterText = LCase(Trim(value))
            _PrimaryFilterTextOrig = Trim(value)
        End Set
        Get
            Return _PrimaryFilterTextOrig
        End Get
    End Property


    Public Property SecondaryFilterField() As CAfieldType
        Set(ByVal value As CAfieldType)
            _SecondaryFilterField = value
        End Set
        Get
            Return _SecondaryFilterField
        End Get
    End Property

    Public Property SecondaryFiltertype() As CAFilter
        Set(ByVal value As CAFilter)
            _SecondaryFilterType = value
        End Set
        Get
            Return _SecondaryFilterType
        End Get

    End Property

    Public Property SecondaryFilterText() As String
        Set(ByVal value As String)
            _SecondaryFilterText = LCase(Trim(value))
            _SecondaryFiltertextOrig = Trim(value)
        End Set
        Get
            Return _SecondaryFiltertextOrig
        End Get
    End Property

    Public Property ProjectFilter() As String
        Set(ByVal value As String)
            _ProjectFilter = LCase(Trim(value))
            _ProjectFilterOrig = Trim(value)
        End Set
        Get
            Return _ProjectFilterOrig
        End Get
    End Property

    Public Property WBSfilter() As String
        Set(ByVal value As String)
            _WBSFilter = LCase(Trim(value))
            _WBSFilterOrig = Trim(value)
        End Set
        Get
            Return _WBSFilterOrig
        End Get
    End Property

    Public Property CriticalPathFilter() As Integer
        Set(ByVal value As Integer)
            _CriticalPathFilter = value
        End Set
        Get
            Return _CriticalPathFilter
        End Get
    End Property


    ''' <summary>
    ''' Only the two field filters and the critical-path filter count here; WBS and project filters
    ''' do not stop it returning True.
    ''' </summary>
    Public Function CanPreserveHeirachy() As Boolean
        If _primaryFilterText = "" And _SecondaryFilterText = "" And _CriticalPathFilter < 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function HasFilter() As Boolean
        If _primaryFilterText = "" And _SecondaryFilterText = "" And _CriticalPathFilter < 0 And _WBSFilter = "" And _ProjectFilter = "" Then
            Return False
        Else
            Return True
        End If
    End Function


    ''' <summary>
    ''' True only without WBS or critical-path filters and when each active field filter is an Equal
    ''' match on CA. And binds tighter than Or, so the second test reads as (primary on another
    ''' field and active) or (secondary on another field and active).
    ''' </summary>
    Public Function CanDoHistorical() As Boolean
        If _WBSFilter <> "" Or _CriticalPathFilter >= 0 Then Return False 'If we have a WBSFilter or CP filter we can't do historical
        If _primaryFilterField <> CAfieldType.CA And _primaryFilterText <> "" Or _SecondaryFilterField <> CAfieldType.CA And _SecondaryFilterText <> "" Then Return False 'we have a filter on a field other than CA
        If _primaryFilterField = CAfieldType.CA And _primaryFilterText <> "" And _primaryFilterType <> CAFilter.Equal Then Return False
        If _SecondaryFilterField = CAfieldType.CA And _SecondaryFilterText <> "" And _SecondaryFilterType <> CAFilter.Equal Then Return False
        Return True
    End Function

   Public Function CanDoOnlyByfield(ByVal FilterField As CAfieldType) As Boolean

        If _WBSFilter <> "" Or _CriticalPathFilter >= 0 Then Return False 'If we have a WBSFilter or CP filter we can't do historical
        If _primaryFilterField <> FilterField And _primaryFilterText <> "" Or _SecondaryFilterField <> FilterField And _SecondaryFilterText <> "" Then Return False 'we have a filter - is it on a field we'ren't grouping on?
        ' Exactly one field filter must be active: both set, or neither set, gives False. For
        ' example a primary Resource Equal filter with an empty secondary gives True for Resource
        ' and False for OBS.
        If (_primaryFilterText <> "" And _SecondaryFilterText <> "") Or ((_primaryFilterText = "") And (_SecondaryFilterText = "")) Then Return False

        If _primaryFilterField = FilterField And _primaryFilterText <> "" And _primaryFilterType <> CAFilter.Equal Then Return False
        If _SecondaryFilterField = FilterField And _SecondaryFilterText <> "" And _SecondaryFilterType <> CAFilter.Equal Then Return False
        Return True

    End Function

    Public Function haveFilterForField(ByVal filterfield As CAfieldType) As Boolean
        ' Only active Equal filters count, since only those name one exact value.
        If _primaryFilterField = filterfield And _primaryFilterType = CAFilter.Equal And _primaryFilterText <> "" Then Return True
        If _SecondaryFilterField = filterfield And _SecondaryFilterType = CAFilter.Equal And _SecondaryFilterText <> "" Then Return True
        Return False
    End Function

    ' Given a field we assume there is an exact match. Given CA1 is selected, if the filter is on OBS and CA1 we'll return the CA1 qty
    Public Function GetStringForField(ByVal filterField As CAfieldType) As String
        If haveFilterForField(filterField) = False Then Throw New Exception("Unable to extract filter string")
        If _primaryFilterText <> "" And _primaryFilterField = filterField And _primaryFilterType = CAFilter.Equal Then Return _primaryFilterText
        If _SecondaryFilterText <> "" And _SecondaryFilterField = filterField And _SecondaryFilterType = CAFilter.Equal Then Return _SecondaryFilterText
        Throw New Exception("Unable to extract filter string")

    End Function


    ''' <summary>
    ''' Runs the critical-path, WBS, project, primary and secondary checks in that order and returns
    ''' False at the first one that fails; inactive filters are skipped.
    ''' </summary>
    Public Function FilterIncludes(ByVal project As String, ByVal wbs As String, ByVal CA As String, ByVal OBS As String, ByVal Resource As String, ByVal Stage As String, ByVal Area As String, ByVal User1 As String, ByVal User2 As String, ByVal endDate As Date, ByVal LateEndDate As Date, ByVal Rollupfield As CAfieldType, ByVal options As CalculationOptions) As Boolean


        If _CriticalPathFilter >= 0 Then
            ' With a limit of 0, a task ending on day 10 with a late end on day 12 gives a gap of
            ' 2 and is excluded.
            If DateDiff(DateInterval.Day, endDate, LateEndDate) > _CriticalPathFilter Then Return False
        End If

        If _WBSFilter <> "" Then
            ' Keeps the WBS itself and its descendants: filter 1.2 keeps 1.2 and 1.2.3 but not
            ' 1.20, because the prefix test requires the following dot.
            If LCase(wbs) <> _WBSFilter And InStr(1, LCase(wbs), _WBSFilter + ".") <> 1 Then Return False
        End If
        If _ProjectFilter <> "" Then
            ' Project must match exactly, ignoring case.
            If _ProjectFilter <> LCase(project) Then Return False
        End If
        If _primaryFilterText <> "" Then
            If CheckFilter(_primaryFilterField, _primaryFilterType, _primaryFilterText, CA, OBS, Resource, Stage, Area, User1, User2, Rollupfield, options.rollup) = False Then Return False
        End If

        If _SecondaryFilterText <> "" Then
            If CheckFilter(_SecondaryFilterField, _SecondaryFilterType, _SecondaryFilterText, CA, OBS, Resource, Stage, Area, User1, User2, Rollupfield, options.rollup) = False Then Return False
        End If


        Return True

    End Function

    Private Function CheckFilter(ByVal FilterField As CAfieldType, ByVal filterType As CAFilter, ByVal FilterText As String, ByVal CA As String, ByVal OBS As String, ByVal Resource As String, ByVal Stage As String, ByVal Area As String, ByVal User1 As String, ByVal User2 As String, ByVal Rollupfield As CAfieldType, ByVal Rollup As CARollUp) As Boolean

        ' The marker becomes an empty pattern, so Contains matches any value and Equal matches
        ' only an empty source.
        If FilterText = "~*~" Then FilterText = "" ' if we transform the text - that means it's multi select

        Dim Source As String
        Select Case FilterField
            Case CAfieldType.CA
                Source = CA
            Case CAfieldType.OBS
                Source = OBS
            Case CAfieldType.Resource
                Source = Resource
            Case CAfieldType.CAResource
                ' CA "C1" with resource "R2" gives "C1-R2".
                Source = CA & "-" & Resource
            Case CAfieldType.Stage
                Source = Stage
            Case CAfieldType.Area
                Source = Area
            Case CAfieldType.User1
                Source = User1
            Case CAfieldType.User2
                Source = User2
            Case Else : Throw New Exception("Invalid Filter Field")
        End Select


        ' When the filter field is also the rollup field, the filter text is compared with the
        ' value returned by Rollup.Rollup rather than the raw one.
        If Rollupfield = FilterField Then
            Source = Rollup.Rollup(Source)
        End If

        ' The stored filter text is already lowercase, so lowering the source makes every
        ' comparison ignore case.
        Source = LCase(Source)

        ' For pattern types each hyphen becomes [-], a one-character list matching a literal
        ' hyphen in Like: "x-y-z" becomes "x[-]y[-]z" and "-a" becomes "[-]a". Equal and NotEqual
        ' compare the text unchanged. Other Like wildcards in the text still act as wildcards.
        If filterType = CAFilter.BeginsWith Or filterType = CAFilter.EndsWith Or filterType = CAFilter.Contains Or filterType = CAFilter.NotContain Then
            Dim startPos As Integer = 1
            startPos = InStr(startPos, FilterText, "-")

            Dim ns = ""
            While startPos > 0
                If startPos = 1 Then
                    ns = ns + "[-]"
                Else
                    ns = ns + Left(FilterText, startPos - 1) + "[-]"
                End If
                ' Drops everything up to and including the hyphen just handled, so the search
                ' restarts at position 1 of the remainder.
                FilterText = Right(FilterText, Len(FilterText) - startPos)
                startPos = InStr(1, FilterText, "-")
            End While
            FilterText = ns + FilterText
        End If


        Select Case filterType
            Case CAFilter.Equal
                If (Source = FilterText) Then Return True
            Case CAFilter.NotEqual
                If (Source <> FilterText) Then Return True
            Case CAFilter.Contains
                If (Source) Like ("*" + FilterText + "*") Then Return True
            Case CAFilter.NotContain
                If Not ((Source) Like ("*" + FilterText + "*")) Then Return True
            Case CAFilter.BeginsWith
                If (Source) Like (FilterText + "*") Then Return True
            Case CAFilter.EndsWith
                If (Source) Like ("*" + FilterText) Then Return True
        End Select


        ' Reached when the chosen test fails or the type matches no case.
        Return False

    End Function


    ''' <summary>
    ''' Joins the active parts with ", " through AddSpace, using the original-case text; the project
    ''' filter is not included. For a float limit of 3 the last part reads "Tasks on the Critical
    ''' Path (Float &lt;= 3)".
    ''' </summary>
    Public Function FilterString(ByVal calc As Calculation) As String

        Dim retString As String = ""

        If _primaryFilterText <> "" Then
            retString += SelectibleFilterString(_primaryFilterField, _primaryFilterType, _PrimaryFilterTextOrig, calc)
        End If

        If _SecondaryFilterText <> "" Then

            retString = AddSpace(retString)

            retString += SelectibleFilterString(_SecondaryFilterField, _SecondaryFilterType, _SecondaryFiltertextOrig, calc)

        End If


        If _WBSFilter <> "" Then
            retString = AddSpace(retString)
            retString += _WBSFilterOrig
        End If

        If _CriticalPathFilter >= 0 Then
            retString = AddSpace(retString)
            If _CriticalPathFilter = 0 Then
                retString += "Tasks on the Critical Path"
            Else
                retString += "Tasks on the Critical Path (Float <= " & _CriticalPathFilter & ")"
            End If
        End If

        Return retString

    End Function

    Private Function AddSpace(ByVal OrigString As String) As String
        If OrigString = "" Then Return OrigString
        Return OrigString + ", "

    End Function

    ''' <summary>
    ''' Builds the field name, a phrase for the match type and the text. For Equal and NotEqual,
    ''' when a Calculation is given, it looks the text up through OBSCollection.CAContainerFactory
    ''' and getCADetails and appends " - " and the description when that description is not empty.
    ''' </summary>
    Private Function SelectibleFilterString(ByVal FilterField As CAfieldType, ByVal FilterType As CAFilter, ByVal FilterText As String, ByVal Calc As Calculation) As String
        Dim retString As String = ""
        Dim showDescription As Boolean = False

        If FilterText = "" Then Return ""


        Dim fieldstr As String = getGroupingfieldName(FilterField)

        Select Case FilterType
            Case CAFilter.Equal
                fieldstr += " Equals "
                showDescription = True
            Case CAFilter.NotEqual
                fieldstr += " Does Not Equal "
                showDescription = True
            Case CAFilter.BeginsWith : fieldstr += " Begins With "
            Case CAFilter.EndsWith : fieldstr += " Ends With "
            Case CAFilter.Contains : fieldstr += " Contains "
            Case CAFilter.NotContain : fieldstr += " Does Not Contain "
        End Select

        fieldstr += FilterText

        If Not Calc Is Nothing And showDescription Then

            Dim obs As OBSCollection = OBSCollection.CAContainerFactory(FilterField)

            Dim admin As OBSInfo = obs.getCADetails(FilterText)

            If admin.description <> "" Then fieldstr += " - " + admin.description

        End If

        retString += fieldstr

        Return retString
    End Function

End Class
