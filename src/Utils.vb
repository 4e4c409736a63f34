''' <summary>
''' Shared helpers for an Excel-automation program: they save and restore Excel application
''' settings, convert between column letters and numbers, create and find sheets and charts, and
''' apply fonts, alignment and borders to ranges. Display alerts, screen updating and the cursor
''' each keep a private stack. Each set call pushes the old value and must be matched by a restore
''' that pops it, while the clear calls unwind to the oldest saved value and drop the stack. preForm
''' and postForm wrap message boxes in such a pair, as DisplayException and addWorksheet do.
''' Formatting and border options are bit flags summed from the public constants, and most routines
''' work through the shared ExcelApp object.
''' </summary>
Module Utils
   ''' <summary>
   ''' Font and alignment flags for formatCells; add them to combine, e.g. bold + alignCenter = 17.
   ''' </summary>
   Public Const bold = 1
   Public Const italic = 2
   Public Const underline = 4
   Public Const big = 8
   Public Const alignCenter = 16
   Public Const alignLeft = 32
   Public Const alignRight = 64
   ''' <summary>
   ''' Border flags for bordercells. These reuse the values 1 to 16 of the font flags, so the two
   ''' sets mean different things and must not be mixed in one value.
   ''' </summary>
   Public Const thinLine = 1
   Public Const medLine = 2
   Public Const thickLine = 4
   Public Const vertInside = 8
   Public Const horizInside = 16
   ''' <summary>
   ''' With this flag, borders the caller did not ask for are left as they are instead of being
   ''' cleared to none.
   ''' </summary>
   Public Const PreserveCurrent As Integer = 32
   ''' <summary>
   ''' With this flag, only the inside grid lines are drawn and the outer edge is not.
   ''' </summary>
   Public Const InsideOnly As Integer = 64

   ''' <summary>
   ''' Each stack holds the earlier values of one Excel setting so that nested set/restore pairs
   ''' unwind in reverse order. A stack stays Nothing until its first set call.
   ''' </summary>
   Private displayStack, displayAlerts, cursorType As Stack

   Public Sub setDisplayAlerts(ByRef value As Boolean)
      If ExcelApp Is Nothing Then Exit Sub

      If displayAlerts Is Nothing Then
         displayAlerts = New Stack
      End If
      ' Pushes the current value before overwriting it so that the matching restoreDisplayAlerts
      ' can put it back.
      displayAlerts.Push(ExcelApp.DisplayAlerts)
      ExcelApp.DisplayAlerts = value
   End Sub

   Public Sub restoreDisplayAlerts()
      If ExcelApp Is Nothing Then Exit Sub

      If displayAlerts Is Nothing Then
         Throw New Exception("Attempint to pop Display Alerts off a non-existant Stack.")
      End If

      ' Popping an empty stack throws, so each restore needs an earlier set.
      ExcelApp.DisplayAlerts = displayAlerts.Pop
   End Sub

   Public Sub clearDisplayAlerts()
      If ExcelApp Is Nothing Then Exit Sub

      If displayAlerts Is Nothing Then
         Exit Sub
      End If
      ' The bottom of the stack holds the value from before the first unmatched set. Extra pushes
      ' are discarded so the setting returns to that value. An existing but empty stack falls back
      ' to True.
      If displayAlerts.Count Then
         Do While displayAlerts.Count > 1
            displayAlerts.Pop()
         Loop
         ExcelApp.DisplayAlerts = displayAlerts.Pop
      Else
         ExcelApp.DisplayAlerts = True
      End If

      ' Dropping the stack makes the next set start a fresh history.
      displayAlerts = Nothing

   End Sub

   Public Sub setCursor(ByRef value As Microsoft.Office.Interop.Excel.XlMousePointer)
      If ExcelApp Is Nothing Then Exit Sub

      If cursorType Is Nothing Then
         cursorType = New Stack
      End If
      ' Pushes the current cursor so that restoreCursor can reinstate it.
      cursorType.Push(ExcelApp.Cursor)
      ExcelApp.Cursor = value
   End Sub

   Public Sub restoreCursor()
      If ExcelApp Is Nothing Then Exit Sub

      If cursorType Is Nothing Then
         Throw New Exception("Attempint to pop Cursor Type off a non-existant Stack.")
      End If
      ExcelApp.Cursor = cursorType.Pop
   End Sub

   Public Sub clearCursor()
      If ExcelApp Is Nothing Then Exit Sub
      If cursorType Is Nothing Then
         Exit Sub
      End If
      ' Unwinds to the oldest saved cursor, or to the default cursor when nothing is saved, then
      ' discards the stack.
      If cursorType.Count Then
         Do While cursorType.Count > 1
            cursorType.Pop()
         Loop
         ExcelApp.Cursor = cursorType.Pop
      Else
         ExcelApp.Cursor = Microsoft.Office.Interop.Excel.XlMousePointer.xlDefault
      End If

      cursorType = Nothing

   End Sub

   Public Sub setDisplayUpdates(ByRef value As Boolean)
      If ExcelApp Is Nothing Then Exit Sub

      If displayStack Is Nothing Then
         displayStack = New Stack
      End If
      ' Pushes the current ScreenUpdating value so that restoreDisplayUpdates can reinstate it.
      displayStack.Push(ExcelApp.ScreenUpdating)
      ExcelApp.ScreenUpdating = value
   End Sub

   Public Sub restoreDisplayUpdates()
      If ExcelApp Is Nothing Then Exit Sub

      If displayStack Is Nothing Then
         Throw New Exception("Attempt to pop Display Updating off a non-existant Stack.")
      End If
      ExcelApp.ScreenUpdating = displayStack.Pop
   End Sub

   Public Sub clearDisplayUpdates()
      If displayStack Is Nothing Then
         Exit Sub
      End If

      ' Unwinds to the ScreenUpdating value from before the first unmatched set, or to True when
      ' none is saved.
      If displayStack.Count Then
         Do While displayStack.Count > 1
            displayStack.Pop()
         Loop
         ExcelApp.ScreenUpdating = displayStack.Pop
      Else
         ExcelApp.ScreenUpdating = True
      End If

      displayStack = Nothing

   End Sub

   Public Sub preForm()
      ' Screen updating is turned on and the normal cursor is shown so that a dialog can be seen
      ' and used during long work.
      setDisplayUpdates(True)
      setCursor(Microsoft.Office.Interop.Excel.XlMousePointer.xlDefault)
   End Sub

   Public Sub postForm()
      ' Restores in the reverse order of preForm's pushes. Each call must follow a preForm.
      restoreCursor()
      restoreDisplayUpdates()
   End Sub

   ''' <summary>
   ''' Converts a column name of one to three letters, in either case, to its 1-based number. Names
   ''' longer than three letters give 0.
   ''' </summary>
   Public Function str2col(ByVal colname As String) As Integer
      Dim ret As Integer
      If Len(colname) > 3 And colname <> "" Then
         Return 0
      End If

      colname = UCase(colname)
      If Len(colname) = 3 Then
         ' The three-letter base is first letter × 676 + 26, and the next line adds (second − 1) ×
         ' 26. Together that is first × 676 + second × 26. Example: "ABC" gives 1×676 + 26 = 702,
         ' plus 1×26 = 728, plus 3 = 731.
         ret = (Asc(Left(colname, 1)) - Asc("A") + 1) * 676 + 26
         ret = ret + (Asc(Mid(colname, 2, 1)) - Asc("A")) * 26
      ElseIf Len(colname) = 2 Then
         ' Two letters: "AB" gives 1×26 = 26 here, plus 2 from the last letter = 28.
         ret = (Asc(Left(colname, 1)) - Asc("A") + 1) * 26
      End If
      ret = ret + Asc(Right(colname, 1)) - Asc("A") + 1
      Return ret
   End Function

   ''' <summary>
   ''' Builds the letters from right to left in base 26, where the digits run 1–26 and there is no
   ''' zero. The thresholds choose how many extra letters to produce: up to 26 gives one letter and
   ''' up to 702 (ZZ) gives two.
   ''' </summary>
   Public Function col2Str(ByVal col As Integer) As String
      Dim i, j, temp, digits As Integer
      Dim ret As String

      ret = ""

      If col <= 26 Then
         digits = 0
      ElseIf col <= 702 Then
         digits = 1
      ElseIf col <= 18928 Then
         digits = 2
      Else
         Throw New ApplicationException("We don't deal with more than zzz columns")
      End If

      temp = col

      For i = 0 To digits
         ' When the remainder is 0, the digit is Z (26) and one unit is borrowed from the higher
         ' part. Example: 52 gives j = 0, temp = 2, which becomes Z with temp 1, then A, for "AZ".
         ' For 28: j = 2 (B), temp = 1, then j = 1 (A), for "AB".
         j = temp Mod 26
         temp = (temp - j) / 26
         If j = 0 Then
            j = 26
            temp = temp - 1
         End If
         ret = Chr(Asc("A") + j - 1) + ret
      Next i

      Return ret
   End Function

   ''' <summary>
   ''' Self-test for the two converters. It walks A..Z, AA..ZZ and AAA..ZZZ in order and checks that
   ''' each name maps to the previous number plus one and back again. It shows a message box and
   ''' stops at the first failure.
   ''' </summary>
   Public Sub testColFuncs()

      Dim col, newCol, cols, i, k As Integer
      Dim newColStr, colStr As String

      ' cols carries across all three loops, so the two-letter run must start at 27 and the
      ' three-letter run at 703.
      cols = 0
      For col = 1 To 26
         colStr = Chr(Asc("A") + col - 1)
         newCol = str2col(colStr)
         If newCol <> cols + 1 Then
            MsgBox("Fix your routine on Column " & colStr & " Previous:" & cols & " Current:" & newCol)
            Exit Sub
         End If
         newColStr = col2Str(newCol)
         If newColStr <> colStr Then
            MsgBox("col2str produced an invalid result for " & newCol & ". Expected " & colStr & " got " & col2Str(newCol))
            Exit Sub
         End If
         cols = newCol
      Next col

      For col = 1 To 26
         For i = 1 To 26
            colStr = Chr(Asc("A") + col - 1) & Chr(Asc("A") + i - 1)
            newCol = str2col(colStr)
            If newCol <> cols + 1 Then
               MsgBox("Fix your routine on Column " & colStr & " Previous:" & cols & " Current:" & newCol)
               Exit Sub
            End If
            newColStr = col2Str(newCol)
            If newColStr <> colStr Then
               MsgBox("col2str produced an invalid result for " & newCol & ". Expected " & colStr & " got " & col2Str(newCol))
               Exit Sub
            End If
            cols = newCol
         Next i
      Next col

      For col = 1 To 26
         For i = 1 To 26
            For k = 1 To 26
               colStr = Chr(Asc("A") + col - 1) & Chr(Asc("A") + i - 1) & Chr(Asc("A") + k - 1)
               newCol = str2col(colStr)
               If newCol <> cols + 1 Then
                  MsgBox("Fix your routine on Column " & colStr & " Previous:" & cols & " Current:" & newCol)
                  Exit Sub
               End If
               newColStr = col2Str(newCol)
               If newColStr <> colStr Then
                  MsgBox("col2str produced an invalid result for " & newCol & ". Expected " & colStr & " got " & col2Str(newCol))
                  Exit Sub
               End If
               cols = newCol
            Next k
         Next i
      Next col

      'test my converts string<-->colnum
      For col = 1 To 18278
         If str2col(col2Str(col)) <> col Then
            MsgBox("col2str failed on " & col)
            Exit Sub
         End If
      Next col
   End Sub

   ''' <summary>
   ''' Returns the column limit of the running Excel version minus Overhead columns held back by the
   ''' caller.
   ''' </summary>
   Public Function maxCols(ByVal Overhead As Integer) As Integer
      Dim ExcelVer As Integer
      ' Takes the major version as the text before the first ".", e.g. "11.0" gives 11. Versions
      ' up to 11 allow 256 columns and later ones 16384.
      ExcelVer = Left(ExcelApp.Version, InStr(ExcelApp.Version, ".", CompareMethod.Binary) - 1)

      If ExcelVer <= 11 Then
         Return 256 - Overhead
      Else
         Return 16384 - Overhead
      End If
   End Function

   ''' <summary>
   ''' Appends to a comma-separated list of range addresses, e.g. "A1" plus "B2:C3" gives
   ''' "A1,B2:C3". An empty list returns newRange alone, so no leading comma is produced.
   ''' </summary>
   Public Function addRange(ByVal oldRange As String, ByVal newRange As String) As String
      If oldRange = "" Then
         addRange = newRange
      Else
         addRange = oldRange & "," & newRange
      End If
   End Function

   ''' <summary>
   ''' Matches the workbook name among all open workbooks, ignoring case.
   ''' </summary>
   Public Function WorkbookOpen(ByVal bookname As String) As Boolean
      Dim wb As Microsoft.Office.Interop.Excel.Workbook
      For Each wb In ExcelApp.Workbooks
         If UCase(wb.Name) = UCase(bookname) Then
            Return True
         End If
      Next
      Return False
   End Function

   Public Function WorksheetExists(ByVal sheetName As String, ByVal book As Microsoft.Office.Interop.Excel.Workbook) As Boolean
      Dim ThisSheet As Microsoft.Office.Interop.Excel.Worksheet
      For Each ThisSheet In book.Worksheets
         If UCase(ThisSheet.Name) = UCase(sheetName) Then Return True
      Next ThisSheet
      Return False
   End Function

   Public Function chartExists(ByVal chartname As String, ByVal book As Microsoft.Office.Interop.Excel.Workbook) As Boolean
      Dim ThisChart As Microsoft.Office.Interop.Excel.Chart
      For Each ThisChart In book.Charts
         If UCase(ThisChart.Name) = UCase(chartname) Then Return True
      Next ThisChart
      Return False
   End Function

   ''' <summary>
   ''' Returns the sheet whose default name "SheetN" has the largest N, or Nothing when no such
   ''' sheet exists. Example: Sheet1, Data and Sheet3 give Sheet3.
   ''' </summary>
   Public Function greatestSheet(ByRef wb As Microsoft.Office.Interop.Excel.Workbook) As Microsoft.Office.Interop.Excel.Worksheet
      Dim sh As Microsoft.Office.Interop.Excel.Worksheet
      Dim greatestNum, num As Integer
      greatestNum = 0
      For Each sh In wb.Worksheets
         If Left(sh.Name, 5) = "Sheet" Then
            ' NumberStyles.None accepts digits only. Parse failure sets num to 0, and num is not
            ' reset for sheets with other names, so it keeps the last value and adds nothing new
            ' to the comparison.
            Integer.TryParse(Right(sh.Name, Len(sh.Name) - 5), System.Globalization.NumberStyles.None, System.Globalization.CultureInfo.InvariantCulture, num)
         End If
         If num > greatestNum Then
            greatestNum = num
         End If
      Next
      If greatestNum > 0 Then
         Return wb.Worksheets("Sheet" & greatestNum)
      End If
      Return Nothing
   End Function

   ''' <summary>
   ''' Same search as greatestSheet for charts named "ChartN".
   ''' </summary>
   Public Function greatestChart(ByRef wb As Microsoft.Office.Interop.Excel.Workbook) As Microsoft.Office.Interop.Excel.Chart
      Dim tchart As Microsoft.Office.Interop.Excel.Chart
      Dim greatestNum, num As Integer
      greatestNum = 0
      For Each tchart In wb.Charts
         If Left(tchart.Name, 5) = "Chart" Then
            Integer.TryParse(Right(tchart.Name, Len(tchart.Name) - 5), System.Globalization.NumberStyles.None, System.Globalization.CultureInfo.InvariantCulture, num)
         End If
         If num > greatestNum Then
            greatestNum = num
         End If
      Next
      If greatestNum > 0 Then
         Return wb.Charts("Chart" & greatestNum)
      End If
      Return Nothing
   End Function

   ''' <summary>
   ''' Adds a sheet in front of the first sheet. If name is taken it uses the first free suffix from
   ''' 2 upward: with "Report" and "Report2" present, the new sheet is "Report3".
   ''' </summary>
   Public Function addWorksheet(ByRef wb As Microsoft.Office.Interop.Excel.Workbook, ByRef name As String) As Microsoft.Office.Interop.Excel.Worksheet
      Dim i As Integer
      Dim result As Integer
      Dim newSheet As Microsoft.Office.Interop.Excel.Worksheet

      i = 2
      If WorksheetExists(name, wb) Then
         Do While WorksheetExists(name & i, wb)
            i = i + 1
         Loop
         newSheet = wb.Worksheets.Add(wb.Sheets(1))
         newSheet.Name = name & i
      Else
         ' Only this Add is covered by the handler, and the Return below keeps normal flow out of
         ' errtxt.
         On Error GoTo errtxt
         newSheet = wb.Worksheets.Add(wb.Sheets(1))
         On Error GoTo 0
         newSheet.Name = name
      End If

      Return newSheet
