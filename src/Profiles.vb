''' <summary>
''' Manipulates the collection of profiles used in the EVEngine calculations
''' </summary>
''' <remarks>The properties of this class load profiles from the Windows Registry or save profiles to the Windows Registry.
''' Because of the way that the EVEngine is designed, it only ever creates one instance of this collection, which is held
''' by the Profiles variable in EVEngine.bas.  Calling code in general does not need to use this object directly.
''' </remarks>
Friend Class Profiles

    '***********************************************************************************************************************
    '*** The following section contains the "interface" of this class, that is the various properties and methods that the
    '*** rest of the EVEngine uses - the rest of the class is relatively "private" and should ONLY be used (and can ONLY be 
    '*** used) from this interface.
    '***********************************************************************************************************************


    ''' <summary>
    ''' Gets reads and saves profiles
    ''' </summary>
    ''' <param name="profileName">The short name of the profile</param>
    ''' <returns>The profile requested</returns>
    ''' <remarks></remarks>
    Default Public ReadOnly Property GetProfile(ByVal profileName As String) As profile
        Get
            ' loadprofile returns Nothing for a name that is neither builtin nor listed as custom,
            ' so this property turns that into an exception.
            Dim result As profile
            ' Calling ourselves to ensure common code is used
            result = loadprofile(profileName)
            'Return the result 
            If result Is Nothing Then
                Throw New System.ApplicationException("Invalid profile name passed to Profiles.GetProfile")
            End If
            Return result
        End Get
    End Property

    ''' <summary>
    ''' Reads the name of a profile
    ''' </summary>
    ''' <param name="profileid">The fixed name of the profile</param>
    ''' <returns>The long name of the profile</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property profileName(ByVal profileid As String) As String
        Get
            ' Goes through GetProfile, so an unknown id throws rather than returning an empty
            ' name.
            Return GetProfile(profileid).Name
        End Get
    End Property

    ''' <summary>
    ''' Builds "id~Name" entries joined by "!", builtins first in this fixed order and then custom
    ''' profiles in stored order, e.g. "flat~Flat!firstday~First Day!...". Ids come out lower case.
    ''' </summary>
    Public ReadOnly Property profileNames() As String
        Get
            Dim result As String
            Dim customProfiles As System.Collections.Specialized.StringCollection

            Dim customProfileId As String
            ' The hard coded builtin profiles
            result = EntryForProfileList("flat") & "!" & _
                     EntryForProfileList("firstDay") & "!" & _
                     EntryForProfileList("lastDay") & "!" & _
                     EntryForProfileList("front") & "!" & _
                     EntryForProfileList("dpeak") & "!" & _
                     EntryForProfileList("epeak") & "!" & _
                     EntryForProfileList("lpeak") & "!" & _
                     EntryForProfileList("bell") & "!" & _
                     EntryForProfileList("turtle")
            ' Names come back lower case and trimmed from loadProfileNames.
            customProfiles = loadProfileNames()
            For Each customProfileId In customProfiles
                result = result & "!" & EntryForProfileList(customProfileId)
            Next
            Return result
        End Get
    End Property

    ''' <summary>
    ''' Tests if a profile exists as either a builtin or user profile
    ''' </summary>
    ''' <param name="Name">Fixed name of the profile</param>
    ''' <returns>Whether the profile exists</returns>
    ''' <remarks></remarks>
    Public Function profileExists(ByVal Name As String) As Boolean
        ' True for builtin and custom names alike, since loadprofile checks the builtins first.
        Return Not (loadprofile(Name) Is Nothing)
    End Function
    ''' <summary>
    ''' Tests if a profile exists as a user profile.  Does not find builtin profiles
    ''' </summary>
    ''' <param name="Name">Fixed name of the profile</param>
    ''' <returns>Whether the profile exists</returns>
    ''' <remarks></remarks>
    Private Function isValidCustomProfile(ByVal Name As String) As Boolean

        Dim profileList As String = ""
        Dim profileNames As System.Collections.Specialized.StringCollection

        profileNames = loadProfileNames()

        ' The stored list is held in lower case, so the name is lowered and trimmed before the
        ' comparison.
        If profileNames.Contains(LCase(Trim(Name))) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Deletes a profile
    ''' </summary>
    ''' <param name="myprofileid">Fixed name of the profile</param>
    ''' <remarks></remarks>
    Public Sub deleteProfile(ByRef myprofileid As profile)
        ' Builtin, First Day and Last Day types are all rejected; only ProfileUser may be deleted.
        If Not myprofileid.getProfileType = profile.ProfileType.ProfileUser Then
            Throw New System.ApplicationException("Tried to delete a builtin profile")
        End If

        If Not profileExists(myprofileid.shortName) Then
            Throw New System.ApplicationException("Tried to delete a non existant profile")
        End If

        Dim profileNames As System.Collections.Specialized.StringCollection
        profileNames = loadProfileNames()
        ' Removal is by exact text, and names in the stored list are lower case.
        profileNames.Remove(LCase(Trim(myprofileid.shortName)))
        ' The whole list is rewritten, not just the removed entry.
        saveprofilenames(profileNames)

        ' A profile occupies eleven settings: its long name plus ten values, _0 to _9.
        DeleteSetting("EVEngine", "Profiles", myprofileid.shortName & "_name")
        DeleteSetting("EVEngine", "Profiles", myprofileid.shortName & "_0")
        DeleteSetting("EVEngine", "Profiles", myprofileid.shortName & "_1")
        DeleteSetting("EVEngine", "Profiles", myprofileid.shortName & "_2")
        DeleteSetting("EVEngine", "Profiles", myprofileid.shortName & "_3")
        DeleteSetting("EVEngine", "Profiles", myprofileid.shortName & "_4")
        DeleteSetting("EVEngine", "Profiles", myprofileid.shortName & "_5")
        DeleteSetting("EVEngine", "Profiles", myprofileid.shortName & "_6")
        DeleteSetting("EVEngine", "Profiles", myprofileid.shortName & "_7")
        DeleteSetting("EVEngine", "Profiles", myprofileid.shortName & "_8")
        DeleteSetting("EVEngine", "Profiles", myprofileid.shortName & "_9")

    End Sub

    ''' <summary>
    ''' Saves a profile
    ''' </summary>
    ''' <param name="newprofile">New values for the profile</param>
    ''' <remarks></remarks>
    Public Sub saveProfile(ByVal newprofile As profile)

        ' Check we are allowed to save this one
        If Not newprofile.getProfileType = profile.ProfileType.ProfileUser Then
            ' Builtin profiles are built in code by loadprofile and have no settings to overwrite.
            Throw New System.ApplicationException("Attempt to save a builtin profile")
        End If

        If newprofile.Name = "" Or newprofile.shortName = "" Then
            Throw New System.ApplicationException("Attempt to save a profile with no name")
        End If

        ' A name not yet listed is appended to the stored list so loadProfileNames will find it.
        If Not profileExists(newprofile.shortName) Then
            'This is a new profile - add it to the list 
            Dim profileNames As System.Collections.Specialized.StringCollection
            profileNames = loadProfileNames()
            profileNames.Add(newprofile.shortName)
            saveprofilenames(profileNames)
        End If

        Dim profileid As String
        ' Setting keys use the trimmed, lower-case id, e.g. "MyProf " gives "myprof_name" and
        ' "myprof_0".
        profileid = Trim(LCase(newprofile.shortName))

        SaveSetting("EVEngine", "Profiles", profileid & "_name", newprofile.Name)

        ' The ten values are stored as separate keys, one per index 0 to 9.
        SaveSetting("EVEngine", "Profiles", profileid & "_0", newprofile(0))
        SaveSetting("EVEngine", "Profiles", profileid & "_1", newprofile(1))
        SaveSetting("EVEngine", "Profiles", profileid & "_2", newprofile(2))
        SaveSetting("EVEngine", "Profiles", profileid & "_3", newprofile(3))
        SaveSetting("EVEngine", "Profiles", profileid & "_4", newprofile(4))
        SaveSetting("EVEngine", "Profiles", profileid & "_5", newprofile(5))
        SaveSetting("EVEngine", "Profiles", profileid & "_6", newprofile(6))
        SaveSetting("EVEngine", "Profiles", profileid & "_7", newprofile(7))
        SaveSetting("EVEngine", "Profiles", profileid & "_8", newprofile(8))
        SaveSetting("EVEngine", "Profiles", profileid & "_9", newprofile(9))

    End Sub

    '***********************************************************************************************************************
    '*** This section contains the ACTUAL code of the Profiles Class
    '***********************************************************************************************************************
    Private Function loadProfileNames() As System.Collections.Specialized.StringCollection
        ' Splits the "!"-separated ProfileList setting, e.g. "abc!de" gives "abc" and "de". A
        ' missing or blank setting gives an empty collection.
        Dim result As New System.Collections.Specialized.StringCollection
        Dim profileList As String = ""
        Dim thisChar As Integer
        Dim thisProfileName As String

        ' The whole list is lowered and trimmed once here, so every name comes out lower case.
        profileList = LCase(Trim(GetSetting("EVEngine", "Profiles", "ProfileList", "")))
        Do While Not profileList = ""
            ' Look for a delimiter
            thisChar = InStr(profileList, "!")
            ' If there isnt one then this is the last name so add it and exit
            If thisChar = 0 Then
                result.Add(profileList)
                profileList = ""
                ' Otherwise strip it off and add to the collection 
            Else
                thisProfileName = LCase(Trim(Left(profileList, thisChar - 1)))
                ' Drops the name and its delimiter; for "ab!cd", thisChar is 3 and the remaining 2
                ' characters are "cd".
                profileList = Right(profileList, Len(profileList) - thisChar)
                result.Add(thisProfileName)
            End If
        Loop

        Return result
    End Function

    ''' <summary>
    ''' Builtin names are matched case-insensitively after trimming, and are tested before the
    ''' custom list, so a custom profile with a builtin name is never loaded.
    ''' </summary>
    Private Function loadprofile(ByVal profileName As String) As profile

        Dim result As profile

        If LCase(Trim(profileName)) = "flat" Then
            ' Each profile holds ten weights; Flat gives every one the same weight.
            result = New profile("flat", "Flat", 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, profile.ProfileType.ProfileBuiltin)
            Return result

        ElseIf LCase(Trim(profileName)) = "firstday" Then
            ' First Day and Last Day carry their own profile types rather than ProfileBuiltin.
            result = New profile("firstDay", "First Day", 100, 0, 0, 0, 0, 0, 0, 0, 0, 0, profile.ProfileType.ProfileFirstDay)
            Return result

        ElseIf LCase(Trim(profileName)) = "lastday" Then
            result = New profile("lastDay", "Last Day", 0, 0, 0, 0, 0, 0, 0, 0, 0, 100, profile.ProfileType.ProfileLastDay)
            Return result


        ElseIf LCase(Trim(profileName)) = "front" Then
            result = New profile("front", "Front Loaded", 100, 100, 100, 75, 75, 50, 50, 25, 15, 10, profile.ProfileType.ProfileBuiltin)
            Return result

        ElseIf LCase(Trim(profileName)) = "front" Then
            result = New profile("front", "Front Loaded", 100, 100, 100, 75, 75, 50, 50, 25, 15, 10, profile.ProfileType.ProfileBuiltin)
            Return result

        ElseIf LCase(Trim(profileName)) = "dpeak" Then
            result = New profile("dpeak", "Double Peak", 25, 50, 100, 50, 25, 25, 50, 100, 50, 25, profile.ProfileType.ProfileBuiltin)
            Return result

        ElseIf LCase(Trim(profileName)) = "epeak" Then
            result = New profile("epeak", "Early Peak", 25, 50, 100, 100, 75, 50, 50, 25, 15, 10, profile.ProfileType.ProfileBuiltin)
            Return result

        ElseIf LCase(Trim(profileName)) = "lpeak" Then
            result = New profile("lpeak", "Late Peak", 10, 15, 25, 50, 50, 75, 100, 100, 50, 25, profile.ProfileType.ProfileBuiltin)
            Return result

        ElseIf LCase(Trim(profileName)) = "bell" Then
            result = New profile("bell", "Bell", 10, 20, 40, 80, 100, 100, 80, 40, 20, 10, profile.ProfileType.ProfileBuiltin)
            Return result

        ElseIf LCase(Trim(profileName)) = "turtle" Then
            result = New profile("turtle", "Turtle", 10, 10, 50, 100, 100, 100, 100, 50, 10, 10, profile.ProfileType.ProfileBuiltin)
            Return result

        Else
            ' Returns Nothing for any name not in the stored list.
            If Not isValidCustomProfile(profileName) Then
                Return Nothing
            End If


            'This is a custom profile (or at least it was when we started operating on it)

            Dim profileid As String
            profileid = LCase(Trim(profileName))

            ' A missing value key reads as -1 and a missing long name as an empty string.
            result = New profile(profileid, _
                GetSetting("EVEngine", "Profiles", profileid & "_name", ""), _
                GetSetting("EVEngine", "Profiles", profileid & "_0", -1), _
                GetSetting("EVEngine", "Profiles", profileid & "_1", -1), _
                GetSetting("EVEngine", "Profiles", profileid & "_2", -1), _
                GetSetting("EVEngine", "Profiles", profileid & "_3", -1), _
                GetSetting("EVEngine", "Profiles", profileid & "_4", -1), _
                GetSetting("EVEngine", "Profiles", profileid & "_5", -1), _
                GetSetting("EVEngine", "Profiles", profileid & "_6", -1), _
                GetSetting("EVEngine", "Profiles", profileid & "_7", -1), _
                GetSetting("EVEngine", "Profiles", profileid & "_8", -1), _
                GetSetting("EVEngine", "Profiles", profileid & "_9", -1), profile.ProfileType.ProfileUser)

            Return result
        End If
    End Function


    ''' <summary>
    ''' Joins the names with "!" and drops the trailing delimiter, e.g. "a","b" gives "a!b!" and
    ''' then "a!b". With an empty collection the list is saved as an empty string.
    ''' </summary>
    Private Sub saveprofilenames(ByVal profileCollection As System.Collections.Specialized.StringCollection)
        Dim name As String
        Dim profilelist As String = ""
        For Each name In profileCollection
            profilelist = profilelist & name & "!"
        Next
        If profilelist <> "" Then profilelist = Left(profilelist, Len(profilelist) - 1)
        SaveSetting("EVEngine", "Profiles", "ProfileList", profilelist)
    End Sub

    Private Function EntryForProfileList(ByVal profileid As String) As String
        ' For "firstDay" this gives "firstday~First Day". An unknown id throws through
        ' profileName.
        EntryForProfileList = LCase(Trim(profileid)) & "~" & profileName(profileid)
    End Function

End Class
