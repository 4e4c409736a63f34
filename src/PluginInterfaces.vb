''' <summary>
''' Sets the contract between the host and import plug-ins. A plug-in lists importer GUIDs. For each
''' GUID, the default Item property gives its ImportSource, and the ...ForGuid properties give the
''' importer, menu text, file extension and descriptions. An importer gets an IEveDataInput sink and
''' an IEveUtilities helper only when it opens a file or connects, so it must keep both for its
''' later calls. The sink takes a strategy, project lines, a status date, code definitions and a
''' closing Finish call.
''' </summary>
Public Enum ImportSource
    None
    FileBased
    ServerBased
    EstiamteFileBased
End Enum
Public Interface IEvePlugIn

    ReadOnly Property PlugInName() As String

    ReadOnly Property PlugInDescription() As String

    ReadOnly Property PlugInAuthor() As String

    Function ImporterGuids() As Guid()

    ''' <summary>
    ''' Default property, so a plug-in can be indexed directly as plugIn(guid) to get that
    ''' importer's source kind.
    ''' </summary>
    Default ReadOnly Property Item(ByVal descriptor As Guid) As ImportSource

    ReadOnly Property IncludeForExtensionsByGuid(ByVal descriptor As Guid) As Boolean

    ReadOnly Property ServerMenuForGuid(ByVal descriptor As Guid) As String

    ReadOnly Property FileBasedImporterForGuid(ByVal descriptor As Guid) As IEveFileBasedImporter

    ReadOnly Property ServerBasedImporterForGuid(ByVal descriptor As Guid) As IEveServerBasedImporter

    ReadOnly Property FileExtensionForGuid(ByVal descriptor As Guid) As String

    ReadOnly Property FileDescriptionForGuid(ByVal descriptor As Guid) As String

    ReadOnly Property ServerDescriptionDescriptionForGuid(ByVal descriptor As Guid) As String

End Interface
Public Enum ImportStrategy
    [Import]
    UpdateData
    ImportEstimates
