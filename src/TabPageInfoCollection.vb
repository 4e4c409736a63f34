Imports System.Windows.Forms
Class TabPageInfoCollection
    ''' --------------------------------------
    ''' <summary>A collection item that contains instances of TabPageInfo</summary>
    ''' --------------------------------------
    Public tabPageInfos As New Collection


    Private multipageAccessor As TabPageAccessor
    ''' --------------------------------------
    ''' <summary>Create a new instance, specifying the control associated</summary>
    '''
    ''' <param name="multipageCtrl">The control containing the tab pages</param>
    ''' --------------------------------------
    Public Sub New(ByRef multipageCtrl As TabPageAccessor)
        multipageAccessor = multipageCtrl
    End Sub

    ''' --------------------------------------
    ''' <summary>If we get a filter change then the settings
    '''           can change, so check it all</summary>
    '''
    ''' <param name="haveFilter">True if there are filters,
    '''           false if none</param>
    ''' --------------------------------------
    Public Sub actionFilterChange(ByVal haveFilter As Boolean, ByVal CAEqualsFilter As Boolean)
        Dim tabpageToGoTo As TabPage = multipageAccessor.MyTabControl.SelectedTab
        'Check for no filters,
        '   or CA Equals Filter
        '   or no filters possible outputs
        '
        'First Remove or Re-Add any tabpages as necessary
        If haveFilter Then
            If CAEqualsFilter Then
                removePagesOfType(OutputValidWhenEnum.ValidWhenNoFilters)
                addIfMissingPagesOfType(OutputValidWhenEnum.ValidWhenFilterEqualsCA)
            Else
                removePagesOfType(OutputValidWhenEnum.ValidWhenFilterEqualsCA)
                removePagesOfType(OutputValidWhenEnum.ValidWhenNoFilters)
            End If
        Else
            addIfMissingPagesOfType(OutputValidWhenEnum.ValidWhenNoFilters)
            removePagesOfType(OutputValidWhenEnum.ValidWhenFilterEqualsCA)
        End If

        'Return to the previously selected tabpage if it is still present
        multipageAccessor.SetToActiveIfInPages(tabpageToGoTo)
    End Sub
    ''' --------------------------------------
    ''' <summary>Return a String literal based on the Enumeration </summary>
    ''' --------------------------------------
    Public Function filterMsg(ByVal outputValidWhen As OutputValidWhenEnum) As String
        Select Case outputValidWhen
            Case OutputValidWhenEnum.ValidWhenFilterEqualsCA
                Return " An CA Equals Filter."
            Case OutputValidWhenEnum.ValidWhenNoFilters
                Return " No Filters."
            Case Else
                Throw New ApplicationException("Invalid outputValidateWhen passed to TabPageInfoCollection.filtermsg")
        End Select
    End Function

    ''' --------------------------------------
    ''' <summary>Given a TabPageInfo object, determine if its 
    '''          controls should be unchecked and remove it from the 
    '''          specified tab control</summary>
    '''
    ''' <param name="tabPageInf">The TabPageInfo object containing 
    '''          details of the ePage to be removed</param>
    ''' --------------------------------------
    Private Sub RemovePage(ByVal tabPageInf As TabPageInfo)
        Dim ctrl As CheckBox
        Dim msgSent As Boolean

        For Each ctrl In tabPageInf.EnabledControlsColl
            If ctrl.Checked Then
                ctrl.Checked = False
                If Not msgSent Then
                    MsgBox("The " & tabPageInf.TabPageDescription & _
                           " is no longer available, it will be disabled. This report " & _
                           "or graph requires " & _
                         filterMsg(tabPageInf.OutputValidWhen))
                    msgSent = True
                End If
            End If
        Next

        multipageAccessor.removePage(tabPageInf.TabPageName)
    End Sub
    ''' --------------------------------------
    ''' <summary>Given a TabPageInfo object, determine if its 
    '''          tabpage should be added to the tabcontrol, if 
    '''          it isn't already there</summary>
    '''
    ''' <param name="tabpageInf">The TabPageInfo object 
    '''          representing the tabpage to be added.</param>
    ''' --------------------------------------
    Private Sub AddPage(ByVal tabpageInf As TabPageInfo)
        Dim index As Integer

        index = multipageAccessor.indexOf(tabpageInf.TabPageName)

        If index = -1 Then
            Dim dimension As System.Drawing.Size = tabpageInf.TabPage.Size
            Dim nulldimension As New System.Drawing.Size(0, 0)

            'If the tabpage has no size (has no controls)
            'then don't add it
            If dimension.Equals(nulldimension) Then
                Return
            End If
            multipageAccessor.MyTabControl.TabPages.Add(tabpageInf.TabPage)
        End If
    End Sub


    ''' --------------------------------------
    ''' <summary>Remove all tabpages of specified types</summary>
    '''
    ''' <param name="OutputValidWhen">The type of tabpage being considered</param>
    ''' --------------------------------------
    Private Sub removePagesOfType(ByVal OutputValidWhen As OutputValidWhenEnum)
        Dim tpInfo As TabPageInfo

        For Each tpInfo In tabPageInfos
            If tpInfo.OutputValidWhen = OutputValidWhen Then

                RemovePage(tpInfo)

            End If
        Next
    End Sub
    ''' --------------------------------------
    ''' <summary>Add any TabPages of the specified type that may be absent</summary>
    '''
    ''' <param name="OutputValidWhen">The type for TabPageInfos under consideration.</param>
    ''' --------------------------------------
    Private Sub addIfMissingPagesOfType(ByVal OutputValidWhen As OutputValidWhenEnum)
        Dim tpInfo As TabPageInfo

        For Each tpInfo In tabPageInfos
            If tpInfo.OutputValidWhen = OutputValidWhen Then

                AddPage(tpInfo)

            End If
        Next
    End Sub
End Class
