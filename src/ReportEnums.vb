''' <summary>
''' Declares the selector values used by reporting: report grouping, unit scale, code filters and
''' field kinds, value formats, calculated-row offsets, chart line colours, validity rules, graph
''' types and format flags. Most are plain sequences numbered from 0. valueType is a bit set, and
''' offsetConstantEnum sets two explicit values partway through.
''' </summary>
Friend Enum PeriodReportType
    ByWBS
    byCA
    byProject
    ByProjectByCA
End Enum
Friend Enum UnitScale As Integer
    Units
    Hundreds
    Thousands
    Millions
End Enum
Friend Enum CAFilter As Integer
    Equal
    NotEqual
    Contains
    NotContain
    BeginsWith
    EndsWith
End Enum
Friend Enum CAfieldType As Integer
    CA
    OBS
    Resource
    CAResource
    Stage
    Area
    User1
    User2
    Project
    None
    Task
    Comitted
    ContractType
    Awarded
    Variation
    Milestone

End Enum
Friend Enum CAtypeField As Integer
    PO
    Contract
    unspecified
End Enum
''' <summary>
''' Each value is a power of two, so formats combine with Or. typeAll is 7, which is typeCost 1 +
''' typeWork 2 + typeQty 4, and typeUnformatted is 0, which sets no bit.
''' </summary>
Friend Enum valueType As Integer
    typeUnformatted = 0
    typeCost = 1
    typeWork = 2
    typeQty = 4
    typeAll = 7
    typeIndex = 8
    typePercent = 16
    typeDate = 32
    typeInteger = 64
    typeSP = 128
    typeApostrophy = 256
    typenumber = 512
    typeTCPIIndex = 1024
End Enum
Friend Enum ProjectControlsUpdate
    cost
    work
    qty
End Enum
Friend Enum VariationType
    None
    Approved
    notApproved
End Enum
Friend Enum offsetConstantEnum
    EVECalculatedRowOffBACEarly
    EVECalculatedRowOffBACLate
    EVECalculatedRowOffBACBaseline
    EVECalculatedRowOffEACEarly
    EVECalculatedRowOffEACLate
    EVECalculatedRowOffSPEarly
    EVECalculatedRowOffSPLate
    EVECalculatedRowOffSPBaseline
    EVECalculatedRowOffBAC2Early
    EVECalculatedRowOffBAC2Late
    EVECalculatedRowOffBAC2Baseline2
    ''' <summary>
    ''' The first eleven members are offsets 0 to 10, so EveCalculatedRowLast equals
    ''' EVECalculatedRowOffBAC2Baseline2 and EVECalculatedRowHeight (11) counts them. AllEarly
    ''' continues at 12 and DataSP ends at 19. An offset inserted above must move both explicit
    ''' values, or it will collide with them.
    ''' </summary>
    EveCalculatedRowLast = 10
    EVECalculatedRowHeight = 11
    AllEarly
    AllLate
    AllBaseline
    AllBaseline2
    DataBAC
    DataBAC2
    DataEAC
    DataSP
End Enum
Friend Enum LineColours As Integer
    Random
    PV
    EV_E
    EV_L
    AC_E
    AC_L
    AC_BAC_E
    AC_BAC_L
    ETC_E
    ETC_L
    PSP
    ESP_E
    ESP_L
    BAC
    EAC
    SP
    CV_E
    CV_L
    SV_E
    SV_L
    CPI_E
    CPI_L
    SPI_E
    SPI_L
    P_E
    P_L
    Average
End Enum
Friend Enum OutputValidWhenEnum As Integer
    AlwaysValid
    ValidWhenNoFilters
    ValidWhenFilterEqualsCA
End Enum
Friend Enum DoDProjectPhase
    Development
    Production
End Enum
Friend Enum GraphType
    XYScatter
    Line
    Column
End Enum
Friend Enum DOD1Type
    NONE
    EV_E
    EV_L
    EVR_E
    EVR_L
End Enum
''' <summary>
''' Format flags for Utils.formatCells. normal sets no flag, so the cells keep a plain font.
''' </summary>
Friend Enum FontFormatEnum As Integer
    normal = 0
End Enum
''' <summary>
''' Format flags for Utils.formatCells on data rows. formatCells has no shading flag, so
''' shadingData sets none and leaves the cells as they are.
''' </summary>
Friend Enum ShadingType As Integer
    shadingData = 0
End Enum
