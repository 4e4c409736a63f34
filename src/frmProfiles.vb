''' <summary>
''' A Windows Forms dialog for browsing, adding and editing profiles, each made of ten non-negative
''' integer values plus a short name and a description. Load attaches validateTextBoxes to the ten
''' value boxes, fills the list from the delimited string returned by Profiles.profileNames, and
''' selects the first entry, which fetches that profile and shows it through populateForm. Edits are
''' written straight into currentProfile, and the changed flag records unsaved values that cmdOkay
''' and the Closing handler check before leaving. cmdAdd swaps in a fresh profile, and cmdSave
''' checks every field before passing currentProfile to Profiles.saveProfile and rebuilding the
''' list.
''' </summary>
Friend Class frmProfiles
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Set when a value box passes validation; cleared by a successful save or by picking a list
  ''' entry.
  ''' </summary>
  Dim changed As Boolean
  ''' <summary>
  ''' True from cmdAdd until the next save or list selection; while set, populateForm and
  ''' recalculateTotals show "N/A" instead of reading the profile.
  ''' </summary>
  Dim newProfile As Boolean

  Dim currentProfile As profile
  Dim previousindex As Integer

  Private Sub populateForm()

    Dim ex As Exception

    Try

      ' The enabled state is recomputed here from the profile's type, so it overrides any
      ' enablefields call made just before populateForm.
      enablefields((currentProfile.getProfileType = profile.ProfileType.ProfileUser))

      If Not newProfile Then
        ' we are not adding a profile so this is an edit or
        ' display of an existing profile
        txtPercent0.Text = currentProfile(0).ToString
        txtPercent1.Text = currentProfile(1).ToString
        txtPercent2.Text = currentProfile(2).ToString
        txtPercent3.Text = currentProfile(3).ToString
        txtPercent4.Text = currentProfile(4).ToString
        txtPercent5.Text = currentProfile(5).ToString
        txtPercent6.Text = currentProfile(6).ToString
        txtPercent7.Text = currentProfile(7).ToString
        txtPercent8.Text = currentProfile(8).ToString
        txtPercent9.Text = currentProfile(9).ToString
      Else
        ' nothing at all has been selected so display an null profile
        ' used when nothing was selected or if a new profile is added
        txtPercent0.Text = "N/A"
        txtPercent1.Text = "N/A"
        txtPercent2.Text = "N/A"
        txtPercent3.Text = "N/A"
        txtPercent4.Text = "N/A"
        txtPercent5.Text = "N/A"
        txtPercent6.Text = "N/A"
        txtPercent7.Text = "N/A"
        txtPercent8.Text = "N/A"
        txtPercent9.Text = "N/A"
      End If

      ' set the profile's name and description info
      txtDescription.Text = currentProfile.Name
      txtShortName.Text = currentProfile.shortName
      recalculateTotals()

    Catch ex

      DisplayException(ex, "in the Profiles form")

      clearCursor()

      ' update the displays
      clearDisplayUpdates()
    End Try

  End Sub

  ''' <summary>
  ''' Format with "0%" multiplies by 100, so a ProfileFraction of 0.25 shows as "25%".
  ''' </summary>
  Sub recalculateTotals()

    If Not newProfile Then
      lblPercent0.Text = Format(currentProfile.ProfileFraction(0), "0%")
      lblPercent1.Text = Format(currentProfile.ProfileFraction(1), "0%")
      lblPercent2.Text = Format(currentProfile.ProfileFraction(2), "0%")
      lblPercent3.Text = Format(currentProfile.ProfileFraction(3), "0%")
      lblPercent4.Text = Format(currentProfile.ProfileFraction(4), "0%")
      lblPercent5.Text = Format(currentProfile.ProfileFraction(5), "0%")
      lblPercent6.Text = Format(currentProfile.ProfileFraction(6), "0%")
      lblPercent7.Text = Format(currentProfile.ProfileFraction(7), "0%")
      lblPercent8.Text = Format(currentProfile.ProfileFraction(8), "0%")
      lblPercent9.Text = Format(currentProfile.ProfileFraction(9), "0%")
    Else
      lblPercent0.Text = "N/A"
      lblPercent1.Text = "N/A"
      lblPercent2.Text = "N/A"
      lblPercent3.Text = "N/A"
      lblPercent4.Text = "N/A"
      lblPercent5.Text = "N/A"
      lblPercent6.Text = "N/A"
      lblPercent7.Text = "N/A"
      lblPercent8.Text = "N/A"
      lblPercent9.Text = "N/A"
    End If

  End Sub

  ''' <summary>
  ''' txtShortName is left out: callers set it themselves, enabling it for new profiles and
  ''' disabling it on selection.
  ''' </summary>
  Private Sub enablefields(ByRef value As Boolean)
    txtDescription.Enabled = value
    txtPercent0.Enabled = value
    txtPercent1.Enabled = value
    txtPercent2.Enabled = value
    txtPercent3.Enabled = value
    txtPercent4.Enabled = value
    txtPercent5.Enabled = value
    txtPercent6.Enabled = value
    txtPercent7.Enabled = value
    txtPercent8.Enabled = value
    txtPercent9.Enabled = value
    cmdSave.Enabled = value
  End Sub

  ''' <summary>
  ''' Each entry in profileNames is separated by "!", and its key and text are separated by "~". For
  ''' example, "A~x!B~y" yields the items "A - x" with key A and "B - y" with key B.
  ''' </summary>
  Private Sub populateList()
    ' build the profile list box

    Dim valueName As String
    Dim value As String
    Dim names As String

    ' Cleared first so that rebuilding after a save does not duplicate entries.
    lstProfiles.Items.Clear()

    ' Get profile list
    Dim p As New Profiles
    names = p.profileNames

    Do Until names = ""
      ' trim off the first entry
      If InStr(names, "!") > 0 Then
        ' With "A~x!B~y", the first "!" is at 4, so value becomes "A~x" and names keeps the last
        ' 7-4 = 3 characters, "B~y".
        value = Strings.Left(names, InStr(1, names, "!") - 1)
        names = Strings.Right(names, Len(names) - InStr(names, Chr(33)))
      Else
        value = names
        names = ""
      End If

      ' parse the rested name and the value from the text in the value string
      valueName = Strings.Left(value, InStr(value, Chr(126)) - 1)
      value = Strings.Right(value, Len(value) - InStr(1, value, Chr(126)))

      ' add the retrieved items to the list boxes
      lstProfiles.Items.Add(New CAtwoItemList(valueName & " - " & value, valueName, True, False))

    Loop


  End Sub

  ''' <summary>
  ''' Setting e.Cancel keeps focus in the box. Numeric text that is not a whole number is rounded by
  ''' CInt rather than rejected.
  ''' </summary>
  Private Sub validateTextBoxes(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    Dim itemNumber As Integer
    Dim thisControl As TextBox
    Dim percentValue As Integer

    thisControl = CType(sender, TextBox)

    If Not IsNumeric(thisControl.Text) Then
      e.Cancel = True
      Exit Sub
    Else
      percentValue = CInt(thisControl.Text)
    End If

    If percentValue < 0 Then
      e.Cancel = True
      Exit Sub
    End If

    ' The slot is the last character of the control name, so this handler only fits boxes named
    ' txtPercent0 to txtPercent9.
    itemNumber = CInt(Strings.Right(thisControl.Name, 1))
    currentProfile(itemNumber) = percentValue
    changed = True
    recalculateTotals()

  End Sub

  ''' <summary>
  ''' Text that is empty or contains a delimiter is not copied into the profile. The warning leaves
  ''' the text in place, and cmdSave checks it again.
  ''' </summary>
  Private Sub txtShortName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtShortName.TextChanged


    If txtShortName.Text = "" Then Exit Sub

    If (InStr(txtShortName.Text, Chr(33)) <> 0) Or (InStr(txtShortName.Text, Chr(126)) <> 0) Then
      MsgBox("Profiles cannot contain ! or ~.")
      Exit Sub
    End If

    currentProfile.shortName = txtShortName.Text

  End Sub

  Private Sub txtDescription_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescription.TextChanged

    If txtDescription.Text = "" Then Exit Sub

    If (InStr(txtDescription.Text, Chr(33)) <> 0) Or (InStr(txtDescription.Text, Chr(126)) <> 0) Then
      MsgBox("Profiles cannot contain ! or ~.")
      Exit Sub
    End If

    currentProfile.Name = txtDescription.Text

  End Sub

  Private Sub cmdOkay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOkay.Click

    ' look to see if we have changed the profile and prompt to save first
    If changed Then
      ' Message boxes in this form are wrapped in preForm and postForm, and postForm is called on
      ' both branches.
      preForm()
      If MsgBox("Lose unsaved changes?", vbYesNo) = vbNo Then
        postForm()
        Exit Sub
      End If
      postForm()
    End If

    DialogResult = System.Windows.Forms.DialogResult.OK

  End Sub

  Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click

    ' Clearing the selection raises SelectedIndexChanged with index -1, which exits early, so the
    ' old profile stays current until the next lines replace it.
    lstProfiles.ClearSelected()

    newProfile = True

    enablefields(True)

    ' Only a new profile gets an editable short name, because selecting an existing one locks it.
    txtShortName.Enabled = True

    currentProfile = New profile

    populateForm()

  End Sub

  Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

    Dim profilex As Profiles
    Try

      ' newProfile is cleared before validation, so it stays false even when the save is rejected
      ' below.
      newProfile = False

      profilex = New Profiles

      ' validate the percentages
      If Not (IsNumeric(txtPercent0.Text) And IsNumeric(txtPercent1.Text) And IsNumeric(txtPercent2.Text) And
              IsNumeric(txtPercent3.Text) And IsNumeric(txtPercent4.Text) And IsNumeric(txtPercent5.Text) And
              IsNumeric(txtPercent6.Text) And IsNumeric(txtPercent7.Text) And IsNumeric(txtPercent8.Text) And
              IsNumeric(txtPercent9.Text)) Then

        preForm()
        MsgBox("Not all profile values are integers")
        postForm()
        Exit Sub
      End If

      ' Text such as 99999999999 passes IsNumeric but overflows CInt, which lands in the Catch.
      If Not ((CInt(txtPercent0.Text) >= 0) And (CInt(txtPercent1.Text) >= 0) And (CInt(txtPercent2.Text) >= 0) And
              (CInt(txtPercent3.Text) >= 0) And (CInt(txtPercent4.Text) >= 0) And (CInt(txtPercent5.Text) >= 0) And
              (CInt(txtPercent6.Text) >= 0) And (CInt(txtPercent7.Text) >= 0) And (CInt(txtPercent8.Text) >= 0) And
              (CInt(txtPercent9.Text) >= 0)) Then
        preForm()
        MsgBox("Profile values are not allowed to be negative")
        postForm()
        Exit Sub
      End If

      If Trim(txtShortName.Text) = "" Then
        preForm()
        MsgBox("You need to supply a profile name")
        postForm()
        Exit Sub
      End If

      If Trim(txtDescription.Text) = "" Then
        preForm()
        MsgBox("You need to supply a profile Description")
        postForm()
        Exit Sub
      End If

      If (InStr(txtShortName.Text, Chr(33)) <> 0) Or (InStr(txtShortName.Text, Chr(126)) <> 0) Or
         (InStr(txtDescription.Text, Chr(33)) <> 0) Or (InStr(txtDescription.Text, Chr(126)) <> 0) Then
        preForm()
        MsgBox("Profiles cannot contain ! or ~.")
        postForm()
        Exit Sub
      End If

      ' save the profile
      profilex.saveProfile(currentProfile)

      ' repopulate the list
      populateList()

      ' Cleared only after saveProfile and populateList succeed, so the Closing handler can tell
      ' whether the save went through.
      changed = False

    Catch ex As Exception

      DisplayException(ex, "while saving the profile")

    End Try

  End Sub


  Private Sub frmProfiles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    ' add to properly handle cancels
    AddHandler txtPercent0.Validating, AddressOf validateTextBoxes
    AddHandler txtPercent1.Validating, AddressOf validateTextBoxes
    AddHandler txtPercent2.Validating, AddressOf validateTextBoxes
    AddHandler txtPercent3.Validating, AddressOf validateTextBoxes
    AddHandler txtPercent4.Validating, AddressOf validateTextBoxes
    AddHandler txtPercent5.Validating, AddressOf validateTextBoxes
    AddHandler txtPercent6.Validating, AddressOf validateTextBoxes
    AddHandler txtPercent7.Validating, AddressOf validateTextBoxes
    AddHandler txtPercent8.Validating, AddressOf validateTextBoxes
    AddHandler txtPercent9.Validating, AddressOf validateTextBoxes

    ' load the profile list
    Call populateList()

    ' select the first item
    lstProfiles.SelectedIndex = 0

  End Sub

  ''' <summary>
  ''' If the user answers No, the form closes without saving.
  ''' </summary>
  Private Sub frmProfiles_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

    If changed Then

      Dim result As MsgBoxResult = MsgBox("Profile is not saved. Do you want to save canges?", MsgBoxStyle.YesNoCancel)

      If result = MsgBoxResult.Cancel Then
        e.Cancel = True
        Exit Sub
      End If

      If result = MsgBoxResult.Yes Then
        cmdSave_Click(Nothing, Nothing)
        ' A save rejected by validation, or one that failed in the Catch, leaves changed set, so
        ' the close is cancelled.
        If changed Then e.Cancel = True
      End If

    End If

  End Sub

  Private Sub lstProfiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstProfiles.SelectedIndexChanged

    ' use this to select a profile from the list
    If lstProfiles.SelectedIndex < 0 Then Exit Sub

    Dim p As New Profiles

    ' Switching entries discards unsaved edits without prompting.
    changed = False

    ' The key is the valueName stored in the item by populateList.
    currentProfile = p.GetProfile((CType(lstProfiles.SelectedItem, CAtwoItemList).Value))

    newProfile = False
    populateForm()
    txtShortName.Enabled = False

  End Sub
End Class
