''' <summary>
''' Base collection for lists kept as worksheet rows, plus a shared registry that init fills with
''' one loaded collection per CAfieldType. init must run before CAContainerFactory, and cleanCache
''' drops the registry. Each collection reads its sheet once: row 2 is the project-wide entry, row 3
''' is the unspecified entry stored under "~*~", and later rows up to the first blank cell in column
''' 1 are named entries. getCADetails looks up a name, and when it is missing, createNewCA appends
''' it as a new sheet row so later reads find it.
''' </summary>
Friend Class OBSCollection
    Protected CAs As System.Collections.Generic.Dictionary(Of String, OBSInfo)
    Protected LastCARow As Integer
    Protected CASheet As Microsoft.Office.Interop.Excel.Worksheet
    Protected ByProjectCA As OBSInfo
    Protected myOptions As CalculationOptions

    ''' <summary>
    ''' Shared by all instances and rebuilt by each init call; CA and CAResource point at the same
    ''' instance.
    ''' </summary>
    Protected Shared OBSContainerCache As System.Collections.Generic.Dictionary(Of CAfieldType, OBSCollection)

    Public Sub New()
        ' Keys compare ignoring case in the current culture, so "ca1" and "CA1" are the same entry
        ' and loadCACollection reports the second as a duplicate.
        CAs = New System.Collections.Generic.Dictionary(Of String, OBSInfo)(StringComparer.CurrentCultureIgnoreCase)
    End Sub

    Public Shared Function init(ByVal myfile As evefile, ByVal options As CalculationOptions) As ErrorList
        Dim a As OBSCollection
        Dim errors As New ErrorList

        ' A fresh registry is made each time; if a load fails without continueOnError, init
        ' returns with only the earlier types registered.
        OBSContainerCache = New System.Collections.Generic.Dictionary(Of CAfieldType, OBSCollection)

        ' The CA and CAResource field types share one CACollection, so a name added through either
        ' is seen by both.
        a = New CACollection
        errors.AddErrorList(a.loadCACollection(myfile, options))
        If errors.HasErrors And Not options.continueOnError Then Return errors
        OBSContainerCache.Add(CAfieldType.CA, a)
        OBSContainerCache.Add(CAfieldType.CAResource, a)

        a = New OBSCollection
        errors.AddErrorList(a.loadCACollection(myfile, options))
        If errors.HasErrors And Not options.continueOnError Then Return errors
        OBSContainerCache.Add(CAfieldType.OBS, a)

        a = New ResourceCollection
        errors.AddErrorList(a.loadCACollection(myfile, options))
        If errors.HasErrors And Not options.continueOnError Then Return errors
        OBSContainerCache.Add(CAfieldType.Resource, a)

        a = New StageCollection
        errors.AddErrorList(a.loadCACollection(myfile, options))
        If errors.HasErrors And Not options.continueOnError Then Return errors
        OBSContainerCache.Add(CAfieldType.Stage, a)

        a = New AreaCollection
        errors.AddErrorList(a.loadCACollection(myfile, options))
        If errors.HasErrors And Not options.continueOnError Then Return errors
        OBSContainerCache.Add(CAfieldType.Area, a)

        a = New User1Collection
        errors.AddErrorList(a.loadCACollection(myfile, options))
        If errors.HasErrors And Not options.continueOnError Then Return errors
        OBSContainerCache.Add(CAfieldType.User1, a)

        a = New User2Collection
        errors.AddErrorList(a.loadCACollection(myfile, options))
        If errors.HasErrors And Not options.continueOnError Then Return errors
        OBSContainerCache.Add(CAfieldType.User2, a)

        a = New ProjectCollection
        errors.AddErrorList(a.loadCACollection(myfile, options))
        If errors.HasErrors And Not options.continueOnError Then Return errors
        OBSContainerCache.Add(CAfieldType.Project, a)

        a = New MilestoneCollection
        errors.AddErrorList(a.loadCACollection(myfile, options))
        If errors.HasErrors And Not options.continueOnError Then Return errors
        OBSContainerCache.Add(CAfieldType.Milestone, a)

        Return errors

    End Function
    ''' <summary>
    ''' After this, CAContainerFactory fails until init runs again, because the registry is Nothing.
    ''' </summary>
    Public Shared Sub cleanCache()
        OBSContainerCache = Nothing
    End Sub

    ''' <summary>
    ''' Returns the collection registered for the type, or Nothing for a type init did not register.
    ''' </summary>
    Public Shared Function CAContainerFactory(ByVal FieldType As CAfieldType) As OBSCollection
        If OBSContainerCache.ContainsKey(FieldType) Then
            Return OBSContainerCache(FieldType)
        End If
        Return Nothing
    End Function

    Protected Overridable Function loadCACollection(ByRef efile As evefile, ByVal options As CalculationOptions) As ErrorList
        Dim kk As OBSInfo
        Dim errors As New ErrorList
        myOptions = options

        If efile.OBSDataSheet Is Nothing Then
            efile.CreateOBSSheet()
        End If

        CASheet = efile.OBSDataSheet

        ' Row 2 is kept apart in ByProjectCA and, in this base version, is not added to CAs.
        ByProjectCA = New OBSInfo
        ' A missing default name is written to the sheet before the row is loaded, so the workbook
        ' itself is changed.
        If CASheet.Cells(2, 1).Value Is Nothing Then
            CASheet.Cells(2, 1).Value = "Project Wide"
            CASheet.Columns.AutoFit()
        End If
        errors.AddErrorList(ByProjectCA.LoadData(CASheet, 2, options))
        If errors.HasErrors And Not options.continueOnError Then Return errors

        If CASheet.Cells(3, 1).Value Is Nothing Then
            CASheet.Cells(3, 1).Value = "Unspecified"
            CASheet.Columns.AutoFit()
        End If

        kk = New OBSInfo
        errors.AddErrorList(kk.LoadData(CASheet, 3, options))
        If errors.HasErrors And Not options.continueOnError Then Return errors
        ' Whatever name row 3 carries, it is stored under "~*~", the key getCADetails maps a blank
        ' name to.
        kk.CA = "~*~"
        CAs.Add(kk.CA, kk)

        LastCARow = 4
        ' With rows 4 to 6 filled, the loop exits at 7 and the step back leaves LastCARow at 6, so
        ' createNewCA writes to row 7.
        Do While CASheet.Cells(LastCARow, 1).Value IsNot Nothing
            kk = New OBSInfo
            errors.AddErrorList(kk.LoadData(CASheet, LastCARow, options))
            If errors.HasErrors And Not options.continueOnError Then Return errors
            If CAs.ContainsKey(kk.CA) Then
                errors.AddError(New EVEError("There are duplicate entries on the OBS sheet", EVEError.ErrorLevel.FatalError, CASheet, LastCARow, 1))
                If errors.HasErrors And Not options.continueOnError Then Return errors
            Else
                CAs.Add(kk.CA, kk)
            End If
            LastCARow += 1
        Loop
        LastCARow -= 1
        Return errors
    End Function

    ''' <summary>
    ''' Returns the existing entry if the name is known; otherwise the trimmed name is written with
    ''' addApostrophe in the next row and read back through OBSInfo.LoadData, whose errors are not
    ''' checked here.
    ''' </summary>
    Public Overridable Function createNewCA(ByRef CA As String) As OBSInfo
        If CA = "" Then
            Throw New ApplicationException("Attempt to create an unspecified CA in CACollection.createNewCA")
        End If
        If CAs.ContainsKey(CA) Then Return getCADetails(CA)

        LastCARow += 1


        CASheet.Cells(LastCARow, 1).Value = addApostrophe(Trim$(CA))

        Dim ki As New OBSInfo
        ki.LoadData(CASheet, LastCARow, myOptions)
        CAs.Add(ki.CA, ki)

        Return ki

    End Function

    ''' <summary>
    ''' A blank name maps to the "~*~" entry; the On Error block turns a failed dictionary lookup
    ''' into a call to createNewCA, so an unknown name is added to the sheet rather than reported.
    ''' </summary>
    Public Overridable Function getCADetails(ByVal CA As String) As OBSInfo
        If CA = "" Then
            CA = "~*~"
        End If
        On Error Resume Next
        getCADetails = CAs.Item(Trim(CA))
        If Err.Number Then
            On Error GoTo 0
            getCADetails = createNewCA(CA)
        End If
        On Error GoTo 0
    End Function
    ''' <summary>
    ''' Column 28 of the Control4 sheet is where OBSInfo reads and writes the checked flag.
    ''' </summary>
    Public Overridable Function getControlSheetCheckedCol() As Integer
        Return 28
    End Function
    Public Overridable Function getControlSheetPositionCol() As Integer
        Return 28
    End Function

    Public Function getByProjectDetails() As OBSInfo
        Return ByProjectCA
    End Function
    ''' <summary>
    ''' Gives the CA of each entry in CAs, including the "~*~" one; the project-wide row appears
    ''' only when a subclass has added it to CAs.
    ''' </summary>
    Public Function getCAList() As List(Of String)
        Dim val As New List(Of String)
        Dim caAi As CAInfo
        For Each caAi In CAs.Values
            val.Add(caAi.CA)
        Next
        Return val
    End Function

    ''' <summary>
    ''' The unspecified entry comes first with a blank value, labelled by its description or
    ''' "Unspecified", and every other entry follows in dictionary order; the array is sized for all
    ''' entries and cut to the number filled.
    ''' </summary>
    Public Overridable Function GetTwoItemList() As TwoItemList()
        Dim i As Integer = 0
        Dim vals As TwoItemList()
        Dim caAi As OBSInfo

        ReDim vals(CAs.Count - 1)
        Dim text As String = CAs.Item("~*~").description
        If text = "" Then
            text = "Unspecified"
        End If
        Dim siU As New CAtwoItemList(text, "")
        siU.UnspecifiedAsBlank = True
        vals(i) = siU
        i = i + 1
        For Each caAi In CAs.Values
            If caAi.CA = "" Or caAi.CA = "~*~" Then

            Else
                siU = New CAtwoItemList(caAi.description, caAi.CA)
                siU.UnspecifiedAsBlank = True
                vals(i) = siU
                i = i + 1
            End If
        Next
        ReDim Preserve vals(i - 1)
        Return vals
    End Function
End Class
