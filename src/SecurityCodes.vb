Imports Microsoft.Win32
''' <summary>
''' Reads, checks and stores a registration kept in the registry under the current user or the local
''' machine. A registration counts as valid when its code equals the lowercase hex MD5 of a string
''' built from a product string, the licensee and the expiry, tried against three product strings in
''' turn. getCodes returns the first valid key's data, with the expiry turned into "-" for never, a
''' Date, or False when nothing valid exists. The public query functions and the expiry warning all
''' build on that result. saveRegKeys writes only codes that pass the same check, and
''' CheckAndGetKeys opens the code-entry dialog when the stored registration has expired or is
''' missing.
''' </summary>
Module SecurityCodes
    Private Const EVE8_0productString As String = "fa90c9ff1fc4ff826fa420c5e8499f2f-eve-lite-8.0"
    Private Const EVE7_1productString As String = "8bae0b25e0132fd83eaf87a0d4c7c58d-eve-lite-7.1"
    Private Const EVE6_0productString As String = "3a66e692cb5fe4fe6b071c5dc106fc17-eve-lite-6.0"
    Private Const EVERegSecuritySection As String = "Software\Obravex\EVE\LiteRegistration"
    Const regCode As String = "RegistrationCode"
    Const regDate As String = "ExpiryDate"
    Const regLicencee As String = "LicenceeCode"
    ''' <summary>
    ''' Each character becomes one byte through Asc, so characters outside the single-byte code page
    ''' do not map one-to-one. An empty p gives a zero-length array, which is then hashed as empty
    ''' input.
    ''' </summary>
    Function MD5(ByRef p As String) As String
        Dim md5Provider As System.Security.Cryptography.MD5CryptoServiceProvider = New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim bytePS(0) As Byte
        Dim i As Integer
        Dim vlen As Integer
        Dim result() As Byte
        Dim res As String
        Dim temp As String

        vlen = Len(p)
        ReDim bytePS(vlen - 1)

        For i = 0 To vlen - 1
            bytePS(i) = Asc(p.Chars(i))
        Next i

        result = md5Provider.ComputeHash(bytePS)

        res = ""
        For i = 1 To result.Length()
            temp = LCase(Hex(result(i - 1)))
            ' Hex drops leading zeros, for example byte 10 gives "a", which is padded to "0a" so
            ' the result is always 32 digits.
            If (temp.Length() = 1) Then temp = "0" + temp
            res = res + temp
        Next

        MD5 = res
    End Function

    ''' <summary>
    ''' The expiry Date is treated as valid for the whole of that day because one day is added
    ''' before comparing with Now. For example, an expiry of 5 March stays licensed until midnight
    ''' at the start of 6 March.
    ''' </summary>
    Function isLicensed() As Object
        Dim expiry As Object = getCodes.expires
        If TypeOf expiry Is String Then
            If CStr(expiry) = "-" Then
                Return True
            Else
                Return False
            End If
        ElseIf TypeOf expiry Is Date Then
            If CDate(expiry).AddDays(1) > Now Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    Function GetLicenseExpiry() As Object
        Return getCodes.expires
    End Function
    Function GetLicenseName() As String
        Return getCodes.Licencee
    End Function
    Function GetLicenseCode() As String
        Return getCodes.key
    End Function

    ''' <summary>
    ''' The current user key wins over the local machine key. Each key is opened once to validate
    ''' and again to read its values.
    ''' </summary>
    Private Function getCodes() As KeyInformation

        Dim vdate As String
        Dim cinf As New KeyInformation
        Dim securityKey As RegistryKey

        If validateRegistry(Registry.CurrentUser.OpenSubKey(EVERegSecuritySection, False)) Then
            securityKey = Registry.CurrentUser.OpenSubKey(EVERegSecuritySection, False)
        ElseIf validateRegistry(Registry.LocalMachine.OpenSubKey(EVERegSecuritySection, False)) Then
            securityKey = Registry.LocalMachine.OpenSubKey(EVERegSecuritySection, False)
        Else
            ' False means there is no valid registration, and callers tell it apart from a Date
            ' and from "-".
            cinf.expires = False ' invalid
            Return cinf
        End If
        cinf.Licencee = CType(securityKey.GetValue(regLicencee), String)
        cinf.key = CType(securityKey.GetValue(regCode), String)
        vdate = CType(securityKey.GetValue(regDate), String)
        If vdate = "never" Then
            cinf.expires = "-"
        ElseIf IsDate(vdate) Then
            cinf.expires = CDate(vdate)
        Else
            cinf.expires = False
        End If
        securityKey.Close()
        Return cinf
    End Function

    Private Function validateRegistry(ByVal securityKey As RegistryKey) As Boolean
        Dim vdate, vcode, vLic As String

        If securityKey Is Nothing Then
            Return False
        End If

        vdate = CType(securityKey.GetValue(regDate), String)
        vLic = CType(securityKey.GetValue(regLicencee), String)
        vcode = CType(securityKey.GetValue(regCode), String)
        Return validate(vdate, vLic, vcode)
    End Function

    ''' <summary>
    ''' Product strings are tried from newest to oldest, and the first match ends the search. The
    ''' ByRef arguments are never modified.
    ''' </summary>
    Private Function validate(ByRef expdate As String, ByRef licencee As String, ByRef code As String) As Boolean
        validate = validateCore(expdate, licencee, code, EVE8_0productString)
        If Not validate Then validate = validateCore(expdate, licencee, code, EVE7_1productString)
        If Not validate Then validate = validateCore(expdate, licencee, code, EVE6_0productString)
    End Function
    Function validateCore(ByRef expdate As String, ByRef licencee As String, ByRef code As String, ByVal productString As String) As Boolean
        Dim _validcode As String
        Dim data As String
        ' The code check ignores case. The expiry must also parse as a date or be "never", or the
        ' registration is rejected even when the hash matches.
        data = productString & ":" & licencee & ":" & expdate & ":unlimited:-:" & productString
        _validcode = MD5(data)
        Return LCase(code) = LCase(_validcode) And (IsDate(expdate) Or expdate = "never")
    End Function

    ''' <summary>
    ''' The values are always written under the current user, and the key is created if missing, so
    ''' a saved code then takes priority over the local machine key in getCodes. An invalid code
    ''' writes nothing.
    ''' </summary>
    Function saveRegKeys(ByRef expdate As String, ByRef licencee As String, ByRef code As String) As Boolean
        'Save the registration details to the registry
        Dim rgk As RegistryKey
        If validate(expdate, licencee, code) Then
            rgk = Registry.CurrentUser.OpenSubKey(EVERegSecuritySection, True)
            If rgk Is Nothing Then
                rgk = Registry.CurrentUser.CreateSubKey(EVERegSecuritySection)
            End If
            rgk.SetValue(regDate, expdate)
            rgk.SetValue(regLicencee, licencee)
            rgk.SetValue(regCode, code)
            rgk.Close()
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' The result is True unless the dialog reports that the user cancelled.
    ''' </summary>
    Function getUserKeys() As Boolean
        Dim fmkey As New frmValidationCode
        preForm()
        fmkey.ShowDialog()
        postForm()
        getUserKeys = Not fmkey.Cancel
    End Function

    ' Check to if the License Expires soon if so print a warning
    Sub WarnOnAproachingExpiry()
        Dim vdate As Date
        Dim Warnings As Integer
        Dim datetmp As Object = getCodes.expires
        If IsDate(datetmp) Then
            vdate = (CDate(datetmp)).AddDays(1)
            ' This counts to the day after expiry. With an expiry of today, vdate is tomorrow and
            ' Warnings is 1, giving the "Tomorrow" message. With an expiry 10 days ahead, Warnings
            ' is 11 and the message shows the following day. Non-date expiries ("-" or False) and
            ' values above 14 show nothing.
            Warnings = DateDiff(DateInterval.Day, Today, vdate)
            Select Case Warnings
                Case Is <= 0
                    MsgBox("This version of EVEngine Standard has expired. Please contact your vendor for a renewal for your licence, or uninstall EVE")
                Case Is <= 1
                    MsgBox("This version of EVE will expire Tomorrow . Please contact your vendor for a renewal for your licence.")
                Case Is <= 14
                    MsgBox("This version of EVE will expire on " & FormatDate(vdate) & " (in " & Warnings & " days). Please contact your vendor for a renewal for your licence.")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The function returns False whenever the stored registration is not already licensed, even if
    ''' the user then enters a valid code, so callers must check again. An expired Date asks the
    ''' user first, while False opens the dialog directly.
    ''' </summary>
    Function CheckAndGetKeys() As Boolean
        If isLicensed() Then Return True
        Dim datetmp As Object = getCodes.expires
        If IsDate(datetmp) Then
            preForm()
            If MsgBox("This version of EVE has expired." & vbCrLf & "Would you like to enter a new registration code?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then getUserKeys()
            postForm()
            Return False
        ElseIf datetmp = False Then
            getUserKeys()
            Return False
        End If
        Return False
    End Function
End Module
