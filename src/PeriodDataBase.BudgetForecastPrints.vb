Partial Class PeriodDataBase

    ''' <summary>
    ''' The Overridable subs with an empty body write and format nothing in this class, so a caller
    ''' gets the target cells untouched unless a derived class overrides them. Every Print method
    ''' here fills one worksheet row, one cell per period from StartPeriod to endPeriod.
    ''' </summary>
    Public Overridable Sub PrintEscalatedPVweighted(ByVal datatype As valueType, ByVal weighting As CAInfo.Weighting, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
    End Sub

    Public Overridable Sub PrintEscalationRP(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
    End Sub

    Public Overridable Sub PrintEscalation(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
    End Sub

    Public Overridable Sub PrintEscalatedPVrp(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
    End Sub

    Public Overridable Sub PrintEscalatedPV(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
    End Sub

    ''' <summary>
    ''' This method is not Overridable. It writes BAC for every period in the range and then formats
    ''' the whole row with datatype in one call, after all the values are in place.
    ''' </summary>
    Public Sub PrintBAC(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        ' The Parent of a cell Range is its Worksheet, so all writes go to the sheet that holds
        ' Startcell, not to the active sheet.
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            ' Period runper goes runper - StartPeriod columns to the right of Startcell, and the
            ' row never changes. With Startcell in column 3, StartPeriod 4 and endPeriod 6,
            ' periods 4, 5 and 6 land in columns 3, 4 and 5.
            runcol = col + runper - StartPeriod
            ' A period range wide enough to pass the sheet's last column makes Cells fail with a
            ' COM error partway through, and the cells already written keep their new values.
            ws.Cells(rw, runcol).Value = BAC(runper, datatype)
        Next

        ' runcol is only set inside the loop, so at this point it holds the column of the last
        ' period written. When endPeriod is less than StartPeriod the loop never runs and runcol
        ' stays 0. Excel columns start at 1, so this check keeps Cells(rw, 0) from being built and
        ' nothing is formatted.
        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), datatype)
        End If

    End Sub

    ''' <summary>
    ''' This follows the same pattern as PrintBAC, but the values come from BAC2.
    ''' </summary>
    Public Sub PrintBAC2(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ws.Cells(rw, runcol).Value = BAC2(runper, datatype)
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), datatype)
        End If

    End Sub

    ''' <summary>
    ''' Each cell gets EAC for its period, and the row is formatted with datatype.
    ''' </summary>
    Public Sub PrintEAC(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ws.Cells(rw, runcol).Value = EAC(runper, datatype)
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), datatype)
        End If

    End Sub

    ''' <summary>
    ''' SP is read once per period. The loop never reads or changes cells outside the row that holds
    ''' Startcell.
    ''' </summary>
    Public Sub PrintSP(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ' SP takes no datatype, so this row is always formatted as cost.
            ws.Cells(rw, runcol).Value = SP(runper)
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), EVEngine.valueType.typeCost)
        End If


    End Sub

    Public Sub PrintEACfraction(ByVal datatype As valueType, ByVal denominator As Double, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ' VB's / operator always divides as Double, so a denominator of 0 gives Infinity or
            ' NaN instead of raising an exception, and that value is what reaches the cell. With
            ' an EAC of 1200 and a denominator of 1000 the cell gets 1.2.
            ws.Cells(rw, runcol).Value = EAC(runper, datatype) / denominator
        Next

        ' The fraction is formatted with datatype, not as a percent, so a ratio like 1.2 shows in
        ' whatever format the caller passed.
        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), datatype)
        End If

    End Sub

    ''' <summary>
    ''' Each cell gets BACdelta for its period, and the row is formatted with datatype.
    ''' </summary>
    Public Sub PrintBACdelta(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ws.Cells(rw, runcol).Value = BACdelta(runper, datatype)
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), datatype)
        End If


    End Sub

    ''' <summary>
    ''' In this class the variance subs leave the cells untouched. Only an override writes anything.
    ''' </summary>
    Public Overridable Sub PrintBACvar(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
    End Sub
    Public Overridable Sub PrintEACvar(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
    End Sub
    Public Overridable Sub PrintSPvar(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
    End Sub

    ''' <summary>
    ''' PrintAV writes nothing unless a derived class overrides it.
    ''' </summary>
    Public Overridable Sub PrintAV(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
    End Sub
    ''' <summary>
    ''' Each cell gets BACorig for its period, and the row is formatted with datatype.
    ''' </summary>
    Public Sub PrintBACorig(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ws.Cells(rw, runcol).Value = BACorig(runper, datatype)
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), datatype)
        End If

    End Sub
    ''' <summary>
    ''' In this class PrintACOM only formats. Derived classes that hold completion figures override
    ''' it to write them.
    ''' </summary>
    Public Overridable Sub PrintACOM(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            ' This loop writes no values. It only advances runcol to the last column so the format
            ' range below spans every period. The cells keep whatever they held before.
            runcol = col + runper - StartPeriod
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), datatype)
        End If

    End Sub

    ''' <summary>
    ''' Derived classes override this to write completion dates. The base only clears the row and
    ''' formats it as dates.
    ''' </summary>
    Public Overridable Sub PrintACOMdate(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ' The base class blanks each period's cell, so an object without completion dates
            ' leaves empty cells rather than values from an earlier print. The row is still given
            ' the date format.
            ws.Cells(rw, runcol).Value = Nothing
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), EVEngine.valueType.typeDate)
        End If

    End Sub

    ''' <summary>
    ''' The base class clears the row and applies datatype. Values come only from an override.
    ''' </summary>
    Public Overridable Sub PrintPCOM(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ' Setting Value to Nothing empties the cell, so a previous print in the same row does
            ' not remain visible.
            ws.Cells(rw, runcol).Value = Nothing
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), datatype)
        End If

    End Sub

    Public Overridable Sub PrintPCOMdate(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ' Cells are cleared here and then formatted as dates, ready for an override or for
            ' manual entry.
            ws.Cells(rw, runcol).Value = Nothing
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), EVEngine.valueType.typeDate)
        End If


    End Sub

    ''' <summary>
    ''' The base class clears the row and formats it with datatype. The early flag only matters to
    ''' an override.
    ''' </summary>
    Public Overridable Sub PrintSCOM(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ' Clearing the cells keeps stale values from an earlier print out of the row.
            ws.Cells(rw, runcol).Value = Nothing
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), datatype)
        End If

    End Sub

    Public Overridable Sub PrintSCOMdate(ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ' The cells are blanked, and the date format below is applied whatever early is.
            ws.Cells(rw, runcol).Value = Nothing
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), EVEngine.valueType.typeDate)
        End If

    End Sub

    ''' <summary>
    ''' The base class clears the row and always formats it as a plain number, whatever early is.
    ''' </summary>
    Public Overridable Sub PrintCBV(ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ' Clearing the cells keeps stale values from an earlier print out of the row.
            ws.Cells(rw, runcol).Value = Nothing
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), EVEngine.valueType.typenumber)
        End If


    End Sub

    Public Overridable Sub PrintCSV(ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ' The cells are blanked before the number format is applied, as in PrintCBV.
            ws.Cells(rw, runcol).Value = Nothing
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), EVEngine.valueType.typenumber)
        End If

    End Sub

    ''' <summary>
    ''' The percent variance subs are empty here as well. Without an override the target row keeps
    ''' its prior content and format.
    ''' </summary>
    Public Overridable Sub PrintBACvarPercent(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
    End Sub
    Public Overridable Sub PrintEACvarPercent(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
    End Sub
    Public Overridable Sub PrintSPvarPercent(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)
    End Sub

    ''' <summary>
    ''' Each cell gets VAC for its period, and the row is formatted with datatype.
    ''' </summary>
    Public Sub PrintVAC(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ws.Cells(rw, runcol).Value = VAC(runper, datatype)
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), datatype)
        End If


    End Sub

    Public Sub PrintVACpercent(ByVal datatype As valueType, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ' VACpercent receives datatype, but the range below is always formatted as a percent
            ' whatever datatype says.
            ws.Cells(rw, runcol).Value = VACpercent(runper, datatype)
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), EVEngine.valueType.typePercent)
        End If

    End Sub

    ''' <summary>
    ''' The early flag is passed unchanged to IEAC1 for every period. The same pattern holds for
    ''' IEAC2 through IEAC6 and MEAC below.
    ''' </summary>
    Public Sub PrintIEAC1(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ws.Cells(rw, runcol).Value = IEAC1(runper, datatype, early)
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), datatype)
        End If

    End Sub

    Public Sub PrintIEAC2(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ws.Cells(rw, runcol).Value = IEAC2(runper, datatype, early)
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), datatype)
        End If

    End Sub

    Public Sub PrintIEAC3(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ws.Cells(rw, runcol).Value = IEAC3(runper, datatype, early)
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), datatype)
        End If

    End Sub

    Public Sub PrintIEAC4(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ws.Cells(rw, runcol).Value = IEAC4(runper, datatype, early)
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), datatype)
        End If

    End Sub

    Public Sub PrintIEAC5(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ws.Cells(rw, runcol).Value = IEAC5(runper, datatype, early)
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), datatype)
        End If

    End Sub

    Public Sub PrintIEAC6(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ws.Cells(rw, runcol).Value = IEAC6(runper, datatype, early)
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), datatype)
        End If


    End Sub

    ''' <summary>
    ''' Like the IEAC methods, this passes early to MEAC for every period and formats the row with
    ''' datatype.
    ''' </summary>
    Public Sub PrintMEAC(ByVal datatype As valueType, ByVal early As Boolean, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ws.Cells(rw, runcol).Value = MEAC(runper, datatype, early)
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), datatype)
        End If


    End Sub

    Public Sub PrintBACWieght(ByVal datatype As valueType, ByVal total As PeriodDataBase, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ' Each value is computed against total, the other PeriodDataBase passed in. The row is
            ' formatted as a percent regardless of datatype.
            ws.Cells(rw, runcol).Value = BACWeight(runper, datatype, total)
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), EVEngine.valueType.typePercent)
        End If

    End Sub

    Public Sub PrintEACWieght(ByVal datatype As valueType, ByVal total As PeriodDataBase, ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ' As in PrintBACWieght, each value depends on total and the row is always formatted as
            ' a percent.
            ws.Cells(rw, runcol).Value = EACWeight(runper, datatype, total)
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), EVEngine.valueType.typePercent)
        End If

    End Sub

    ''' <summary>
    ''' PPAC is read once per period into consecutive cells starting at Startcell.
    ''' </summary>
    Public Sub PrintPPAC(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ' PPAC takes no datatype, so this row is always formatted as cost.
            ws.Cells(rw, runcol).Value = PPAC(runper)
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), EVEngine.valueType.typeCost)
        End If


    End Sub

    Public Sub PrintPPACpercent(ByVal StartPeriod As Integer, ByVal endPeriod As Integer, ByVal Startcell As Microsoft.Office.Interop.Excel.Range)

        'Find the cell where to begin the printing
        Dim col As Integer = Startcell.Column
        Dim rw As Integer = Startcell.Row
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Startcell.Parent
        'print the values (also the non active)
        Dim runcol As Integer
        Dim runper As Integer

        For runper = StartPeriod To endPeriod
            runcol = col + runper - StartPeriod
            ' PPACpercent takes no datatype, and the row is always formatted as a percent.
            ws.Cells(rw, runcol).Value = PPACpercent(runper)
        Next

        If StartPeriod <= endPeriod Then
            'Format the range
            Misc.FormatRange(ws.Range(Startcell, ws.Cells(rw, runcol)), EVEngine.valueType.typePercent)
        End If


    End Sub


End Class
