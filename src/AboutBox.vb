Public Class AboutBox

    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AppName.Text = Me.AppName.Text & " Standard"

        Dim myAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim v As Version = myAssembly.GetName().Version

        lblVersion.Text = "Version: 2015 R2c  (" & CStr(8) & "." & CStr(2) & "." & CStr(3) & ")"
        lblBuild.Text = "Build: " & CStr(v.Build) & "." & CStr(v.Revision) & " Date: " & GetAssemblyDateAndTime(v)

        Dim attribute As System.Reflection.AssemblyCopyrightAttribute = CType(myAssembly.GetCustomAttributes(GetType(System.Reflection.AssemblyCopyrightAttribute), False)(0), System.Reflection.AssemblyCopyrightAttribute)
        lblCopyright.Text = attribute.Copyright

        Me.lblCustomerID.Text = SecurityCodes.GetLicenseName
        Me.lblLicenseCode.Text = SecurityCodes.GetLicenseCode

        ' The expiry comes back untyped: a Date is shown formatted, the string "-" shows Never,
        ' and False blanks the license labels and shows a not-licensed message instead of the
        ' code.
        Dim x = SecurityCodes.GetLicenseExpiry

        If TypeOf x Is Date Then
            Me.lblExpiry.Text = FormatDate(CType(x, Date))

        ElseIf TypeOf x Is String Then

            If CStr(x) = "-" Then
                Me.lblExpiry.Text = "Never"
            End If


        ElseIf TypeOf x Is Boolean Then

            If Not CBool(x) Then
                Me.lblLicenseCode.Text = "Not licensed, or invalid license."
                Me.lblExpiry.Text = ""
                Me.lblCustomerID.Text = ""

                Exit Sub
            End If

        End If

    End Sub

End Class
