''' <summary>
''' Holds one resource assignment of a task, which addAssignment sends to the host as a project
''' line. Most read-only properties forward to parent, so parent must be set before they are read.
''' level is the parent level plus one, or 1 when the parent ignores the outline. The percent
''' properties and ResourceCode fall back to the parent or the resource until they are set, so
''' setting them to 0 or "" still overrides the fallback. The mergeBaseline methods copy baseline
''' cost, work and quantity, or zero them when given Nothing. An early curve uses start dates at
''' both ends and a late curve uses finish dates. ca and obs join the parent text with "-", for
''' example parent CA "A1" and cost account "C2" give "A1-C2".
''' </summary>
Class PrimaveraAssignmentInformation
    Public parent As PrimaveraTaskInformation
    Public resource As PrimaveraResourceInformation
    Public BAC As Double
    Public BAC2 As Double
    Public EAC As Double
    Public SP As Double
    Public BACW As Double
    Public BACW2 As Double
    Public EACW As Double
    Public BACQ As Double
    Public BACQ2 As Double
    Public EACQ As Double
    Public ActualRegularCost As Double
    Public ActualOvertimeCost As Double
    Public RemainingCost As Double
    Public overtimeFactor As Double
    Public role, roleDescription As String
    Public costAccount As PrimaveraCostAccountInformation = Nothing
    Public haveTextCA As Boolean
    Public useCostAccount As Boolean
    Public haveTextOBS As Boolean
    Public useRole As Boolean
    Private rc As String
    Private haveRc As Boolean 'since this could legitimately come back as ""
    Public isEarlyCurve As Boolean = False
    Public isLateCurve As Boolean = False
    Private percentCvalue As Double
    Private HaveOwnPercentC As Boolean = False
    Private percentWvalue As Double
    Private HaveOwnPercentW As Boolean = False
    Private percentQvalue As Double
    Private HaveOwnPercentQ As Boolean = False

    Public Sub mergeBaselineAssignment(ByVal BaselineAssignment As PrimaveraAssignmentInformation)
        If BaselineAssignment Is Nothing Then
            BAC = 0
            BACW = 0
            BACQ = 0
        Else
            BAC = BaselineAssignment.BAC
            BACW = BaselineAssignment.BACW
            BACQ = BaselineAssignment.BACQ
        End If
    End Sub

    Public Sub mergeBaseline2Assignment(ByVal BaselineAssignment As PrimaveraAssignmentInformation)
        If BaselineAssignment Is Nothing Then
            BAC2 = 0
            BACW2 = 0
            BACQ2 = 0
        Else
            BAC2 = BaselineAssignment.BAC2
            BACW2 = BaselineAssignment.BACW2
            BACQ2 = BaselineAssignment.BACQ2
        End If
    End Sub

    Public ReadOnly Property PercentCalcType As PrimeveraPercent.PercentTypes
        Get
            Return parent.PercentCalcType
        End Get
    End Property

    Public ReadOnly Property isActive As Boolean
        Get
            Return parent.IsActive
        End Get
    End Property

    Public ReadOnly Property project As String
        Get
            Return parent.project
        End Get
    End Property

    Public ReadOnly Property level As Integer
        Get
            If parent.ignoreOutline Then Return 1
            Return parent.level + 1
        End Get
    End Property

    Public ReadOnly Property summary As Boolean
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property wbs As String
        Get
            Return parent.wbs
        End Get
    End Property

    Public ReadOnly Property activityName As String
        Get
            Return parent.ActivityName
        End Get
    End Property

    Public Property percentC As Double
        Get
            If HaveOwnPercentC Then Return percentCvalue
            Return parent.percentC
        End Get
        Set(value As Double)
            percentCvalue = value
            HaveOwnPercentC = True
        End Set
    End Property

    Public Property percentW As Double
        Get
            If HaveOwnPercentW Then Return percentWvalue
            Return parent.percentW
        End Get
        Set(value As Double)
            percentWvalue = value
            HaveOwnPercentW = True
        End Set
    End Property

    Public Property percentQ As Double
        Get
            If HaveOwnPercentQ Then Return percentQvalue
            Return parent.percentQ
        End Get
        Set(value As Double)
            percentQvalue = value
            HaveOwnPercentQ = True
        End Set
    End Property

    Public ReadOnly Property code As String
        Get
            Return parent.code
        End Get
    End Property

    Public ReadOnly Property qtyUnit As String
        Get
            If resource Is Nothing Then Return ""
            Return resource.qtyUnits
        End Get
    End Property

    Public Property ResourceCode As String
        Get
            If haveRc Then Return rc
            If resource Is Nothing Then Return ""
            Return resource.code
        End Get
        Set(value As String)
            haveRc = True
            rc = value
        End Set
    End Property

    Public ReadOnly Property EarlyStart As Date
        Get
            Return parent.EarlyStart
        End Get
    End Property

    Public ReadOnly Property EarlyFinish As Date
        Get
            Return parent.EarlyFinish
        End Get
    End Property

    Public ReadOnly Property baselineStart As Date
        Get
            Return parent.BaselineStart
        End Get
    End Property

    Public ReadOnly Property baselineFinish As Date
        Get
            Return parent.baselinefinish
        End Get
    End Property

    Public ReadOnly Property baseline2Start As Date
        Get
            Return parent.Baseline2Start
        End Get
    End Property

    Public ReadOnly Property baseline2Finish As Date
        Get
            Return parent.baseline2finish
        End Get
    End Property

    Public ReadOnly Property LateStart As Date
        Get
            Return parent.latestart
        End Get
    End Property

    Public ReadOnly Property LateFinish As Date
        Get
            Return parent.latefinish
        End Get
    End Property

    Public ReadOnly Property ca As String
        Get
            If haveTextCA And useCostAccount Then
                If Not costAccount Is Nothing Then
                    Return parent.CA & "-" & costAccount.code
                End If
                Return parent.CA
            End If
            If haveTextCA Then
                Return parent.CA
            End If
            If useCostAccount Then
                If Not costAccount Is Nothing Then
                    Return costAccount.code
                End If
                Return ""
            End If
            Return ""
        End Get
    End Property

    Public ReadOnly Property obs As String
        Get
            If haveTextOBS And useRole Then
                If role <> "" Then Return parent.OBS & "-" & role
                Return parent.OBS
            End If
            If haveTextOBS Then
                Return parent.OBS
            End If
            If useRole Then
                Return role
            End If
            Return ""
        End Get
    End Property

    Public ReadOnly Property stage As String
        Get
            Return parent.stage
        End Get
    End Property

    Public ReadOnly Property area As String
        Get
            Return parent.area
        End Get
    End Property

    Public ReadOnly Property UserDefined1 As String
        Get
            Return parent.UserDefined1
        End Get
    End Property

    Public ReadOnly Property UserDefined2 As String
        Get
            Return parent.UserDefined2
        End Get
    End Property

    Public ReadOnly Property profile As String
        Get
            Return parent.profile
        End Get
    End Property

    Public Sub addAssignment(ByVal dataInput As IEveDataInput)
        If isEarlyCurve Then
            dataInput.AddProjectLine(project, code, level, summary, activityName, percentC, percentW, percentQ, EarlyStart, EarlyStart, baselineStart, baselineStart, baseline2Start, baseline2Start, LateStart, LateStart, BAC, BAC2, EAC, 0, 0, BACW, BACW2, EACW, 0, BACQ, BACQ2, EACQ, 0, qtyUnit, "", wbs, ca, obs, ResourceCode, stage, area, UserDefined1, UserDefined2, profile)
        ElseIf isLateCurve Then
            dataInput.AddProjectLine(project, code, level, summary, activityName, percentC, percentW, percentQ, EarlyFinish, EarlyFinish, baselineFinish, baselineFinish, baseline2Finish, baseline2Finish, LateFinish, LateFinish, BAC, BAC2, EAC, 0, 0, BACW, BACW2, EACW, 0, BACQ, BACQ2, EACQ, 0, qtyUnit, "", wbs, ca, obs, ResourceCode, stage, area, UserDefined1, UserDefined2, profile)
        Else
            dataInput.AddProjectLine(project, code, level, summary, activityName, percentC, percentW, percentQ, EarlyStart, EarlyFinish, baselineStart, baselineFinish, baseline2Start, baseline2Finish, LateStart, LateFinish, BAC, BAC2, EAC, 0, 0, BACW, BACW2, EACW, 0, BACQ, BACQ2, EACQ, 0, qtyUnit, "", wbs, ca, obs, ResourceCode, stage, area, UserDefined1, UserDefined2, profile)
        End If
        If resource IsNot Nothing Then
            dataInput.AddResourceDefinition(ResourceCode, resource.description, resource.type, resource.group, resource.qtyUnits)
        End If
        If costAccount IsNot Nothing Then
            dataInput.AddCADefinition(ca, costAccount.description)
        End If
        If role <> "" Then
            dataInput.AddOBSDefinition(obs, roleDescription)
        End If
    End Sub

End Class
