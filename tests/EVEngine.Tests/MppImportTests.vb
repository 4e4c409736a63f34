Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' The .mpp import (Import Project on a Microsoft Project file): the compound file read through
''' OLEStorage by the reader for its version, and the error for a file that is not one.
''' </summary>
Public Class MppImportTests

    Private Shared Function MppFile() As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), "eve" & Guid.NewGuid().ToString("N") & ".mpp")
    End Function

    ''' <summary>Imports the file into a new EVE book, resources ticked or not on MPPImportOptions.</summary>
    Private Shared Function Import(ByVal path As String, ByVal resources As Boolean) As evefile
        Dim file As New evefile
        file.createBook()
        Answer("MPPImportOptions", Sub(f)
                                       CType(f.Controls.Find("ChkResources", True)(0), CheckBox).Checked = resources
                                       PressOK(f)
                                   End Sub)
        Assert.True(file.openDataFile(path))
        Return file
    End Function

    ''' <summary>
    ''' Checks a row against the file MppWriter writes: project (the file's name), unique id,
    ''' level, summary, name, early start and finish, BAC, EAC, WBS, CA and resource.
    ''' </summary>
    Private Shared Sub AssertRow(ByVal ws As Excel.Worksheet, ByVal row As Integer, ByVal path As String, ByVal uid As Integer, ByVal level As Integer, ByVal summary As String, ByVal name As String, _
                                 ByVal start As Date, ByVal finish As Date, ByVal bac As Double, ByVal eac As Double, ByVal ca As String, ByVal resource As String)
        Assert.Equal(String.Join("|", IO.Path.GetFileNameWithoutExtension(path), uid, level, summary, name, uid, ca, resource), _
                     String.Join("|", CStr(ws.Cells(row, 1).Value), CStr(ws.Cells(row, 2).Value), CStr(ws.Cells(row, 3).Value), CStr(ws.Cells(row, 4).Value), CStr(ws.Cells(row, 5).Value), _
                                 CStr(ws.Cells(row, 33).Value), CStr(ws.Cells(row, 34).Value), CStr(ws.Cells(row, 36).Value)))
        Assert.Equal(start, CDate(ws.Cells(row, 6).Value))
        Assert.Equal(finish, CDate(ws.Cells(row, 7).Value))
        Assert.Equal(bac, CDbl(ws.Cells(row, 15).Value))
        Assert.Equal(eac, CDbl(ws.Cells(row, 17).Value))
    End Sub

    ''' <summary>
    ''' A version 14 file with resources imported: the task without an assignment is one row; the
    ''' task with one is a summary over a row of the assignment, whose percent complete is its actual
    ''' work over its EAC work (4 h of 16 h).
    ''' </summary>
    <Fact>
    Public Sub MppImportWritesTaskAndAssignmentRows()
        Harness.Run(Sub()
                        CloseAll()
                        Dim path = MppFile()
                        WriteMpp(path, 14)
                        ' Closing the options form ends the import with no row written.
                        Dim cancelled As New evefile
                        cancelled.createBook()
                        Answer("MPPImportOptions", AddressOf PressCancel)
                        Assert.False(cancelled.openDataFile(path))
                        Assert.Null(cancelled.datasheet.Cells(2, 2).Value)
                        Dim file = Import(path, True)
                        Dim ws = file.datasheet
                        AssertRow(ws, 2, path, 1, 1, "No", "Design", #1/1/2024#, #1/10/2024#, 1000, 1200, "CA1", "")
                        AssertRow(ws, 3, path, 2, 1, "Yes", "Build", #1/11/2024#, #1/20/2024#, 500, 800, "CA2", "")
                        AssertRow(ws, 4, path, 2, 2, "No", "Build", #1/11/2024#, #1/20/2024#, 500, 800, "CA2", "ENG")
                        Assert.Equal(0.25, CDbl(ws.Cells(4, 14).Value))
                        Assert.Equal(16.0, CDbl(ws.Cells(4, 24).Value))
                        Assert.Equal("Hrs", ws.Cells(4, 31).Value)
                        Assert.Null(ws.Cells(5, 2).Value)
                        Harness.Calculate(file)
                    End Sub)
    End Sub

    ''' <summary>
    ''' A file with the version 12 storage is read by MPP12File: its start, EAC and percent sit at
    ''' offsets that only that reader reads.
    ''' </summary>
    <Fact>
    Public Sub Version12FileIsReadByItsReader()
        Harness.Run(Sub()
                        CloseAll()
                        Dim path = MppFile()
                        WriteMpp(path, 12)
                        Dim ws = Import(path, False).datasheet
                        AssertRow(ws, 2, path, 1, 1, "No", "Design", #1/1/2024#, #1/10/2024#, 1000, 1200, "CA1", "")
                        AssertRow(ws, 3, path, 2, 1, "No", "Build", #1/11/2024#, #1/20/2024#, 500, 800, "CA2", "")
                        Assert.Equal(0.5, CDbl(ws.Cells(2, 14).Value))
                        Assert.Null(ws.Cells(4, 2).Value)
                    End Sub)
    End Sub

    ''' <summary>
    ''' A text file, and a compound file without a project storage, named .mpp: Import Project tells
    ''' the user (the ribbon's error handling shows the importer's message) and writes no row.
    ''' </summary>
    <Fact>
    Public Sub FileThatIsNoProjectFileReportsError()
        Harness.Run(Sub()
                        CloseAll()
                        Dim text = MppFile()
                        IO.File.WriteAllText(text, "this is plain text, not a compound file")
                        Dim other = MppFile()
                        Using root = OpenMcdf.RootStorage.Create(other)
                            root.CreateStorage("Other")
                        End Using
                        For Each path In {text, other}
                            Dim file As New evefile
                            file.createBook()
                            Dim shown As String = Nothing
                            Answer("MessageBoxForm", Sub(f)
                                                         shown = MessageText(f)
                                                         PressOK(f)
                                                     End Sub)
                            RibonActions.PerformMenuAction(Sub() file.openDataFile(path), Nothing)
                            Assert.StartsWith(IO.Path.GetFileName(path) & " is not a Microsoft Project file", shown)
                            Assert.Null(file.datasheet.Cells(2, 2).Value)
                        Next
                        Assert.Empty(Unanswered)
                    End Sub)
    End Sub
End Class
