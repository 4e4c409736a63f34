Imports System.IO

''' <summary>
''' Test helper: writes small .mpp compound files (OpenMcdf) in the byte layouts that MPP14File and
''' MPP12File read: two tasks, and for version 14 one work resource assigned to the second task.
''' Integers and doubles are little-endian; costs are in cents, work in minutes times 1000.
''' </summary>
Friend Module MppWriter

    ''' <summary>A date as the readers take it: 2 bytes ignored, then the days since 31 Dec 1983.</summary>
    Private Function MppDate(ByVal d As Date) As Byte()
        Dim b(3) As Byte
        BitConverter.GetBytes(CShort((d - #12/31/1983#).TotalDays)).CopyTo(b, 2)
        Return b
    End Function

    ''' <summary>
    ''' VarMeta (VarMeta12 layout: 6 integers, the 3rd the entry count and the 6th the Var2Data size,
    ''' then per entry the record id, the offset and the field number) and Var2Data (at each offset
    ''' the value's length, then the value).
    ''' </summary>
    Private Class VarBuilder
        Private ReadOnly items As New List(Of Tuple(Of Integer, Integer, Byte()))
        Public Sub Add(ByVal id As Integer, ByVal field As Integer, ByVal value As Byte())
            items.Add(Tuple.Create(id, field, value))
        End Sub
        Public Sub AddString(ByVal id As Integer, ByVal field As Integer, ByVal s As String)
            Add(id, field, Text.Encoding.Unicode.GetBytes(s & ChrW(0)))
        End Sub
        Public Sub AddDouble(ByVal id As Integer, ByVal field As Integer, ByVal v As Double)
            Add(id, field, BitConverter.GetBytes(v))
        End Sub
        Public Sub Write(ByVal storage As OpenMcdf.Storage)
            Dim data As New MemoryStream, meta As New MemoryStream
            Dim dw As New BinaryWriter(data), mw As New BinaryWriter(meta)
            Dim offsets As New List(Of Integer)
            For Each it In items
                offsets.Add(CInt(data.Length))
                dw.Write(it.Item3.Length)
                dw.Write(it.Item3)
                While data.Length Mod 4 <> 0 : dw.Write(CByte(0)) : End While
            Next
            mw.Write(0) : mw.Write(0) : mw.Write(items.Count) : mw.Write(0) : mw.Write(0) : mw.Write(CInt(data.Length))
            For i = 0 To items.Count - 1
                mw.Write(items(i).Item1) : mw.Write(offsets(i)) : mw.Write(CShort(items(i).Item2)) : mw.Write(CShort(0))
            Next
            WriteStream(storage, "VarMeta", meta.ToArray)
            WriteStream(storage, "Var2Data", data.ToArray)
        End Sub
    End Class

    ''' <summary>
    ''' FixedMeta (4 integers, the 3rd the entry count, then one entry of recLen bytes per slot
    ''' holding at 4 the record's start in FixedData and at 8 a -1) and FixedData (the records back
    ''' to back and one trailing byte). A slot of Nothing gets an empty record, which the readers skip.
    ''' </summary>
    Private Sub WriteFixed(ByVal storage As OpenMcdf.Storage, ByVal recLen As Integer, ByVal records As List(Of Byte()))
        Dim data As New MemoryStream, meta As New MemoryStream
        Dim mw As New BinaryWriter(meta)
        mw.Write(0) : mw.Write(0) : mw.Write(records.Count) : mw.Write(0)
        For Each r In records
            Dim entry(recLen - 1) As Byte
            BitConverter.GetBytes(CInt(data.Length)).CopyTo(entry, 4)
            BitConverter.GetBytes(-1).CopyTo(entry, 8)
            mw.Write(entry)
            If r IsNot Nothing Then data.Write(r, 0, r.Length)
        Next
        data.WriteByte(0)
        WriteStream(storage, "FixedMeta", meta.ToArray)
        WriteStream(storage, "FixedData", data.ToArray)
    End Sub

    Private Sub WriteStream(ByVal storage As OpenMcdf.Storage, ByVal name As String, ByVal bytes As Byte())
        Using s As OpenMcdf.CfbStream = storage.CreateStream(name)
            s.Write(bytes, 0, bytes.Length)
        End Using
    End Sub

    ''' <summary>
    ''' A task's fixed record: 0 uid, 4 ID, 8 finish, 12 late start, 40 outline level, 90 percent
    ''' complete, 92 percent work complete, then start, late finish, EAC work and EAC cost at the
    ''' offsets of the version (14: 64, 110, 126, 150; 12: 106, 110, 168, 200) and for version 12
    ''' baseline work and cost at 176 and 232.
    ''' </summary>
    Private Function TaskRecord(ByVal v12 As Boolean, ByVal uid As Integer, ByVal start As Date, ByVal finish As Date, ByVal pct As Short, ByVal eacHours As Double, ByVal eacCost As Double, ByVal bacHours As Double, ByVal bacCost As Double) As Byte()
        Dim rec(If(v12, 239, 159)) As Byte
        BitConverter.GetBytes(uid).CopyTo(rec, 0)
        BitConverter.GetBytes(uid).CopyTo(rec, 4)
        MppDate(finish).CopyTo(rec, 8)
        MppDate(start).CopyTo(rec, 12)
        BitConverter.GetBytes(1S).CopyTo(rec, 40)
        BitConverter.GetBytes(pct).CopyTo(rec, 90)
        MppDate(start).CopyTo(rec, If(v12, 106, 64))
        MppDate(finish).CopyTo(rec, 110)
        BitConverter.GetBytes(eacHours * 60000).CopyTo(rec, If(v12, 168, 126))
        BitConverter.GetBytes(eacCost * 100).CopyTo(rec, If(v12, 200, 150))
        If v12 Then
            BitConverter.GetBytes(bacHours * 60000).CopyTo(rec, 176)
            BitConverter.GetBytes(bacCost * 100).CopyTo(rec, 232)
        End If
        Return rec
    End Function

    ''' <summary>
    ''' Task 1 "Design" (1-10 Jan 2024, 50 %, BAC 1000, EAC 1200, 80 h, CA1) and task 2 "Build"
    ''' (11-20 Jan 2024, BAC 500, EAC 800, 16 h, CA2); version 14 assigns resource ENG (uid 7) to
    ''' Build: BAC 500, EAC 800, 16 h. Text10 (field 70) is the options form's default CA field,
    ''' Text11 (field 317) its OBS field.
    ''' </summary>
    Public Sub WriteMpp(ByVal path As String, ByVal version As Integer)
        Dim v12 = (version = 12)
        Dim d0 = #1/1/2024#
        Using root As OpenMcdf.RootStorage = OpenMcdf.RootStorage.Create(path)
            ' MPP12File reads the CompObj stream: any name but "Microsoft Project 12.0" selects the
            ' offsets above.
            Dim comp As New MemoryStream, cw As New BinaryWriter(comp)
            Dim userType = Text.Encoding.ASCII.GetBytes("Microsoft Project 14.0" & ChrW(0))
            cw.Write(New Byte(27) {}) : cw.Write(userType.Length) : cw.Write(userType)
            WriteStream(root, ChrW(1) & "CompObj", comp.ToArray)

            Dim main As OpenMcdf.Storage = root.CreateStorage("   1" & version)
            Call New VarBuilder().Write(main.CreateStorage("TBkndOutlCode"))
            ' Slots 0 to 2 are never read as tasks.
            Dim tsk As OpenMcdf.Storage = main.CreateStorage("TBkndTask")
            Dim taskRecs As New List(Of Byte()) From {Nothing, Nothing, Nothing, _
                TaskRecord(v12, 1, d0, d0.AddDays(9), 50, 80, 1200, 80, 1000), _
                TaskRecord(v12, 2, d0.AddDays(10), d0.AddDays(19), 0, 16, 800, 16, 500)}
            WriteFixed(tsk, 47, taskRecs)
            Dim tv As New VarBuilder
            For Each t In {Tuple.Create(1, "Design", d0, d0.AddDays(9), 1000, 80, "CA1"), Tuple.Create(2, "Build", d0.AddDays(10), d0.AddDays(19), 500, 16, "CA2")}
                ' 14 name, 43/44 baseline start and finish, 6 baseline cost and 1 baseline work.
                tv.AddString(t.Item1, 14, t.Item2) : tv.Add(t.Item1, 43, MppDate(t.Item3)) : tv.Add(t.Item1, 44, MppDate(t.Item4))
                tv.AddDouble(t.Item1, 6, t.Item5 * 100) : tv.AddDouble(t.Item1, 1, t.Item6 * 60000)
                tv.AddString(t.Item1, 70, t.Item7) : tv.AddString(t.Item1, 317, "OBS1")
            Next
            tv.Write(tsk)
            If v12 Then Return

            ' Fixed2Meta: one 92-byte entry per slot, flags at 8 (4 = active).
            Dim f2 As New MemoryStream, f2w As New BinaryWriter(f2)
            f2w.Write(0) : f2w.Write(0) : f2w.Write(taskRecs.Count) : f2w.Write(0)
            For i = 0 To taskRecs.Count - 1
                Dim e(91) As Byte
                e(8) = 4
                f2w.Write(e)
            Next
            WriteStream(tsk, "Fixed2Meta", f2.ToArray)

            ' The resource: record 0 uid, 14 type (0 = work); Var2Data 10 code, 1 name, 3 group.
            Dim rsc As OpenMcdf.Storage = main.CreateStorage("TBkndRsc")
            Dim rrec(187) As Byte
            BitConverter.GetBytes(7).CopyTo(rrec, 0)
            WriteFixed(rsc, 37, New List(Of Byte()) From {rrec})
            Dim rv As New VarBuilder
            rv.AddString(7, 10, "ENG") : rv.AddString(7, 1, "Engineer") : rv.AddString(7, 3, "Staff")
            rv.Write(rsc)

            ' The assignment: record 0 uid, 4 task uid, 8 resource uid, 54 EAC work, 62 actual work,
            ' 86 EAC cost, 94 actual cost; Var2Data 32 baseline cost, 16 baseline work.
            Dim asn As OpenMcdf.Storage = main.CreateStorage("TBkndAssn")
            Dim arec(109) As Byte
            BitConverter.GetBytes(100).CopyTo(arec, 0) : BitConverter.GetBytes(2).CopyTo(arec, 4) : BitConverter.GetBytes(7).CopyTo(arec, 8)
            BitConverter.GetBytes(16.0 * 60000).CopyTo(arec, 54) : BitConverter.GetBytes(4.0 * 60000).CopyTo(arec, 62)
            BitConverter.GetBytes(800.0 * 100).CopyTo(arec, 86) : BitConverter.GetBytes(200.0 * 100).CopyTo(arec, 94)
            WriteFixed(asn, 34, New List(Of Byte()) From {arec})
            Dim av As New VarBuilder
            av.AddDouble(100, 32, 500 * 100) : av.AddDouble(100, 16, 16 * 60000)
            av.Write(asn)
        End Using
    End Sub
End Module
