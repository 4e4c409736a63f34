' Lets the user pick an open workbook, load its project data, and edit the details of one CA at a
' time: type, description, commitment and award dates, terms, averages, contractor contact data,
' notes and seven escalation weightings. Choosing a workbook in CboFiles runs a Calculation over
' it, takes its CA collection and fills cboCA. Choosing a CA copies its CAInfo into the controls,
' and save validates the controls and copies them back before calling UpdateData. Edits raise a
' shared changed flag, which the CA switch, file switch, new-CA and OK paths check so the user is
' asked before edits are dropped. The setReal and SetupList flags hold those checks off while
' lists are being filled.
Imports Microsoft.Office.Interop.Excel
Friend Class frmCADetails
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by FieldChanged on any edit and cleared only by a successful save or by loading a CA
    ''' into the controls.
    ''' </summary>
    Private changed As Boolean
    Private currentFile As evefile
    Private myCalc As Calculation
    Public myCAes As CACollection
    Public currentCA As CAInfo

    ''' <summary>
    ''' Gate for CAChanged: False while cboCA is being refilled, so selection events raised during
    ''' the fill neither prompt nor load a CA.
    ''' </summary>
    Private setReal As Boolean

    ''' <summary>
    ''' False until Load finishes, so the first file selection made inside Load skips the
    ''' save-changes check.
    ''' </summary>
    Private SetupList As Boolean

    ''' <summary>
    ''' Read by the caller after the form is shown; True when no usable workbook could be loaded.
    ''' </summary>
    Public Cancel As Boolean

    ''' <summary>
    ''' Taken from the loaded Calculation's first date and used as the starting value whenever a
    ''' commitment or award date is switched on.
    ''' </summary>
    Public defaultdate As Date

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Every edit control marks the form as changed. The weighting boxes get a Leave handler
        ' instead, so their value is checked and the total refreshed only when focus moves away.
        AddHandler txtdescription.TextChanged, AddressOf FieldChanged
        AddHandler Contract.CheckedChanged, AddressOf FieldChanged
        AddHandler PurchseOrder.CheckedChanged, AddressOf FieldChanged
        AddHandler Unknown.CheckedChanged, AddressOf FieldChanged
        AddHandler commitmentLead.TextChanged, AddressOf FieldChanged
        AddHandler txtqtyunit.TextChanged, AddressOf FieldChanged
        AddHandler txttermsBAC.TextChanged, AddressOf FieldChanged
        AddHandler txttermseac.TextChanged, AddressOf FieldChanged
        AddHandler txttermssp.TextChanged, AddressOf FieldChanged
        AddHandler txtcostwork.TextChanged, AddressOf FieldChanged
        AddHandler txtcostQty.TextChanged, AddressOf FieldChanged
        AddHandler txtqtywork.TextChanged, AddressOf FieldChanged
        AddHandler Contractor.TextChanged, AddressOf FieldChanged
        AddHandler Contact.TextChanged, AddressOf FieldChanged
        AddHandler Phone.TextChanged, AddressOf FieldChanged
        AddHandler EMail.TextChanged, AddressOf FieldChanged
        AddHandler Website.TextChanged, AddressOf FieldChanged
        AddHandler Address.TextChanged, AddressOf FieldChanged
        AddHandler txtnotes.TextChanged, AddressOf FieldChanged
        AddHandler commitmentDate.ValueChanged, AddressOf FieldChanged
        AddHandler AwardedDate.ValueChanged, AddressOf FieldChanged
        AddHandler WeightingA.Leave, AddressOf Weighting_Leave
        AddHandler WeightingB.Leave, AddressOf Weighting_Leave
        AddHandler WeightingC.Leave, AddressOf Weighting_Leave
        AddHandler WeightingD.Leave, AddressOf Weighting_Leave
        AddHandler WeightingE.Leave, AddressOf Weighting_Leave
        AddHandler WeightingF.Leave, AddressOf Weighting_Leave
        AddHandler WeightingG.Leave, AddressOf Weighting_Leave
    End Sub

    ''' <summary>
    ''' Checks run in order and the first failure shows a message and exits before anything is
    ''' written, leaving changed True. CAChanged relies on that to tell a failed save from a good
    ''' one.
    ''' </summary>
    Private Sub save()

        ' verify the data
        If Not IsNumeric(commitmentLead.Text) Then
            MsgBox("Commitment Lead needs to be a number")
            Exit Sub
        End If

        If Not IsNumeric(txtcostwork.Text) Then
            MsgBox("Cost per work needs to be a number")
            Exit Sub
        End If
        If Not IsNumeric(txtqtywork.Text) Then
            MsgBox("Quantity per work needs to be a number")
            Exit Sub
        End If

        If Not IsNumeric(txtcostQty.Text) Then
            MsgBox("Cost per Quantity needs to be a number")
            Exit Sub
        End If

        If Not IsNumeric(txttermsBAC.Text) Then
            MsgBox("BAC terms needs to be a number")
            Exit Sub
        End If

        If Not IsNumeric(txttermseac.Text) Then
            MsgBox("EAC terms needs to be a number")
            Exit Sub
        End If

        If Not IsNumeric(txttermssp.Text) Then
            MsgBox("SP terms needs to be a number")
            Exit Sub
        End If

        If Not IsNumeric(txtcostwork.Text) Then
            MsgBox("Cost per work needs to be a number")
            Exit Sub
        End If

        If EnableEscalation.Checked Then
            ' calculateWeightingTotal sums the seven boxes on a 0–100 scale, so 40, 35 and 25 with
            ' the rest blank gives 100 and passes.
            If Not isZero(calculateWeightingTotal - 100) Then
                MsgBox("Weightings must add up to 100%")
                WeightingA.Focus()
                Exit Sub
            End If
        End If

        ' ok, save the data for this CA
        If Contract.Checked Then
            currentCA.CAtype = CAtypeField.Contract
        ElseIf PurchseOrder.Checked Then
            currentCA.CAtype = CAtypeField.PO
        ElseIf Unknown.Checked Then
            currentCA.CAtype = CAtypeField.unspecified
        End If

        currentCA.description = txtdescription.Text

        If committed.Checked Then
            currentCA.haveComitted = True
            ' The date is only stored when the box is checked; an unchecked date picker shows a
            ' blank and its value is ignored.
            currentCA.ComittedDate = commitmentDate.Value
        Else
            currentCA.haveComitted = False
        End If

        If Awarded.Checked Then
            currentCA.haveAwarded = True
            currentCA.AwardedDate = AwardedDate.Value
        Else
            currentCA.haveAwarded = False
        End If

        currentCA.CommitmetLead = commitmentLead.Text
        currentCA.QtyUnits = txtqtyunit.Text
        currentCA.bacterms = txttermsBAC.Text
        currentCA.eacterms = txttermseac.Text
        currentCA.spterms = txttermssp.Text

        currentCA.avgCW = txtcostwork.Text
        currentCA.avgQW = txtqtywork.Text
        currentCA.avgCQ = txtcostQty.Text

        currentCA.Contractor = Contractor.Text
        currentCA.ContactName = Contact.Text
        currentCA.Telephone = Phone.Text
        currentCA.EMail = EMail.Text
        currentCA.website = Website.Text
        currentCA.Address = Address.Text
        currentCA.notes = txtnotes.Text

        currentCA.HaveWeighting = EnableEscalation.Checked
        ' When escalation is off, the existing base date and weightings of the CA are left as they
        ' were. Entered percentages are stored as fractions, so 25 or 25% becomes 0.25.
        If currentCA.HaveWeighting Then
            currentCA.BaseDate = BaseDate.Value
            currentCA.weightings(0) = GetWeighting(WeightingA) / 100
            currentCA.weightings(1) = GetWeighting(WeightingB) / 100
            currentCA.weightings(2) = GetWeighting(WeightingC) / 100
            currentCA.weightings(3) = GetWeighting(WeightingD) / 100
            currentCA.weightings(4) = GetWeighting(WeightingE) / 100
            currentCA.weightings(5) = GetWeighting(WeightingF) / 100
            currentCA.weightings(6) = GetWeighting(WeightingG) / 100
        End If

        ' Pushes the edited CAInfo back through its own UpdateData; the form writes nothing to the
        ' workbook directly.
        currentCA.UpdateData()

        changed = False

    End Sub

    ''' <summary>
    ''' Both TextChanged and SelectedIndexChanged of cboCA lead here, so one selection can run
    ''' CAChanged twice. The second run finds changed False and only reloads the same CA.
    ''' </summary>
    Private Sub cboCA_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCA.TextChanged


        CAChanged()

    End Sub

    Private Sub CAChanged()

        ' Holds off during list filling, which CboFiles_SelectedIndexChanged brackets by clearing
        ' and then setting setReal.
        If Not setReal Then
            Exit Sub
        End If


        If setReal And changed Then
            preForm()
            Dim answer As MsgBoxResult = MsgBox("Do you want to Save changes?", vbYesNo)
            postForm()
            If answer = vbYes Then
                cmdSave_Click(cmdSave, New System.EventArgs)
                ' A failed validation leaves changed True, so the switch is abandoned and the
                ' controls keep the unsaved edits.
                If changed Then
                    Exit Sub
                End If
            End If
        End If

        ' The list item with Value "Unspecified" is looked up under an empty key; any other value,
        ' e.g. "A12", is looked up as is.
        currentCA = myCAes.getCADetails(IIf(CType(cboCA.SelectedItem, CAtwoItemList).Value = "Unspecified", "", CType(cboCA.SelectedItem, CAtwoItemList).Value))

        txtdescription.Text = currentCA.description

        Select Case currentCA.CAtype
            Case CAtypeField.Contract
                Contract.Checked = True
            Case CAtypeField.PO
                PurchseOrder.Checked = True
            Case CAtypeField.unspecified
                Unknown.Checked = True
        End Select

        ' The handler is called explicitly because setting Checked to its current value raises no
        ' CheckedChanged event. The handler resets the date to defaultdate, so the stored date
        ' must be assigned after it.
        If currentCA.haveComitted Then
            committed.Checked = True
            committed_CheckedChanged(Nothing, Nothing)
            commitmentDate.Value = currentCA.ComittedDate
        Else
            committed.Checked = False
            committed_CheckedChanged(Nothing, Nothing)
        End If

        If currentCA.haveAwarded Then
            Awarded.Checked = True
            awarded_CheckedChanged(Nothing, Nothing)
            AwardedDate.Value = currentCA.AwardedDate
        Else
            Awarded.Checked = False
            awarded_CheckedChanged(Nothing, Nothing)
        End If

        commitmentLead.Text = currentCA.CommitmetLead
        txtqtyunit.Text = currentCA.QtyUnits
        txttermsBAC.Text = currentCA.bacterms
        txttermseac.Text = currentCA.eacterms
        txttermssp.Text = currentCA.spterms

        txtcostwork.Text = currentCA.avgCW
        txtcostQty.Text = currentCA.avgCQ
        txtqtywork.Text = currentCA.avgQW

        Contractor.Text = currentCA.Contractor
        Contact.Text = currentCA.ContactName
        Phone.Text = currentCA.Telephone
        EMail.Text = currentCA.EMail
        Website.Text = currentCA.website
        Address.Text = currentCA.Address
        txtnotes.Text = currentCA.notes

        ' Same reasoning as above: if the box already has the wanted state no event fires, so the
        ' handler is called directly to set the enabled state of the escalation controls;
        ' otherwise assigning Checked raises it.
        If EnableEscalation.Checked = currentCA.HaveWeighting Then
            EnableEscalation_CheckedChanged(Nothing, Nothing)
        Else
            EnableEscalation.Checked = currentCA.HaveWeighting
        End If

        If currentCA.HaveWeighting Then
            BaseDate.Value = currentCA.BaseDate
            WeightingA.Text = FormatPercent_Renamed(currentCA.weightings(0))
            WeightingB.Text = FormatPercent_Renamed(currentCA.weightings(1))
            WeightingC.Text = FormatPercent_Renamed(currentCA.weightings(2))
            WeightingD.Text = FormatPercent_Renamed(currentCA.weightings(3))
            WeightingE.Text = FormatPercent_Renamed(currentCA.weightings(4))
            WeightingF.Text = FormatPercent_Renamed(currentCA.weightings(5))
            WeightingG.Text = FormatPercent_Renamed(currentCA.weightings(6))
            UpdateWeightingTotals()
        Else
            ' Placeholder base date shown when the CA has no weighting; save does not read it in
            ' that case.
            BaseDate.Value = New Date(2000, 1, 1)

            WeightingA.Text = ""
            WeightingB.Text = ""
            WeightingC.Text = ""
            WeightingD.Text = ""
            WeightingE.Text = ""
            WeightingF.Text = ""
            WeightingG.Text = ""
            UpdateWeightingTotals()
        End If

        ' The handlers and text assignments above all called FieldChanged, so the flag is cleared
        ' last to show the freshly loaded CA as unchanged.
        changed = False

    End Sub

    Private Sub UpdateWeightingTotals()
        ' The total is on a 0–100 scale, so it is divided by 100 to match the fraction form in
        ' which weightings are passed to FormatPercent_Renamed.
        WeightTotal.Text = FormatPercent_Renamed(calculateWeightingTotal / 100)
    End Sub

    ''' <summary>
    ''' Returns 100 when escalation is off, so the 100% check in save passes and the total shows
    ''' full. Blank or non-numeric boxes count as 0.
    ''' </summary>
    Private Function calculateWeightingTotal() As Double
        If Not EnableEscalation.Checked Then Return 100
        calculateWeightingTotal = 0
        calculateWeightingTotal += GetWeighting(WeightingA)
        calculateWeightingTotal += GetWeighting(WeightingB)
        calculateWeightingTotal += GetWeighting(WeightingC)
        calculateWeightingTotal += GetWeighting(WeightingD)
        calculateWeightingTotal += GetWeighting(WeightingE)
        calculateWeightingTotal += GetWeighting(WeightingF)
        calculateWeightingTotal += GetWeighting(WeightingG)
    End Function

    ''' <summary>
    ''' Trims, then drops one trailing percent sign: " 25% " gives "25"; "25" is returned unchanged.
    ''' </summary>
    Private Function stripPercent(ByVal input As String) As String
        Dim s As String
        s = Trim(input)
        If Strings.Right(s, 1) = "%" Then
            s = Strings.Left(s, Len(s) - 1)
        End If
        stripPercent = s
    End Function

    ''' <summary>
    ''' Non-numeric text reads as 0, e.g. "abc" gives 0 and "12.5%" gives 12.5; the numeric string
    ''' is converted to Double on return.
    ''' </summary>
    Private Function GetWeighting(ByVal input As TextBox) As Double
        Dim data As String = stripPercent(input.Text)
        If Not IsNumeric(data) Then Return 0

        Return (data)
    End Function


    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        save()

    End Sub

    Private Sub Weighting_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim myContract As String

        ' An empty entry is accepted and counts as 0; non-numeric text sends focus back to the box
        ' with its text selected so the user must correct it. The calls on sender are late-bound.
        myContract = CType(sender, TextBox).Text
        myContract = stripPercent(myContract)
        If Trim(myContract) = "" Then
            UpdateWeightingTotals()
            FieldChanged(sender, e)
            Exit Sub
        End If

        If Not IsNumeric(Trim(myContract)) Then
            MsgBox("The weightings must be a number")
            sender.Focus()
            sender.SelectAll()
            Exit Sub
        End If

        UpdateWeightingTotals()

        FieldChanged(sender, e)

    End Sub

    Private Sub FieldChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        changed = True
    End Sub

    Private Sub GetFile()
        currentFile = New evefile
        currentFile.SetupBook(ExcelApp.Workbooks(CboFiles.SelectedItem))
    End Sub

    ''' <summary>
    ''' If the user chooses not to lose changes, resetting DialogResult to None stops the dialog
    ''' from closing on this click.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        If changed Then
            preForm()
            Dim answer As MsgBoxResult = MsgBox("You have unsaved changes." & vbCrLf & vbCrLf & _
                            "Do you want to lose changes?", MsgBoxStyle.YesNo)
            postForm()
            If answer = MsgBoxResult.No Then
                Me.DialogResult = System.Windows.Forms.DialogResult.None
                Exit Sub
            End If
        End If


    End Sub

    Private Sub frmCADetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ActiveBook As String
        Dim tempFile As New evefile
        Dim bookList As String
        Dim positionSeperator As Integer

        Cancel = False

        setReal = False
        SetupList = False

        ' getEVEBooks returns workbook names separated by colons, e.g. "Plan.xlsx:Costs.xlsx". The
        ' loop adds "Plan.xlsx" and keeps the rest; the last name has no colon and is added after
        ' the loop.
        bookList = tempFile.getEVEBooks
        ' With no book open there is no active book to name; the list below is then empty.
        If bookList <> "" Then ActiveBook = LCase(Trim(evefile.GetActiveBookName))

        ' switch to set index to active book
        positionSeperator = InStr(1, bookList, ":")
        Do While positionSeperator > 0
            CboFiles.Items.Add(Strings.Left(bookList, positionSeperator - 1))
            ' Names are matched to the active book trimmed and case-insensitively. Setting
            ' SelectedIndex here raises CboFiles_SelectedIndexChanged, which loads that workbook.
            If LCase(Trim(Strings.Left(bookList, positionSeperator - 1))) = ActiveBook Then
                CboFiles.SelectedIndex = CboFiles.Items.Count - 1
            End If
            bookList = Strings.Right(bookList, Len(bookList) - positionSeperator)
            positionSeperator = InStr(1, bookList, ":")
        Loop
        If Len(bookList) > 0 Then
            CboFiles.Items.Add(bookList)
            If LCase(Trim(bookList)) = ActiveBook Then
                CboFiles.SelectedIndex = CboFiles.Items.Count - 1
            End If
        End If
        If CboFiles.Items.Count = 0 Then
            preForm()
            MsgBox("there are no open files.")
            postForm()
            Cancel = True
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If
        ' When no listed book is the active one, the first is chosen, which also loads it.
        If CboFiles.SelectedIndex = -1 Then
            CboFiles.SelectedIndex = 0
        End If

        SetupList = True

    End Sub

    Private Sub cboCA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCA.SelectedIndexChanged

        CAChanged()

    End Sub

    Private Sub CboFiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboFiles.SelectedIndexChanged
        Dim myOptions As CalculationOptions = New CalculationOptions
        Dim temp As collection
        Dim errors As ErrorList
        Dim saveIndex As Integer

        ' Wait cursor for the load; every exit path after the load calls restoreCursor.
        setCursor(XlMousePointer.xlWait)

        ' Gives the user a chance to save edits to the CA still shown before the new workbook
        ' replaces the CA list.
        If SetupList Then
            cboCA_TextChanged(cboCA, New System.EventArgs)
        End If
        ' Retrieve the data.  If some CAs have been expanded, create a collapse of
        ' of all CAs and make that the default override.
        GetFile()
        myCalc = New Calculation()
        myOptions.Actuals = False
        myOptions.historical = False
        myOptions.silenceRollups = True
        ' Loads with actuals and historical data off and rollup messages silenced; only the CA
        ' collection and first date are used afterwards.
        errors = myCalc.LoadData(currentFile, myOptions, Nothing, False)
        If errors.HasErrors Then
            If CboFiles.Items.Count = 1 Then
                preForm()
                MsgBox("The project in """ & CboFiles.SelectedItem & """ has errors.  Run ""Validate Project Data"" to identify the problem." & vbCrLf & "There are no valid project files open")
                postForm()
                restoreCursor()
                Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Exit Sub
            Else
                preForm()
                MsgBox("The project in """ & CboFiles.SelectedItem & """ has errors.  Run ""Validate Project Data"" to identify the problem." & vbCrLf & "Removing this project form the list of active projects")
                postForm()
                restoreCursor()
                ' The failing workbook is dropped and a neighbour selected, which reloads through
                ' this same handler. With three items and index 2 failing, two remain and index 1
                ' is chosen; with index 0 failing, the new index 0 is chosen.
                saveIndex = CboFiles.SelectedIndex
                CboFiles.Items.RemoveAt(saveIndex)
                If CboFiles.Items.Count = 1 Then
                    CboFiles.SelectedIndex = 0
                ElseIf CboFiles.Items.Count = saveIndex Then
                    CboFiles.SelectedIndex = saveIndex - 1
                ElseIf CboFiles.Items.Count = 0 Then
                    Exit Sub
                Else
                    CboFiles.SelectedIndex = saveIndex
                End If
                Exit Sub
            End If
        End If
        defaultdate = myCalc.firstdate

        ' Brings the workbook and then its CA data sheet to the front.
        currentFile.CADataSheet.Parent.Activate()
        currentFile.CADataSheet.Activate()

        ' cboCA is rebuilt with setReal off so selection events from the fill do nothing. The list
        ' gets an "Unspecified" entry, which CAChanged maps to the empty key.
        setReal = False
        temp = New Microsoft.VisualBasic.Collection
        temp.Add(cboCA)
        myCAes = myCalc.GetCACollection  ' default is "collapsed"
        fillCACodes(temp, myCalc, "Unspecified", True)

        setReal = True

        ' CAChanged is also called directly so the first CA is shown even when setting the index
        ' raises no event.
        cboCA.SelectedIndex = 0
        CAChanged()

        restoreCursor()


    End Sub

    ''' <summary>
    ''' Checked: the date starts at defaultdate and can be edited. Unchecked: the custom format of a
    ''' single space hides the date and the picker is disabled.
    ''' </summary>
    Private Sub committed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles committed.CheckedChanged
        If committed.Checked Then
            commitmentDate.Value = defaultdate
            commitmentDate.Format = DateTimePickerFormat.Long
            commitmentDate.Enabled = True
        Else
            commitmentDate.CustomFormat = " "
            commitmentDate.Format = DateTimePickerFormat.Custom
            commitmentDate.Enabled = False
        End If
        FieldChanged(sender, e)
    End Sub

    Private Sub awarded_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Awarded.CheckedChanged
        If Awarded.Checked Then
            AwardedDate.Value = defaultdate
            AwardedDate.Format = DateTimePickerFormat.Long
            AwardedDate.Enabled = True
        Else
            AwardedDate.CustomFormat = " "
            AwardedDate.Format = DateTimePickerFormat.Custom
            AwardedDate.Enabled = False
        End If
        FieldChanged(sender, e)
    End Sub

    Private Sub NewCA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewCA.Click
        Dim newCaText As String
        Dim myItem As Object
        Dim i As Integer

        ' Offers to save the CA shown before the list is rebuilt.
        CAChanged()
        newCaText = Trim(InputBox("New CA", "Enter New CA"))
        myCAes.createNewCA(newCaText)
        ' Reloads the whole workbook so the new CA appears in cboCA, then selects it by a trimmed,
        ' case-insensitive match on Value. The loop does not stop at a match, so the last match
        ' wins.
        CboFiles_SelectedIndexChanged(sender, e)
        For i = 0 To cboCA.Items.Count - 1
            myItem = cboCA.Items.Item(i)
            If Trim(UCase(myItem.Value)) = Trim(UCase(newCaText)) Then
                cboCA.SelectedIndex = i
            End If
        Next

    End Sub

    ''' <summary>
    ''' Every control in the escalation group other than the checkbox itself follows its state.
    ''' Unchecking also clears the seven weightings, so their old values are not shown while
    ''' escalation is off.
    ''' </summary>
    Private Sub EnableEscalation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableEscalation.CheckedChanged

        For Each ctl As Control In EscalationGroup.Controls
            If ctl IsNot EnableEscalation Then
                ctl.Enabled = EnableEscalation.Checked
            End If
        Next

        If Not EnableEscalation.Checked Then
            WeightingA.Text = ""
            WeightingB.Text = ""
            WeightingC.Text = ""
            WeightingD.Text = ""
            WeightingE.Text = ""
            WeightingF.Text = ""
            WeightingG.Text = ""
        End If

        FieldChanged(sender, e)

    End Sub

End Class