End Enum
Public Interface IEveDataInput

    Sub SetImportStrategy(ByVal strategy As ImportStrategy)

    Sub AbortImport()

    ''' <summary>
    ''' One flag per rolled-up value: the cost group (BAC, BAC2, EAC, SP), the work group (W
    ''' suffix), the quantity group (Q suffix), dates, the three percent-complete kinds and SP
    ''' percent.
    ''' </summary>
    Sub SetManualRollup(ByVal BAC As Boolean, ByVal BAC2 As Boolean, ByVal EAC As Boolean, ByVal SP As Boolean, _
                        ByVal BACW As Boolean, ByVal BACW2 As Boolean, ByVal EACW As Boolean, _
                        ByVal BACQ As Boolean, ByVal BACQ2 As Boolean, ByVal EACQ As Boolean, _
                        ByVal dates As Boolean, _
                        ByVal PercentCost As Boolean, ByVal PercentWork As Boolean, ByVal PercentQty As Boolean, _
                        ByVal SPPercent As Boolean)

    ''' <summary>
    ''' Values come in cost, work and quantity groups, each with BAC, BAC2, EAC and a variance.
    ''' Percents come before dates here, while Inputcolumns puts dates first: percentC is the 6th
    ''' parameter, but colPercentC is 13. Map fields by name, not by position.
    ''' </summary>
    Sub AddProjectLine(ByVal [project] As String, ByVal UID As String, ByVal outline As Integer, ByVal summary As Boolean, _
                       ByVal description As String, _
                       ByVal percentC As Double, ByVal percentW As Double, ByVal percentQ As Double, _
                       ByVal startDate As Date, ByVal endDate As Date, _
                       ByVal baselineStartDate As Date, ByVal baselineEndDate As Date, _
                       ByVal baseline2StartDate As Date, ByVal baseline2EndDate As Date, _
                       ByVal lateStartDate As Date, ByVal lateEndDate As Date, _
                       ByVal BAC As Double, ByVal BAC2 As Double, ByVal EAC As Double, ByVal SP As Double, ByVal CostVariance As Double, _
                       ByVal BACW As Double, ByVal BACW2 As Double, ByVal EACW As Double, ByVal WorkVariance As Double, _
                       ByVal BACQ As Double, ByVal BACQ2 As Double, ByVal EACQ As Double, ByVal QryVariance As Double, _
                       ByVal QtyUnit As String, ByVal VarianceType As String, _
                       ByVal WBS As String, ByVal CA As String, ByVal OBS As String, ByVal Resource As String, _
                       ByVal Stage As String, ByVal Area As String, ByVal UserDefined1 As String, ByVal UserDefined2 As String, ByVal profile As String)

    Sub SetStatusDate(ByVal statusDate As DateTime)

    Sub NoStatusDate()

    Sub AddCADefinition(ByVal CA As String, ByVal definition As String)

    ''' <summary>
    ''' Each Add...Definition takes a code and its text. The code parameter is named CA even when
    ''' the code is an OBS, stage, area or user code.
    ''' </summary>
    Sub AddOBSDefinition(ByVal CA As String, ByVal definition As String)

    ''' <summary>
    ''' Only resource definitions also carry a ResourceType (none, cost, work or quantity), a group
    ''' and a unit.
    ''' </summary>
    Sub AddResourceDefinition(ByVal CA As String, ByVal definition As String, ByVal type As ResourceType, ByVal group As String, ByVal Unit As String)

    Sub AddStageDefinition(ByVal CA As String, ByVal definition As String)

    Sub AddAreaDefinition(ByVal CA As String, ByVal definition As String)

    Sub AddUser1Definition(ByVal CA As String, ByVal definition As String)

    Sub AddUser2Definition(ByVal CA As String, ByVal definition As String)

    Sub Finish()

End Interface
Public Enum ReportField
    EV_E
    EV_L
    PV
    AC_E
    AC_L
    PSP
    ESP_E
    ESP_L
End Enum
Public Enum ResourceCode
    Code
    Name
    UID
End Enum
Public Enum ResourceType
    none
    Cost
    Work
    Qty
End Enum
Public Module PrimeveraPercent
    Public Enum PercentTypes
        Task
        Physical
        Cost
        Units
        Activity
    End Enum
End Module
Public Interface IEveFileBasedImporter

    ''' <summary>
    ''' ReadData and CloseFile take no arguments. The importer must therefore keep the
    ''' dataInputObject and utilities it receives here for the later calls.
    ''' </summary>
    Function OpenFile(ByVal path As String, ByVal dataInputObject As IEveDataInput, ByVal utilities As IEveUtilities) As Boolean

    Sub ReadData()

    Sub CloseFile()

End Interface
Public Interface IEveServerBasedImporter

    ''' <summary>
    ''' openProject, ReadData and CloseConnection take no arguments, so the sink and utilities given
    ''' here must be kept by the importer.
    ''' </summary>
    Function ConnectToServer(ByVal dataInputObject As IEveDataInput, ByVal utilities As IEveUtilities) As Boolean

    Function openProject() As Boolean

    Sub ReadData()

    Sub CloseConnection()


End Interface

Public Interface IEveUtilities
    Sub PreForm()
    Sub PostForm()

    Function GetProgressBar(ByVal title As String) As IEveProgressMeter
    ''' <summary>
    ''' Neither openFileDialouge nor getCurrentExcel has an As clause, so both return Object.
    ''' </summary>
    Function openFileDialouge(ByVal FilterText As String, ByVal Caption As String)
    Function getCurrentExcel()
    Function stripUnits(ByVal unitstring As String) As String
End Interface
''' <summary>
''' These members are the same kinds as MPPpercentTypes but in a different order. PercentComp is 1
''' here and 0 there, so the values of the two enums are not interchangeable.
''' </summary>
Public Enum MPXMLpercentTypes
    PercentResource
    PercentComp
    PercentWork
    PercentPhysical
    PercentNumber
End Enum
Public Enum MPPpercentTypes
    PercentComp
    PercentWork
    PercentPhysical
    PercentResource
End Enum
Public Enum InputEstimateColumns
    ColProject
    ColUID
    ColDescription
    ColBAC
    ColSP
    ColBACW
    ColBACQ
    ColQtyUnit
    ColWBS
    ColCA
    colOBS
    colResource
    colStage
    colArea
    colUserDefined1
    ColUserDefined2
    ColProfile
    ''' <summary>
    ''' These two are aliases, not new columns. LastMandatoryColumn shares ColWBS's value of 8, and
    ''' LastColumn shares ColProfile's value of 16. A column added after ColProfile stays outside
    ''' LastColumn until this line is changed.
    ''' </summary>
    LastMandatoryColumn = InputEstimateColumns.ColWBS
    LastColumn = InputEstimateColumns.ColProfile
End Enum
Public Enum Inputcolumns
    ColProject
    ColUID
    ColOutlineLevel
    ColSummary
    ColDescription
    ColStartDate
    ColEndDate
    ColBaselineStartDate
    ColBaselineEndDate
    ColBaseline2StartDate
    ColBaseline2EndDate
    ColLateStartDate
    ColLateEndDate
    colPercentC
    ColBAC
    ColBAC2
    ColEAC
    ColSP
    ColCostVariance
    colPercentW
    ColBACW
    ColBACW2
    ColEACW
    ColWorkVariance
    colPercentQ
    ColBACQ
    ColBACQ2
    ColEACQ
    ColQtyVariance
    ColQtyUnit
    ColVarianceType
    ColWBS
    ColCA
    ColOBS
    ColResource
    ColStage
    ColArea
    colUserDefined1
    ColUserDefined2
    ColProfile
    ''' <summary>
    ''' Same aliasing as above. ColWBS is 31 and ColProfile is 39, so there are 32 columns from
    ''' ColProject through ColWBS and 40 in all.
    ''' </summary>
    LastMandatoryColumn = Inputcolumns.ColWBS
    LastColumn = Inputcolumns.ColProfile
End Enum
Public Interface IEveProgressMeter
    Sub SetMax(ByVal max As Integer)
    Sub IncrementProgress()
    Sub IncrementProgress(ByVal amount As Integer)
    Sub SetCurrentProgress(ByVal amount As Integer)
    Sub Completed()
    Sub Close()
End Interface
