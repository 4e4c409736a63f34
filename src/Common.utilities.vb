''' <summary>
''' Holds shared names and column numbers for a controls worksheet, with two enums of column
''' positions where the second enum picks up right after the last column of the first.
''' </summary>
Module common

    Friend Const ContolsSheetName As String = "Project Controls"
    Friend Const ETCPrime As String = "ETC'"
    Friend Const UserDefined2 As String = "Userdefined 2"

    ''' <summary>
    ''' Columns start at 1 and run without gaps to 58; each of the three measure groups (plain, W,
    ''' Q) uses the same twelve-column layout, for example EV at 12, EVW at 26 and EVQ at 38.
    ''' </summary>
    Friend Enum Control1Cols As Integer
        project = 1
        uid = 2
        guid = 3
        level = 4
        summary = 5
        task = 6
        EVPercentCompC = 7
        EVPercentCompW = 8
        EVPercentCompQ = 9
        Earlystart = 10
        EarlyFinish = 11
        EV = 12
        BAC = 13
        BAC2 = 14
        ACPercentComp = 15
        AC = 16
        ETC = 17
        EAC = 18
        CPI = 19
        CPR = 20
        F = 21
        ETCnew = 22
        EACnew = 23
        ESP = 24
        SP = 25
        EVW = 26
        BACW = 27
        BACW2 = 28
        ACWPercentComp = 29
        ACW = 30
        ETCW = 31
        EACW = 32
        CPIW = 33
        CPRW = 34
        FW = 35
        ETCWnew = 36
        EACWnew = 37
        EVQ = 38
        BACQ = 39
        BACQ2 = 40
        ACQPercentComp = 41
        ACQ = 42
        ETCQ = 43
        EACQ = 44
        CPIQ = 45
        CPRQ = 46
        FQ = 47
        ETCQnew = 48
        EACQnew = 49
        QtyUnit = 50
        WBS = 51
        CA = 52
        OBS = 53
        Resource = 54
        Stage = 55
        Area = 56
        User1 = 57
        User2 = 58
        ''' <summary>
        ''' FinalCol shares 58 with User2, so it marks the last column; a column added after User2
        ''' needs FinalCol raised as well.
        ''' </summary>
        FinalCol = 58
    End Enum

    ''' <summary>
    ''' Numbering carries on from FinalCol + 1, so these columns sit just right of the Control1Cols
    ''' block.
    ''' </summary>
    Friend Enum Control2Cols As Integer
        BACRate = 59
        BAC2Rate = 60
        EACRate = 61
    End Enum
End Module