errtxt:
      ' Error 1004 is treated as the workbook being full. The user may choose to reuse the
      ' highest-numbered default sheet by renaming it. Declining, or having no such sheet, returns
      ' Nothing.
      If Err.Number = 1004 Then ' can't add sheet cause too many.
         preForm()
         MsgBox("Unable to add worksheet, too many sheets in workbook")
         postForm()
         newSheet = greatestSheet(wb)
         If newSheet IsNot Nothing Then
            preForm()
            result = MsgBox("Do you wish to use sheet " & newSheet.Name, MsgBoxStyle.YesNo)
            postForm()
         End If
         If result = MsgBoxResult.Yes Then
            ' IIf evaluates both branches. i is appended only when name is already in use.
            newSheet.Name = name & IIf(WorksheetExists(name, wb), i, "")
            Return newSheet
         End If
         Return Nothing
      End If
      ' Any other error is raised again with its original number, source and text.
      Err.Raise(Err.Number, Err.Source, Err.Description)
   End Function

   ''' <summary>
   ''' Deletes any of Sheet1 to Sheet9 in the workbook. Sheets are chosen by default name alone, and
   ''' their contents are not inspected.
   ''' </summary>
   Public Sub deleteEmptySheets(ByVal wb As Microsoft.Office.Interop.Excel.Workbook)
      Dim i As Integer
      'Sometimes we update a report that contains empty sheets.
      activateWorkbook(wb)
      For i = 1 To 9
         If WorksheetExists("Sheet" & i, wb) Then
            ' Alerts are turned off so that Excel's delete confirmation does not appear. Finally
            ' restores them even if Delete throws, which keeps the alerts stack balanced.
            setDisplayAlerts(False)
            Try
               CType(wb.Sheets("Sheet" & i), Microsoft.Office.Interop.Excel.Worksheet).Delete()
            Finally
               restoreDisplayAlerts()
            End Try
         End If
      Next
   End Sub

   ''' <summary>
   ''' Gives the name addWorksheet would choose without creating a sheet: name if it is free,
   ''' otherwise name plus the first free suffix from 2.
   ''' </summary>
   Public Function getBestName(ByRef wb As Microsoft.Office.Interop.Excel.Workbook, ByRef name As String) As String
      Dim i As Integer
      i = 2
      If WorksheetExists(name, wb) Then
         Do While WorksheetExists(name & i, wb)
            i = i + 1
         Loop
         Return name & i
      End If
      Return name
   End Function

   ''' <summary>
   ''' Chart counterpart of getBestName, checked against the workbook's chart sheets.
   ''' </summary>
   Public Function getBestChartName(ByRef wb As Microsoft.Office.Interop.Excel.Workbook, ByRef name As String) As String
      Dim i As Integer
      i = 2
      If chartExists(name, wb) Then
         Do While chartExists(name & i, wb)
            i = i + 1
         Loop
         Return name & i
      End If
      Return name
   End Function

   ''' <summary>
   ''' True when currentrow is the row number of any row in any area of a multi-area range. Nothing
   ''' gives False. Every row is visited, so the cost grows with the size of the range.
   ''' </summary>
   Public Function rowIsInRange(ByRef currentrow As Integer, ByRef myRange As Microsoft.Office.Interop.Excel.Range) As Boolean
      Dim i, j As Integer
      If myRange Is Nothing Then
         Return False
      End If

      For i = myRange.Areas.Count To 1 Step -1
         For j = 1 To myRange.Areas(i).Rows.Count
            If CType(myRange.Areas(i).Rows(j), Microsoft.Office.Interop.Excel.Range).Row = currentrow Then
               Return True
            End If
         Next j
      Next i
      Return False
   End Function

   'Use the foorcing done in EVE, i.e. all merged cells should be top aligned
   Public Sub mergeCells(ByRef Dest As Microsoft.Office.Interop.Excel.Range)
      ' The sheet is activated before merging, and the merged block is top-aligned and wrapped so
      ' that long text grows downward.
      ActivateWorksheet(Dest.Worksheet)
      With Dest
         .Merge()
         .VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlTop
         .WrapText = True
      End With
   End Sub

   Public Sub formatCells(ByRef Dest As Microsoft.Office.Interop.Excel.Range, ByRef formattype As Integer)
      With Dest
         ' Bold plus italic is tested first. Otherwise a value with both bits would take the bold
         ' branch and lose italic. Flags that are absent leave the existing formatting alone.
         If (formattype And (italic + bold)) = (italic + bold) Then
            .Font.FontStyle = "Bold Italic"
         ElseIf (formattype And bold) = bold Then
            .Font.FontStyle = "Bold"
         ElseIf (formattype And italic) = italic Then
            .Font.FontStyle = "Italic"
         End If
         If (formattype And underline) = underline Then
            .Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
         End If
         If (formattype And big) = big Then
            .Font.Size = 12
         End If
         ' Only one alignment applies: center wins over left, and left wins over right. Example:
         ' 21 (bold + underline + alignCenter) gives a bold, single-underlined, centered range.
         If (formattype And alignCenter) = alignCenter Then
            .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
         ElseIf (formattype And alignLeft) = alignLeft Then
            .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignLeft
         ElseIf (formattype And alignRight) = alignRight Then
            .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
         End If

      End With
   End Sub

   Public Sub bordercells(ByRef Dest As Microsoft.Office.Interop.Excel.Range, Optional ByVal formattype As Integer = medLine)
      Dim borderweight As Integer

      ' Weight precedence is thin, then medium, then thick when several bits are set. The default
      ' argument medLine gives a medium outline only.
      If (formattype And thinLine) = thinLine Then
         borderweight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
      ElseIf (formattype And medLine) = medLine Then
         borderweight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlMedium
      ElseIf (formattype And thickLine) = thickLine Then
         borderweight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThick
      End If

      ' A single row has no inside horizontal line and a single column has no inside vertical
      ' line, so these flags are removed before the borders are applied.
      If Dest.Rows.Count <= 1 And (formattype And horizInside) = horizInside Then
         formattype = formattype - horizInside
      End If

      If Dest.Columns.Count <= 1 And (formattype And vertInside) = vertInside Then
         formattype = formattype - vertInside
      End If

      If (formattype And InsideOnly) = InsideOnly Then
         With Dest
            ' In inside-only mode, the diagonals and outer edges are cleared unless
            ' PreserveCurrent is set.
            If (formattype And PreserveCurrent) <> PreserveCurrent Then
               .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlDiagonalDown).LineStyle = Microsoft.Office.Interop.Excel.Constants.xlNone
               .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlDiagonalUp).LineStyle = Microsoft.Office.Interop.Excel.Constants.xlNone
               .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.Constants.xlNone
               .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = Microsoft.Office.Interop.Excel.Constants.xlNone
               .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.Constants.xlNone
               .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.Constants.xlNone
            End If
            If (formattype And vertInside) = vertInside Then
               .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
               .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical).Weight = borderweight
            ElseIf (formattype And PreserveCurrent) <> PreserveCurrent Then
               .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical).LineStyle = Microsoft.Office.Interop.Excel.Constants.xlNone
            End If
            If (formattype And horizInside) = horizInside Then
               .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
               .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideHorizontal).Weight = borderweight
            ElseIf (formattype And PreserveCurrent) <> PreserveCurrent Then
               .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Microsoft.Office.Interop.Excel.Constants.xlNone
            End If
         End With
      Else
         ' Outline mode always draws all four edges at borderweight. Example: 25 (thinLine +
         ' vertInside + horizInside) on a 3×3 range draws a thin outline and a thin grid.
         With Dest
            If (formattype And PreserveCurrent) <> PreserveCurrent Then
               .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlDiagonalDown).LineStyle = Microsoft.Office.Interop.Excel.Constants.xlNone
               .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlDiagonalUp).LineStyle = Microsoft.Office.Interop.Excel.Constants.xlNone
            End If
            .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).Weight = borderweight

            .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).Weight = borderweight

            .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).Weight = borderweight

            .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).Weight = borderweight
            If (formattype And vertInside) = vertInside Then
               .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
               .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical).Weight = borderweight
            ElseIf (formattype And PreserveCurrent) <> PreserveCurrent Then
               .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical).LineStyle = Microsoft.Office.Interop.Excel.Constants.xlNone
            End If
            If (formattype And horizInside) = horizInside Then
               .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
               .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideHorizontal).Weight = borderweight
            ElseIf (formattype And PreserveCurrent) <> PreserveCurrent Then
               .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Microsoft.Office.Interop.Excel.Constants.xlNone
            End If
         End With
      End If
   End Sub

   ''' <summary>
   ''' Returns the earlier date. Equal dates return Value1.
   ''' </summary>
   Public Function min(ByVal Value1 As Date, ByVal Value2 As Date) As Date
      If Value1 > Value2 Then
         Return Value2
      End If
      Return Value1
   End Function

   ''' <summary>
   ''' Freezes panes so that the top rows and left cols stay fixed. Example: rows = 2, cols = 1
   ''' selects B3, which freezes rows 1–2 and column A.
   ''' </summary>
   Public Sub splitWindow(ByRef destsheet As Microsoft.Office.Interop.Excel.Worksheet, ByRef rows As Integer, ByRef cols As Integer)
      Dim curStatus As Microsoft.Office.Interop.Excel.XlSheetVisibility
      Dim xlWindow As Microsoft.Office.Interop.Excel.Window

      ' The sheet must be visible to be activated and selected, so its visibility is saved here
      ' and put back at the end.
      curStatus = destsheet.Visible
      destsheet.Visible = Microsoft.Office.Interop.Excel.XlSheetVisibility.xlSheetVisible 'This always unhides the sheet
      destsheet.Activate()
      CType(destsheet.Cells(rows + 1, cols + 1), Microsoft.Office.Interop.Excel.Range).Select()
      ' Uses the workbook's first window, the one activateWorkbook also uses.
      xlWindow = CType(destsheet.Parent, Microsoft.Office.Interop.Excel.Workbook).Windows(1)
      xlWindow.FreezePanes = False  'Acounts for possible bug with freeze panes
      ' Clearing the freeze first makes it apply again from the newly selected cell.
      xlWindow.FreezePanes = True

      destsheet.Visible = curStatus
   End Sub

   ''' <summary>
   ''' Reads a version built with automatic numbering: Build is days since 1 Jan 2000 and Revision
   ''' is seconds since midnight divided by two. Example: Build 1, Revision 1800 gives "02-Jan-2000
   ''' 01:00:00 AM".
   ''' </summary>
   Public Function GetAssemblyDateAndTime(ByVal ver As Version) As String
      Dim BuildDateTime As System.DateTime
      Dim BuildDays As Integer

      BuildDays = DateInterval.Day
      BuildDateTime = New System.DateTime(2000, 1, 1)
      BuildDateTime = DateAdd(CType(BuildDays, DateInterval), ver.Build, BuildDateTime)
      BuildDateTime = DateAdd(DateInterval.Second, ver.Revision * 2, BuildDateTime)
      GetAssemblyDateAndTime = BuildDateTime.ToString("dd-MMM-yyyy hh:mm:ss tt")
   End Function

   ''' <summary>
   ''' Same decoding as GetAssemblyDateAndTime, but formatted without the time.
   ''' </summary>
   Public Function GetAssemblyDate(ByVal ver As Version) As String
      Dim BuildDateTime As System.DateTime
      Dim BuildDays As Integer

      BuildDays = DateInterval.Day
      BuildDateTime = New System.DateTime(2000, 1, 1)
      BuildDateTime = DateAdd(CType(BuildDays, DateInterval), ver.Build, BuildDateTime)
      BuildDateTime = DateAdd(DateInterval.Second, ver.Revision * 2, BuildDateTime)
      GetAssemblyDate = BuildDateTime.ToString("dd-MMM-yyyy")
   End Function

   ''' <summary>
   ''' A disabled check box counts as unchecked whatever its Checked state.
   ''' </summary>
   Public Function GetCheckboxValue(ByVal i As System.Windows.Forms.CheckBox) As Boolean

      If i.Enabled = False Then
         Return False
      Else
         Return i.Checked
      End If
   End Function

   ''' <summary>
   ''' A disabled radio button counts as unselected whatever its Checked state.
   ''' </summary>
   Public Function GetRadioValue(ByVal i As System.Windows.Forms.RadioButton) As Boolean
      If i.Enabled = False Then
         Return False
      Else
         Return i.Checked
      End If
   End Function


   ''' <summary>
   ''' Removes one leading apostrophe, Excel's prefix for literal text, e.g. "'0123" gives "0123".
   ''' </summary>
   Public Function stripApostrophy(ByVal inStr As String) As String
      If Left(inStr, 1) = "'" Then
         Return Mid(inStr, 2)
      End If
      Return inStr
   End Function

   ''' <summary>
   ''' Prefixes an apostrophe so that Excel stores the value as text. Empty input stays empty so
   ''' that blank cells get no prefix.
   ''' </summary>
   Public Function addApostrophe(ByVal inStr As String) As String
      If inStr = "" Then
         Return inStr
      Else
         Return "'" & inStr
      End If
   End Function

   Public Sub DisplayException(ByVal ex As Exception, ByVal errorString As String)
      Dim msg As String
      ' Importer errors get a short message. Any other exception also shows the caller's
      ' errorString, the exception type, the method from TargetSite and the stack trace.
      If TypeOf ex Is EVEImporterErrorException Then
         msg = "An import error has occured " & vbNewLine & ex.Message & "."
      Else
         msg = "An internal EVE error occured " + errorString + "." & vbNewLine & _
                                   ex.Message + vbNewLine + "(Exception " + _
                                   ex.GetType.Name + " thrown from within method " + _
                                   ex.TargetSite.Name + ")"
      End If
      If Not (TypeOf ex Is EVEImporterErrorException) Then
         msg = msg & vbNewLine & "Stack Trace:" + vbNewLine + ex.StackTrace
      End If
      ' The message box is shown with screen updating on and the default cursor, then both
      ' settings are restored.
      preForm()
      MsgBox(msg)
      postForm()
      GC.Collect()
   End Sub

   ''' <summary>
   ''' Activates the workbook through its first window.
   ''' </summary>
   Public Sub activateWorkbook(ByVal DestBook As Microsoft.Office.Interop.Excel.Workbook)
      DestBook.Windows(1).Activate()
   End Sub

   Public Sub ActivateWorksheet(ByVal DestSheet As Microsoft.Office.Interop.Excel.Worksheet)
      ' The parent workbook is activated first so that the sheet is activated in the right window.
      activateWorkbook(DestSheet.Parent)
      DestSheet.Activate()
   End Sub

   Public Sub ActivateChart(ByVal DestChart As Microsoft.Office.Interop.Excel.Chart)
      ' The parent workbook is activated first, as in ActivateWorksheet.
      activateWorkbook(DestChart.Parent)
      DestChart.Activate()
   End Sub

   ''' <summary>
   ''' Matches the Click signature of an Office CommandBarButton. Setting CancelDefault to True
   ''' suppresses the button's built-in action.
   ''' </summary>
   Public Delegate Sub EventHandler(ByVal ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)

End Module
