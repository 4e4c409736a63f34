Imports System.Windows.Forms

Class CACheckedListbox : Inherits CheckedListBox

    Private dropEffect As DragDropEffects
    Private OrigItemCount As Integer
    Private draggingItem(2) As String
    Private draggedFromPos As Integer
    Private listItems(0) As CAtwoItemList
    Private leftWindow As Boolean
    Private CAColl As OBSCollection
    
    Protected Overrides Sub Sort()
        'just use array sort on reporting field but take items which match and place across the array with
        Dim objArray(Items.Count - 1) As String
        Dim desc(Items.Count - 1) As String
        Dim a As Integer

        ' Runs backwards so that RemoveAt does not shift entries not yet read.
        For a = Items.Count - 1 To 0 Step -1
            objArray(a) = CType(CType(Items(a), CAtwoItemList).Value, String)
            desc(a) = CType(Items(a), CAtwoItemList).Description
            Items.RemoveAt(a)
        Next
        ' Sorts descriptions together with their reporting fields as keys.
        Array.Sort(objArray, desc)

        '''Now we have still objects but sorted alphabetically by reporting field
        Dim tempArray(UBound(objArray)) As CAtwoItemList
        For a = 0 To UBound(objArray)
            tempArray(a) = New CAtwoItemList(desc(a), objArray(a))
        Next
        ' The rebuilt entries carry no check state. sortme restores checks after this.
        Items.AddRange(tempArray)
    End Sub
    Public Sub SelectAll()
        Dim i As Integer
        For i = 0 To Items.Count - 1
            Me.SetItemChecked(i, True)
        Next
    End Sub
    Public Sub DeselectAll()
        Dim i As Integer
        For i = 0 To Items.Count - 1
            Me.SetItemChecked(i, False)
        Next
    End Sub

    Public Sub New()
        ' A single click toggles the check.
        CheckOnClick = True
    End Sub
    Public Sub AddListEntries(ByVal calc As Calculation)

        'in this routine we add all the items in an array - each array item has properties of the structure
        'filter, description, checked, position

        'items are stored in the array in the order specified by their .posotion
        'This then is placed in the list that is visible
        RemoveHandler ItemCheck, AddressOf CACheckedListbox_ItemCheck
        Me.CAColl = calc.GetCACollection

        Dim CA As String
        Dim arrayCount As Integer
        Dim i As Integer
        Items.Clear()
        Dim filteredCaColl As SortedDictionary(Of String, CATask) = calc.filteredCACollection

        'first create an array of strings so we can sort these into the correct order
        Dim Obj(0) As OBSInfo
        Dim pos(0) As Integer
        For Each Task As CATask In filteredCaColl.Values
            If Task.ReportingField = "" Then Continue For
            CA = Task.ReportingField
            Dim details As OBSInfo = CAColl.getCADetails(CA)
            details.CA = CA
            ' Accounts without a position get Count + 1, which sorts them after all placed ones.
            ' For example, with 5 filtered tasks they get 6.
            If details.position = -1 Then details.position = filteredCaColl.Count + 1
            ReDim Preserve Obj(arrayCount)
            ReDim Preserve pos(arrayCount)
            Obj(arrayCount) = details
            pos(arrayCount) = details.position
            arrayCount += 1
        Next

        If arrayCount = 0 Then
            Exit Sub
        Else
            If pos.Length > 1 Then
                ' Positions and details are sorted together, so each detail keeps its own
                ' position.
                Array.Sort(pos, Obj, 0, Obj.Length)
            End If
            'so now everything is in the correct order
            'create a 2 dimensional object and add it to the DragList -
            ReDim listItems(UBound(Obj))
            For i = 0 To UBound(Obj)
                listItems(i) = New CAtwoItemList(Obj(i).description, Obj(i).CA, True, True)
            Next
            Items.AddRange(listItems)
            OrigItemCount = Items.Count
            AllowDrop = True
            For i = 0 To Items.Count - 1
                ' Items was cleared and filled from Obj in the same order, so Obj(i) belongs to
                ' Items(i).
                SetItemChecked(i, Obj(i).checked)
            Next
        End If
        AddHandler ItemCheck, AddressOf CACheckedListbox_ItemCheck
    End Sub
    Public Sub save()
        '''''''''''save order of array in obs collection
        '''''''''' save checked status in the obs collection
        Dim list As CAtwoItemList
        Dim a As Integer
        For a = 0 To Items.Count - 1
            list = CType(Items(a), CAtwoItemList)
            Dim info As OBSInfo = CAColl.getCADetails(CType(list.Value, String))
            ' The stored position is the zero-based list index.
            info.position = a
            info.checked = IIf(GetItemCheckState(a) = CheckState.Checked, True, False)
            info.UpdateData()
        Next
    End Sub
    Public Sub save(ByVal index As Integer, ByVal newvalue As CheckState)
        '''''''''''save order of array in obs collection
        '''''''''' save checked status in the obs collection
        Dim list As CAtwoItemList
        list = CType(Items(index), CAtwoItemList)
        Dim info As OBSInfo = CAColl.getCADetails(CType(list.Value, String))
        If newvalue = CheckState.Checked Then
            info.checked = True
        Else
            info.checked = False
        End If
        info.UpdateData()
    End Sub
    Private Sub CACheckedListbox_Mousedown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        'mouse down on the listbox object
        'get details of the selected item and place in string array
        If CType(sender, CheckedListBox).Items.Count = 0 Then
            Exit Sub
        End If
        If e.X < 12 Then
            Exit Sub
        End If
        Dim index As Integer = CType(sender, CheckedListBox).IndexFromPoint(e.X, e.Y)
        If index < 0 Then
            Exit Sub
        End If
        ' The drag payload joins value, description and check state with commas and is split back
        ' at the first and last comma, so value must not contain a comma.
        Dim item As Object = CType(CType(sender, CheckedListBox).Items(index), CAtwoItemList).Value & "," & CType(CType(sender, CheckedListBox).Items(index), CAtwoItemList).Description & "," & CType(CType(sender, CheckedListBox).GetItemCheckState(index), CheckState).ToString
        draggingItem = SplitPayload(item)

        draggedFromPos = index
        dropEffect = DoDragDrop(item, DragDropEffects.Move)
        If dropEffect = DragDropEffects.Move Then
            ' If the entry at index still matches the payload, the drop landed below it. Otherwise
            ' an insert above pushed the original down one, to index + 1.
            If item = CType(CType(sender, CheckedListBox).Items(index), CAtwoItemList).Value & "," & CType(CType(sender, CheckedListBox).Items(index), CAtwoItemList).Description & "," & CType(CType(sender, CheckedListBox).GetItemCheckState(index), CheckState).ToString Then
                CType(sender, CheckedListBox).Items.RemoveAt(index)
                draggedFromPos = index
            Else
                CType(sender, CheckedListBox).Items.RemoveAt(index + 1)
                draggedFromPos = index + 1
            End If
            save()
        End If
    End Sub

    Private Sub CACheckedListbox_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        If e.Data.GetDataPresent(DataFormats.StringFormat) = True Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub CACheckedListbox_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        If e.Data.GetDataPresent(DataFormats.StringFormat) = True Then
            Dim data As String = CStr(e.Data.GetData(DataFormats.StringFormat))
            Dim droppedFields(2) As String
            'droppedFields now contains value, description, checked state
            droppedFields = SplitPayload(data)
            Dim item As New CAtwoItemList(droppedFields(1), droppedFields(0))
            Dim index As Integer = CType(sender, CheckedListBox).IndexFromPoint(CType(sender, CheckedListBox).PointToClient(New System.Drawing.Point(e.X, e.Y)))
            If index > -1 Then
                ' The dragged entry is still in the list until the drop returns. Below the source,
                ' the entry goes after the target; above it, at the target.
                If index > draggedFromPos Then
                    CType(sender, CheckedListBox).Items.Insert(index + 1, item)
                    If droppedFields(2) = "Checked" Then CType(sender, CheckedListBox).SetItemChecked(index + 1, True)
                Else
                    CType(sender, CheckedListBox).Items.Insert(index, item)
                    If droppedFields(2) = "Checked" Then CType(sender, CheckedListBox).SetItemChecked(index, True)
                End If
            Else
                ' A drop below the last entry gives index -1, so the entry is appended.
                CType(sender, CheckedListBox).Items.Add(item, droppedFields(2) = "Checked")
            End If
        End If
    End Sub

    Private Function SplitPayload(ByVal data As String) As String()
        Dim first As Integer = data.IndexOf(","c)
        Dim last As Integer = data.LastIndexOf(","c)
        Return New String() {data.Substring(0, first), data.Substring(first + 1, last - first - 1), data.Substring(last + 1)}
    End Function

    Private Sub CACheckedListbox_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DragLeave
        leftWindow = True
    End Sub

    Private Sub CACheckedListbox_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles Me.QueryContinueDrag
        If leftWindow = True Then

            ' A lower count means the source entry was already removed, so it is put back at its
            ' old place before the drag is cancelled.
            If Items.Count < OrigItemCount Then
                Dim item As New CAtwoItemList(draggingItem(1), draggingItem(0))
                Items.Insert(draggedFromPos, item)
                If draggingItem(2) = "Checked" Then SetItemChecked(draggedFromPos, True)
            End If
            e.Action = DragAction.Cancel
            leftWindow = False
        End If
    End Sub
    Private Sub loadChecked()
        Dim i As Integer
        Dim list As CAtwoItemList
        For i = 0 To Items.Count - 1
            list = CType(Items(i), CAtwoItemList)
            Dim info As OBSInfo = CAColl.getCADetails(CType(list.Value, String))
            If info.checked Then
                SetItemChecked(i, True) 'unbound checked value
            End If
        Next

    End Sub
    ''' <summary>
    ''' Sort drops the checks, loadChecked restores them from the collection, and save then stores
    ''' the new order.
    ''' </summary>
    Public Sub sortme()
        Sort()
        loadChecked()
        save()
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the state changes, so e.NewValue is saved and not the current state.
    ''' </summary>
    Private Sub CACheckedListbox_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
        save(e.Index, e.NewValue)
    End Sub
End Class
