' Represents one cost line under a task and turns it into a project line for an IEveDataInput.
' Almost every descriptive and date property is read live from parent, so parent must be set
' before any of them is used. Budget and estimate amounts are public fields, filled by the caller
' or copied in by the two baseline merge methods. The three percent values fall back to the parent
' until a setter gives this line its own value. addAssignment is the final step: it reads all of
' these properties at once and also registers the cost account.
Imports EVEngine.PrimeveraPercent

Class PrimaveraExpenseInformation
    Public parent As PrimaveraTaskInformation

    Public CostAccount As PrimaveraCostAccountInformation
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
    Public qtyUnit As String
    Public CostType As String
    Public haveTextCA As Boolean
    Public useCostAccount As Boolean
    Public haveTextOBS As Boolean
    Public useCostType As Boolean
    Private CACode As String
    Private haveCACode As Boolean
    ''' <summary>
    ''' Both default to False, which sends the line with its real start and finish dates.
    ''' </summary>
    Public isEarlyCurve As Boolean = False
    Public isLateCurve As Boolean = False


    Private percentCvalue As Double
    Private HaveOwnPercentC As Boolean = False
    Private percentWvalue As Double
    Private HaveOwnPercentW As Boolean = False
    Private percentQvalue As Double
    Private HaveOwnPercentQ As Boolean = False

''' <summary>
''' Copies the first-baseline budgets from the matching baseline line. Nothing means there is no
''' baseline counterpart, so the budgets become zero rather than keeping earlier values.
''' </summary>
Public Sub mergeBaselineAssignment(ByVal BaselineAssignment As PrimaveraExpenseInformation)
    If BaselineAssignment Is Nothing Then
        BAC = 0
        BACW = 0
        BACQ = 0
        Exit Sub
    End If
    BAC = BaselineAssignment.BAC
    BACW = BaselineAssignment.BACW
    BACQ = BaselineAssignment.BACQ
End Sub
''' <summary>
''' Reads the *2 fields of the given line, not BAC, BACW and BACQ, so the line passed in must
''' already carry its values in BAC2, BACW2 and BACQ2. Nothing zeroes them.
''' </summary>
Public Sub mergeBaseline2Assignment(ByVal BaselineAssignment As PrimaveraExpenseInformation)
    If BaselineAssignment Is Nothing Then
        BAC2 = 0
        BACW2 = 0
        BACQ2 = 0
        Exit Sub
    End If
    BAC2 = BaselineAssignment.BAC2
    BACW2 = BaselineAssignment.BACW2
    BACQ2 = BaselineAssignment.BACQ2
End Sub



    Public ReadOnly Property PercentCalcType() As PercentTypes
        Get
            Return parent.PercentCalcType
        End Get
    End Property

    Public ReadOnly Property isActive() As Boolean
        Get
            Return parent.IsActive
        End Get
    End Property

    Public ReadOnly Property project() As String
        Get
            project = parent.project
        End Get
    End Property

    ''' <summary>
    ''' Places the line one outline level below its task, e.g. a task at level 3 gives 4. With
    ''' ignoreOutline every line is flattened to level 1.
    ''' </summary>
    Public ReadOnly Property level() As Integer
        Get
            If parent.ignoreOutline Then
                Return 1
            Else
                Return parent.level + 1
            End If
        End Get
    End Property

    Public ReadOnly Property summary() As Boolean
        Get
            summary = False
        End Get
    End Property

    Public ReadOnly Property wbs() As String
        Get
            wbs = parent.wbs
        End Get
    End Property

    Public ReadOnly Property activityName() As String
        Get
            activityName = parent.ActivityName
        End Get
    End Property

    Public Property percentC() As Double
        Get

            ' Once set, the own value is used even if it is 0, and nothing resets the flag back to
            ' reading the parent.
            If HaveOwnPercentC Then
                Return percentCvalue
            End If
            Return parent.percentC
        End Get
        Set(ByVal value As Double)
            percentCvalue = value
            HaveOwnPercentC = True

        End Set
    End Property

    Public Property percentW() As Double
        Get

            If HaveOwnPercentW Then
                Return percentWvalue
            End If
            Return parent.percentW
        End Get
        Set(ByVal value As Double)
            percentWvalue = value
            HaveOwnPercentW = True
        End Set
    End Property
    Public Property percentQ() As Double
        Get

            If HaveOwnPercentQ Then
                Return percentQvalue
            End If
            Return parent.percentQ
        End Get
        Set(ByVal value As Double)
            percentQvalue = value
            HaveOwnPercentQ = True
        End Set
    End Property


    Public ReadOnly Property code() As String
        Get
            code = parent.code
        End Get
    End Property
    Public Property CostAccountCode() As String
        Get
            ' An explicitly set code wins. Otherwise the cost account code, or "" without one.
            If haveCACode Then Return CACode
            If CostAccount Is Nothing Then Return ""
            Return CostAccount.code

        End Get
        Set(ByVal value As String)
            haveCACode = True
            CACode = value
        End Set
    End Property
    ''' <summary>
    ''' Reads the current code, explicit or from CostAccount, and stores the result as an explicit
    ''' code. For example, account code "200" with suffix "-L" becomes "200-L", and later changes to
    ''' CostAccount no longer affect it. The ca property still uses CostAccount.code without the
    ''' suffix.
    ''' </summary>
    Public Sub AddCostAccountSuffix(ByVal suffix As String)
        CostAccountCode = CostAccountCode & suffix
    End Sub


    Public ReadOnly Property EarlyStart() As Date
        Get
            EarlyStart = parent.EarlyStart
        End Get
    End Property

    Public ReadOnly Property EarlyFinish() As Date
        Get
            EarlyFinish = parent.EarlyFinish
        End Get
    End Property

    Public ReadOnly Property baselineStart() As Date
        Get
            Return parent.BaselineStart
        End Get
    End Property

    Public ReadOnly Property baselineFinish() As Date
        Get
            baselineFinish = parent.baselinefinish
        End Get
    End Property

    Public ReadOnly Property baseline2Start() As Date
        Get
            Return parent.Baseline2Start
        End Get
    End Property

    Public ReadOnly Property baseline2Finish() As Date
        Get
            Return parent.baseline2finish
        End Get
    End Property

    Public ReadOnly Property LateStart() As Date
        Get
            LateStart = parent.latestart
        End Get
    End Property

    Public ReadOnly Property LateFinish() As Date
        Get
            LateFinish = parent.latefinish
        End Get
    End Property

    Public ReadOnly Property ca() As String
        Get
            ' Combines the task's text code with the cost account code when both are in use, e.g.
            ' "A1" and "200" give "A1-200". Without a cost account only the text code is used, and
            ' with neither flag the result is empty.
            If haveTextCA And useCostAccount Then
                If Not CostAccount Is Nothing Then
                    Return parent.CA & "-" & CostAccount.code
                Else
                    Return parent.CA
                End If
            ElseIf haveTextCA Then
                Return parent.CA
            ElseIf useCostAccount Then
                If Not CostAccount Is Nothing Then
                    Return CostAccount.code
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        End Get
    End Property

    Public ReadOnly Property obs() As String
        Get
            ' Same pattern as ca, with CostType in place of the cost account. An empty CostType
            ' leaves just the task's OBS text.
            If haveTextOBS And useCostType Then
                If CostType <> "" Then
                    Return parent.OBS & "-" & CostType
                Else
                    Return parent.OBS
                End If
            ElseIf haveTextOBS Then
                Return parent.OBS
            ElseIf useCostType Then
                Return CostType
            Else
                Return ""
            End If
        End Get
    End Property

    Public ReadOnly Property stage() As String
        Get
            Return parent.stage
        End Get
    End Property

    Public ReadOnly Property area() As String
        Get
            Return parent.area
        End Get
    End Property

    Public ReadOnly Property UserDefined1() As String
        Get
            Return parent.UserDefined1
        End Get
    End Property

    Public ReadOnly Property UserDefined2() As String
        Get
            Return parent.UserDefined2
        End Get
    End Property

    Public ReadOnly Property profile() As String
        Get
            Return parent.profile
        End Get
    End Property

    Public Sub addAssignment(ByVal dataInput As IEveDataInput)
        ' Early-curve lines pass each start date as both start and finish of every date pair, so
        ' the whole amount falls on one day. Late-curve lines do the same with finish dates. If
        ' both flags are set, the early curve wins.
        If isEarlyCurve Then
            dataInput.AddProjectLine(project, code, level, summary, activityName, percentC, percentW, percentQ, EarlyStart, EarlyStart, baselineStart, baselineStart, baseline2Start, baseline2Start, LateStart, LateStart, BAC, BAC2, EAC, 0, 0, BACW, BACW2, EACW, 0, BACQ, BACQ2, EACQ, 0, qtyUnit, "", wbs, ca, obs, CostAccountCode, stage, area, UserDefined1, UserDefined2, profile)
        ElseIf isLateCurve Then
            dataInput.AddProjectLine(project, code, level, summary, activityName, percentC, percentW, percentQ, EarlyFinish, EarlyFinish, baselineFinish, baselineFinish, baseline2Finish, baseline2Finish, LateFinish, LateFinish, BAC, BAC2, EAC, 0, 0, BACW, BACW2, EACW, 0, BACQ, BACQ2, EACQ, 0, qtyUnit, "", wbs, ca, obs, CostAccountCode, stage, area, UserDefined1, UserDefined2, profile)
        Else
            dataInput.AddProjectLine(project, code, level, summary, activityName, percentC, percentW, percentQ, EarlyStart, EarlyFinish, baselineStart, baselineFinish, baseline2Start, baseline2Finish, LateStart, LateFinish, BAC, BAC2, EAC, 0, 0, BACW, BACW2, EACW, 0, BACQ, BACQ2, EACQ, 0, qtyUnit, "", wbs, ca, obs, CostAccountCode, stage, area, UserDefined1, UserDefined2, profile)
        End If
        ' Registers the combined ca string, not the bare account code, as the key for the account
        ' description. Lines without a cost account add no definition.
        If CostAccount IsNot Nothing Then dataInput.AddCADefinition(ca, CostAccount.description)
    End Sub
End Class
