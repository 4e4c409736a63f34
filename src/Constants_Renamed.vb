''' <summary>
''' Holds the fixed values that the rest of the program shares. These are the version and
''' file-revision numbers, workbook sheet names, and 1-based row and column positions for each data
''' sheet. It also holds control-cell addresses, registry key and value names, and the short and
''' long labels for the earned-value metrics. Many metric labels come in pairs, an _E value and an
''' _L value, where the late form adds "(L)" or " (Late)". The label functions take a valueType
''' argument and choose Cost, Work or Quantity wording; they throw ApplicationException for a type
''' they do not handle. The caption helpers at the end instead return an empty string when no case
''' matches. Members of a Module are shared and can be used without qualification, and each Const
''' value is compiled into every caller, so changing one means rebuilding the code that uses it.
''' </summary>
Module Constants_Renamed

#Region " Version Numbers"

    'These constants are here to describe the version of type of this 
    'application.

    Public Const EVEMajor As Integer = 8
    ''' <summary>
    ''' EVEMinor and EVEPatch extend EVEMajor into a three-part number, 8.2.3 with the values here.
    ''' The product and text version constants below are kept apart from these integers.
    ''' </summary>
    Public Const EVEMinor As Integer = 2
    Public Const EVEPatch As Integer = 3

    ''' <summary>
    ''' Edition label stored as text. Nothing in this module branches on it.
    ''' </summary>
    Public Const EVEProduct As String = "Standard"


    ''' <summary>
    ''' Free-form release label. Nothing ties it to the numeric major, minor and patch values above,
    ''' so changing one leaves the other as it was.
    ''' </summary>
    Public Const MarketingVersion As String = "2015 R2c"
    Public Const EVEAdditionalVersion As String = ""
    'Constants used for worksheet Control2 tab
    Public Const EVEControlRev As Integer = 5
    'file rev. history
    ' Rev 2 - April 21, 2013
    '          Updated to work correctly with excel 32bit and 64 but
    '          updated verion in info.
    '
    'Rev 3 - April 22, 2013
    '          Updated all the GUIDs
    '          Updated npoi.dll using different GUI and possibly strong name
    '
    'Rev 4 - July 13, 2013
    '          Added AT metric
    '          Updated Base and Escalation Index formulas to show index base date and current date
    '          Added opened, created and modified information to the save file dialog
    '          Fixed overlapping with custom toolbar in excel 2003
    'Rev 5 - September 01, 2013
    '          Fixed a bug involving program using the wrong field for funciton calculations
    'Rev 6 - September 26, 2013
    '          Added the new time metrics PD, ED, SVt, SPIt, IEACt
    '          Fixed some bugs involving SV(t)
    'Rev 7 - October 3, 2013
    '          Fixed a bug that would cause the generated reports to crash if the task name
    '          Contained a backslash, ':','*','?','[',']', or '|'
    'Rev 8 - October 15, 2013
    '          Added check so only a valid sharepoint URL can be entered
    'Rev 9 - November 4, 2013
    '          Changed long series charts to horizontal
    '          Added ability for alternate fiscal year starts
    '          Added ability to edit the displayed OBS and CA name on the sliver bar
    'Rev 10 - December 10, 2013
    '          Fixed a bug causing files to lock if save file name contained a period.
    '          Added the MEAC report
    '          Updated cross function summaries to now include custom, historical, and management reserves changes
    '          Added ability to remove management reserves from historical analysis
    '          Change period to number of periods analysis
    'Rev 11 - January 9, 2014
    '          Updated installer
    '          Changed the port on where saves default port should bind to for olap cude
    'Rev 12 - January 25, 2014
    '          Added detailed notes on formula and metric descriptions
    'Rev 13 - February 11, 2014
    '          Updated to use the latest NPOI
    'Rev 14 - February 18, 2014
    '          Made changes that allow a group of plugins to be picked
    'Rev 15 - February 18, 2014
    '          Restructure readxml.cs for easy of use to plugin writers
    'Rev 16 - May 2, 2014
    '          Made some changes to labels for EV Analyzer charts.
    'Rev 17 - May 19, 2014
    '          Fixed a bug that caused the Certificate Ledger worksheet
    '          to not display properly
    'Rev 18 - September 2, 2014
    '          Added Union and Exclude to key performance indicators
    'Rev 19 - September 12, 2014
    '          Added PPAC, PAC, PVAC, and NSV metrics
    'Rev 20 - October 29, 2014
    '          Added ability to set CPI period
    'Rev 21 - November 3, 2014
    '          removed ability to slice by WBS
    '          Made cross analsysis summary primary and secondary field new option.
    'Rev 22 - December 3, 2014
    '          introduced progress to date report
    'Rev 23 - December 3, 2014
    '          Reintroduced WBS grouping in cross function reports
    'Rev 24 - December 12, 2014
    '          Added Total $ and Hours used at complete and period summary. Renamed Net Source Value
    '          to Management Reserve Changes. Re-ranked reports in cross function sumary tab.
    'Rev 25 - December 16, 2014
    '          Fixed a bug that caused metrics and exceptions tables to not reresh
    'Rev 26 - January 26, 2015
    '          Fixed a bug requiring an extra field in summary data for UDF's
    'Rev 27 - February 9, 2015
    '          Fixed bug that set static data to display actual data when running proejcts with only static data.
    'Rev 28 - February 17, 2015
    '          Fixed a problem with crashing due to not specifiing an import format.
    'Rev 29 - March 10, 2015
    '          Added the ability to specify primary split type and secondary type in cash potition and PMR export
    '          Added buttons to add plugin calculations to raw EVE Project Data
    '          Added buttons to add or remove project/group data
    '          Fixed bug that caused odd dates to appear on slack and float graphs
    'Rev 30 - March 18, 2015
    '          Fixed bug that caused periodic sheets to lag creating after renaming project
    '          Added more plugin support functions
    'Rev 31 - March 19, 2015
    '          Removed an InvokeRequired exception
    'Rev 32 - April 14, 2015
    '          Resolved a bug with the imported tasks showing up twice
    '          Removed 'All Projects' from       Project Legend when only one project is present
    'Rev 33 - May 5, 2015
    '          resolved a bug generated by only having physical percent complete in a file
    'Rev 34 - Aug 21, 2015
    '          Made compatible with old data files.
    'Rev 35 - Sept 8, 2015
    '          Made compatibile with old data files in grouping Analysis
    'Rev 36 - Oct 6, 2015
    '          Updated ERvic versioning to match EVEng
    '          This revision and control revision 5 requires rollups for periodic data calculations
    '          to be stored in the periodic sheets now rather than generated as partof the file
    '          to cut down on workbook size, as well as data importing speed.
    '            
    Public Const EVEFileRev As Integer = 36

#End Region

#Region "Constants"
    'used as a zero value to help with rounding
    Public Const ZeroValue As Double = 0.01
    'when reading sheets, used to stop at a given number of non-data rows
    Public Const BlankLinesAllowed As Integer = 20

    'Sheet names are changed with EVE Control rev.
    Public Const EVESheetControl As String = "Control4"
    ''' <summary>
    ''' Tab names of the sheets that hold task data, actuals, history and the lookup tables. These
    ''' are Const strings, so their text is copied into each caller at compile time; renaming a
    ''' sheet means rebuilding every project that refers to these names.
    ''' </summary>
    Public Const EVESheetData As String = "EVE Project Data"
    ''' <summary>
    ''' EVEActualDataName and EVEActualsImportName hold different text ("EVE Raw Actuals Data"
    ''' versus "Actuals"), so the two cannot be used interchangeably to name the same sheet.
    ''' </summary>
    Public Const EVEActualDataName As String = "EVE Raw Actuals Data"
    Public Const EVEActualsImportName As String = "Actuals"
    Public Const EVEHistoricalName As String = "EVE Historical Data"
    Public Const EVESheetCA As String = "CA Data"
    Public Const EVESheetOBS As String = "OBS Data"
    Public Const EVESheetResource As String = "Resource Data"
    Public Const EVESheetStage As String = "Stage Data"
    Public Const EVESheetArea As String = "Area Data"
    Public Const EVESheetUser1 As String = "User1 Data"
    Public Const EVESheetUser2 As String = "User2 Data"
    Public Const EVESheetProject As String = "Project Names"
    ''' <summary>
    ''' EVESheetMilestone is also what GetGroupingfieldName and GetShortGroupingfieldName return for
    ''' CAfieldType.Milestone. Editing it changes both the sheet name and the grouping captions.
    ''' </summary>
    Public Const EVESheetMilestone As String = "Milestone"
    Public Const EVECertSheet As String = "Certificate"
    Public Const EVEEscalation As String = "Escalation Indicies"
    Public Const EVEWBSSummary As String = "Summary Tasks"
    Public Const EVEManagementReserveName As String = "Management Reserve"
    ''' <summary>
    ''' The payment ledger sheet name is paired with the CertificateAudit column positions further
    ''' down. EVECertSheet is a separate sheet name.
    ''' </summary>
    Public Const EVECertificateAuditName As String = "Payment Ledger"

#End Region

#Region "Rowstart Columns and rows"
    'Rows and columns where data can be read from the EVE Project Data worksheet
    Public Const EVECalculatedRowHeadingStart As Integer = 8
    ''' <summary>
    ''' Calculated sheets put their heading on row 8 and start their data on row 9, the row directly
    ''' below.
    ''' </summary>
    Public Const EVECalculatedRowDataStart As Integer = 9
    ''' <summary>
    ''' On the task data sheet the heading is row 1 and records start on row 2, with the first
    ''' column at 1. All of these positions are 1-based worksheet indices, not 0-based array
    ''' offsets.
    ''' </summary>
    Public Const EVEDataRow As Integer = 2
    Public Const EVEDataRowHeading As Integer = 1
    Public Const EVEDataCol As Integer = 1

    'Columns in Smartsheet
    Public Const EVEDataColProject As Integer = 1
    ''' <summary>
    ''' Task-row columns run from 1 to 43 with no gaps. EVEDataColStart and EVEDataColEnd bound that
    ''' range, so inserting a column means renumbering every later constant and raising
    ''' EVEDataColEnd.
    ''' </summary>
    Public Const EVEDataColUID As Integer = 2
    Public Const EVEDataColOutlineLevel As Integer = 3
    Public Const EVEDataColSummary As Integer = 4
    Public Const EVEDataColTask As Integer = 5
    Public Const EVEDataColStartDate As Integer = 6
    Public Const EVEDataColEndDate As Integer = 7
    ''' <summary>
    ''' Each date pair sits in adjacent columns, start first and then end: current dates in 6 and 7,
    ''' baseline in 8 and 9, second baseline in 10 and 11, and late dates in 12 and 13.
    ''' </summary>
    Public Const EVEDataColBaselineStartDate As Integer = 8
    Public Const EVEDataColBaselineEndDate As Integer = 9
    Public Const EVEDataColBaseline2StartDate As Integer = 10
    Public Const EVEDataColBaseline2EndDate As Integer = 11
    Public Const EVEDataColLateStartDate As Integer = 12
    Public Const EVEDataColLateEndDate As Integer = 13
    ''' <summary>
    ''' Columns 14 to 31 form three parallel blocks. Cost uses 14 to 20: percent, BAC, BAC2, EAC,
    ''' SP, cost variance and SP variance. Work uses 21 to 25 and quantity uses 26 to 31, with the
    ''' unit text in 31. Only the cost block carries sell-price columns.
    ''' </summary>
    Public Const EVEDataColPercentC As Integer = 14
    Public Const EVEDataColBAC As Integer = 15
    Public Const EVEDataColBAC2 As Integer = 16
    Public Const EVEDataColEAC As Integer = 17
    Public Const EVEDataColSP As Integer = 18
    Public Const EVEDataColCostVariance As Integer = 19
    Public Const EVEDataColSPVariance As Integer = 20
    Public Const EVEDataColPercentW As Integer = 21
    Public Const EVEDataColBACW As Integer = 22
    Public Const EVEDataColBACW2 As Integer = 23
    Public Const EVEDataColEACW As Integer = 24
    Public Const EVEDataColWorkVariance As Integer = 25
    Public Const EVEDataColPercentq As Integer = 26
    Public Const EVEDataColBACQ As Integer = 27
    Public Const EVEDataColBACQ2 As Integer = 28
    Public Const EVEDataColEACQ As Integer = 29
    Public Const EVEDataColQtyVariance As Integer = 30
    Public Const EVEDataColqtyUnit As Integer = 31
    ''' <summary>
    ''' The variance type column sits between the quantity block and the breakdown fields.
    ''' </summary>
    Public Const EVEDataColVarianceType As Integer = 32
    ''' <summary>
    ''' Columns 33 to 41 hold the breakdown fields (WBS, CA, OBS, Resource, Stage, Area, two user
    ''' fields, Milestone). They are in the same order as actuals columns 6 to 14, so a field's task
    ''' column is always its actuals column plus 27. For example, CA is 34 here and 7 on the actuals
    ''' sheet.
    ''' </summary>
    Public Const EVEDataColWBS As Integer = 33
    Public Const EVEDataColCA As Integer = 34
    Public Const EVEDataColOBS As Integer = 35
    Public Const EVEDataColResource As Integer = 36
    Public Const EVEDataColStage As Integer = 37
    Public Const EVEDataColArea As Integer = 38
    Public Const EVEDataColUserDefined1 As Integer = 39
    Public Const EVEDataColUserDefined2 As Integer = 40
    Public Const EVEDataColMilestone As Integer = 41
    Public Const EVEDataColProfile As Integer = 42
    ''' <summary>
    ''' GUID is the last task column, which is why EVEDataColEnd below has the same value. A column
    ''' added after it must move EVEDataColEnd as well.
    ''' </summary>
    Public Const EVEDataColGUID As Integer = 43
    ''' <summary>
    ''' Start and End give the inclusive span 1 to 43, which is 43 columns in all.
    ''' </summary>
    Public Const EVEDataColStart As Integer = 1
    Public Const EVEDataColEnd As Integer = 43

    ''' <summary>
    ''' Actuals sheet layout: heading in row 1 and records from row 2. The project is in column 1
    ''' and the date in column 2.
    ''' </summary>
    Public Const EVEActualRowHeading As Integer = 1
    Public Const EVEActualRowstart As Integer = 2
    Public Const EVEActualColProject As Integer = 1
    Public Const EVEActualColDate As Integer = 2
    ''' <summary>
    ''' Cost, work and quantity actuals sit side by side in columns 3 to 5, ahead of the breakdown
    ''' fields.
    ''' </summary>
    Public Const EVEActualColActCost As Integer = 3
    Public Const EVEActualColActWork As Integer = 4
    Public Const EVEActualColActQty As Integer = 5
    Public Const EVEActualColWBS As Integer = 6
    Public Const EVEActualColCA As Integer = 7
    Public Const EVEActualColOBS As Integer = 8
    Public Const EVEActualColResource As Integer = 9
    Public Const EVEActualColStage As Integer = 10
    Public Const EVEActualColArea As Integer = 11
    Public Const EVEActualColUserDefined1 As Integer = 12
    Public Const EVEActualColUserDefined2 As Integer = 13
    Public Const EVEActualColMilestone As Integer = 14
    ''' <summary>
    ''' The fixed actuals columns end at Milestone (14), so EVEActualColEnd is 14. Any additional
    ''' columns begin at EVEActualColOtherStart, one past the end. For example, a sheet with two
    ''' extra columns uses columns 15 and 16 for them.
    ''' </summary>
    Public Const EVEActualColOtherStart As Integer = 15
    Public Const EVEActualColEnd As Integer = 14
    ''' <summary>
    ''' First actuals column. It is the same column as the project field.
    ''' </summary>
    Public Const EVEActualColstart As Integer = 1

    ''' <summary>
    ''' Summary-task sheet layout with the heading in row 1. UID and WBS come first, then project
    ''' and description, then the breakdown fields, ending with a GUID in column 13. This sheet has
    ''' no resource column, unlike the task and actuals sheets.
    ''' </summary>
    Public Const EVEwbsHeadingRow As Integer = 1
    Public Const EVEwbsColUID As Integer = 1
    Public Const EVEwbsColWBS As Integer = 2
    Public Const EVEwbsColProject As Integer = 3
    Public Const EVEwbsColDescription As Integer = 4
    Public Const EVEwbsColCA As Integer = 5
    Public Const EVEwbsColOBS As Integer = 6
    Public Const EVEwbsColStage As Integer = 7
    Public Const EVEwbsColArea As Integer = 8
    Public Const EVEwbsColUserDefined1 As Integer = 9
    Public Const EVEwbsColUserDefined2 As Integer = 10
    Public Const EVEwbsColMilestone As Integer = 11
    Public Const EVEwbsColProfile As Integer = 12
    Public Const EVEwbsColguid As Integer = 13

    ''' <summary>
    ''' History rows are keyed by project (column 1), CA (column 2) and type (column 3). Values
    ''' begin at column 4, to the right of those three keys.
    ''' </summary>
    Public Const EVEHistoryColProject As Integer = 1
    Public Const EVEHistoryColCA As Integer = 2
    Public Const EVEHistoryColType As Integer = 3
    Public Const EVEHistoryColStart As Integer = 4
    Public Const EVEHistoryRowHeading As Integer = 1
    Public Const EVEHistoryRowByProject As Integer = 2
    ''' <summary>
    ''' The date row and the heading row are both row 1, so the heading row also carries the dates.
    ''' </summary>
    Public Const EVEHistoryRowDate As Integer = 1
    ''' <summary>
    ''' Named history rows: project totals on row 2, the undefined CA on row 10, and general data
    ''' from row 17 onward.
    ''' </summary>
    Public Const EVEHistoryRowUndefinedCA As Integer = 10
    Public Const EVEHistoryRowStart As Integer = 17

    Public Const NAString As String = "N/A"
    ''' <summary>
    ''' Marker for an unspecified CA. It begins and ends with CADelimiter. strlDataType treats a
    ''' quantity description equal to this marker like a blank one and falls back to the generic
    ''' wording.
    ''' </summary>
    Public Const CAUnspecifiedString As String = "~*~"
    ''' <summary>
    ''' Single-character separator. Because the unspecified marker contains it, Split("~*~", "~")
    ''' yields three pieces ("", "*", ""). A combined value holding that marker therefore does not
    ''' split into whole keys.
    ''' </summary>
    Public Const CADelimiter As String = "~"
    ''' <summary>
    ''' Readable text shown for the unspecified CA, paired with the marker above.
    ''' </summary>
    Public Const CAUnspescifiedText As String = "Unspecified"
    ''' <summary>
    ''' Label for the combined row across all projects, together with the project-level total
    ''' caption on the next line.
    ''' </summary>
    Public Const TotalProjectName As String = "All Projects"
    Public Const TotalCAText As String = "Project Total"


    'Data for OBSData worksheet
    Public Const OBSDataOBS As Integer = 1
    ''' <summary>
    ''' OBS sheet columns: code in 1, description in 2 and group in 3.
    ''' </summary>
    Public Const OBSDataDescription As Integer = 2
    Public Const OBSDataGroup As Integer = 3

    'Data for CAData worksheet
    Public Const CADataCA As Integer = 1
    ''' <summary>
    ''' CA sheet columns run from 1 to 30. CADataEnd equals the last one (Notes), so a loop from 1
    ''' to CADataEnd visits every column.
    ''' </summary>
    Public Const CADataDescription As Integer = 2
    Public Const CADataGroup As Integer = 3
    Public Const CADataContractType As Integer = 4
    Public Const CADataCommitmentLead As Integer = 5
    Public Const CADataComitted As Integer = 6
    Public Const CADataAwarded As Integer = 7
    Public Const CADataQtyUnits As Integer = 8
    Public Const CADataBACTerms As Integer = 9
    Public Const CADataEACTerms As Integer = 10
    Public Const CADataSPTerms As Integer = 11
    Public Const CADataBaseDate As Integer = 12
    ''' <summary>
    ''' Seven weight columns, A to G, occupy 13 to 19, and their total is in 20. The seven letters
    ''' match the seven cases that strWeightIndex turns into "Index A" through "Index G".
    ''' </summary>
    Public Const CADataWeightA As Integer = 13
    Public Const CADataWeightB As Integer = 14
    Public Const CADataWeightC As Integer = 15
    Public Const CADataWeightD As Integer = 16
    Public Const CADataWeightE As Integer = 17
    Public Const CADataWeightF As Integer = 18
    Public Const CADataWeightG As Integer = 19
    Public Const CADataWeightTotal As Integer = 20
    ''' <summary>
    ''' Three average columns follow the weight total, at 21 to 23.
    ''' </summary>
    Public Const CADataAvgCW As Integer = 21
    Public Const CADataAvgCQ As Integer = 22
    Public Const CADataAVGQW As Integer = 23
    ''' <summary>
    ''' Contact details occupy 24 to 29, and free-text notes close the row at 30.
    ''' </summary>
    Public Const CADataContractor As Integer = 24
    Public Const CADataContactName As Integer = 25
    Public Const CADataPhone As Integer = 26
    Public Const CADataEMail As Integer = 27
    Public Const CADataWebsite As Integer = 28
    Public Const CADataAddress As Integer = 29
    Public Const CADataNotes As Integer = 30
    Public Const CADataEnd As Integer = 30


    'Data for ResourceData worksheet
    Public Const ResourceDataResource As Integer = 1
    ''' <summary>
    ''' Resource sheet columns run from 1 to 8. ResourceDataEnd repeats the last one (Notes).
    ''' </summary>
    Public Const ResourceDataDescription As Integer = 2
    Public Const ResourceDataGroup As Integer = 3
    Public Const ResourceDataType As Integer = 4
    Public Const ResourceDataUnit As Integer = 5
    ''' <summary>
    ''' The normal rate and the sell-price rate sit in adjacent columns, 6 and 7.
    ''' </summary>
    Public Const ResourceDataRate As Integer = 6
    Public Const ResourceDataSPRate As Integer = 7
    Public Const ResourceDataNotes As Integer = 8
    Public Const ResourceDataEnd As Integer = 8

    'Data for Managment Reserve and changes
    Public Const ManagementReserveDate As Integer = 1
    ''' <summary>
    ''' Management reserve rows have a date, an amount, a project and a CA, in columns 1 to 4.
    ''' ManagementReserveEnd repeats the last column.
    ''' </summary>
    Public Const ManagementReserveAmount As Integer = 2
    Public Const ManagementReserveProject As Integer = 3
    Public Const ManagementReserveCA As Integer = 4
    Public Const ManagementReserveEnd As Integer = 4

    'Data for Excalation Tab
    Public Const EscalationRowHeading As Integer = 1
    ''' <summary>
    ''' Escalation sheet: heading in row 1 and data from row 2, in four columns (date, value,
    ''' weight, notes).
    ''' </summary>
    Public Const EscalationRowData As Integer = 2
    Public Const EscalationColDate As Integer = 1
    Public Const EscalationColValue As Integer = 2
    Public Const EscalationColWeight As Integer = 3
    Public Const EscalationColNotes As Integer = 4

    'Data for cert tab
    Public Const CertificateAuditProject As Integer = 1
    ''' <summary>
    ''' Payment ledger columns run from 1 to 16. CertificateAuditEnd equals the last column, the
    ''' supplier or contractor.
    ''' </summary>
    Public Const CertificateAuditField As Integer = 2
    Public Const CertificateAuditCA As Integer = 3
    Public Const CertificateAuditType As Integer = 4
    Public Const CertificateAuditCertificateNumber As Integer = 5
    Public Const CertificateAuditReportDate As Integer = 6
    Public Const CertificateAuditCertificationDate As Integer = 7
    Public Const CertificateAuditAmountDue As Integer = 8
    Public Const CertificateAuditCAamount As Integer = 9
    Public Const CertificateAuditCAamountToDate As Integer = 10
    Public Const CertificateAuditCAremaining As Integer = 11
    Public Const CertificateAuditChequeDueDate As Integer = 12
    Public Const CertificateAuditChequeIssueDate As Integer = 13
    Public Const CertificateAuditChequeNumber As Integer = 14
    Public Const CertificateAuditNetAmmount As Integer = 15
    Public Const CertificateAuditSupplierContractor As Integer = 16
    Public Const CertificateAuditEnd As Integer = 16


    'control4 cells
    Public Const CADataControlPosition As Integer = 27
    ''' <summary>
    ''' Control sheet positions come in adjacent pairs: CA uses 27 and 28, and OBS uses 29 and 30,
    ''' with Position before Checked in each pair.
    ''' </summary>
    Public Const CADataControlChecked As Integer = 28
    Public Const OBSDataControlPosition As Integer = 29
    Public Const OBSDataControlChecked As Integer = 30

    ''' <summary>
    ''' CA sheet rows: heading in 1, project in 2 and the unspecified CA in 3. Ordinary CA rows
    ''' begin at 4, so the unspecified row always sits above them.
    ''' </summary>
    Public Const CADataHeadingRow As Integer = 1
    Public Const CADataProjectRow As Integer = 2
    Public Const CAUnspecifiedRow As Integer = 3
    Public Const CADataStartRow As Integer = 4


    ''' <summary>
    ''' Message for a publish attempt when the required Office edition is missing. The line
    ''' continuations join the parts into one string; the first part ends with ". ", so there is a
    ''' single space between the sentences.
    ''' </summary>
    Public Const SharepointNotInstalled As String = _
        "Publishing to Sharepoint requires Office Professional Plus 2007 or Office Enterprise 2007. " _
        & "Please upgrade to the correct version of Office"
    ''' <summary>
    ''' Message for a failed publish. It is built the same way, as one string with a single space
    ''' between its two sentences.
    ''' </summary>
    Public Const SharepointPublishError As String = _
        "An Error occured while trying to publish to Sharepoint. " _
        & "Please check the URL and try again, or try to publish manually."

    ''' <summary>
    ''' Control sheet entries keep a label in column A and its value in column B of the same row.
    ''' Rows 1 to 6 hold the data file version, status date, currency symbol, historical critical
    ''' lag, historical status and last report status. For example, the status date label is in A2
    ''' and its value in B2.
    ''' </summary>
    Public Const ControlDatafileVersionDescr As String = "A1"
    Public Const ControlDatafileVersion As String = "B1"
    Public Const ControlStatusDateDescr As String = "A2"
    Public Const ControlStatusDate As String = "B2"
    ''' <summary>
    ''' The "Ex" prefix is only in the names; this pair follows the same A/B layout on row 3.
    ''' </summary>
    Public Const ExControlCurrencySymbolDescr As String = "A3"
    Public Const ExControlCurrencySymbol As String = "B3"
    Public Const ControlHistoricalCriticalLagDescr As String = "A4"
    Public Const ControlHistoricalCriticalLag As String = "B4"
    Public Const ControlHistoricalStatusDescr As String = "A5"
    Public Const ControlHistoricalStatus As String = "B5"
    Public Const ControlReportLastStatusDescr As String = "A6"
    Public Const ControlReportLastStatus As String = "B6"
    ''' <summary>
    ''' CA heading row on the control sheet.
    ''' </summary>
    Public Const ControlCAHeadingRow As Integer = 1


#End Region


#Region "Registry Constants - Not EVE Specific"

    ''' <summary>
    ''' The trailing note says this name is also used as a file name, so it must keep to characters
    ''' that file names allow.
    ''' </summary>
    Public Const EVERegAppName As String = "EVEngine" 'used also as file name
    ''' <summary>
    ''' Registry path. The history section on the next line is exactly this path plus one more
    ''' level, so the two must be changed together.
    ''' </summary>
    Public Const EVERegPath As String = "Software\Obravex\EVE"
    Public Const EVERegHistorySection As String = "Software\Obravex\EVE\SharepointHistroy"
    ''' <summary>
    ''' Registry section and value names are matched as exact text against entries already stored.
    ''' Changing any of these strings would leave previously saved settings unreachable under the
    ''' new name.
    ''' </summary>
    Public Const EVEReghistroyKey As String = "SharepointHistory"
    ''' <summary>
    ''' Section that holds profiles, and the value name holding their count.
    ''' </summary>
    Public Const EVERegProfileSection As String = "Profiles"
    Public Const EVERegProfileCount As String = "MaxProfile"
    ''' <summary>
    ''' Entry names for the cross tab, cash position, PMR and IA forms. EVERegValSaved is a value
    ''' name that goes alongside them.
    ''' </summary>
    Public Const EVERegFrmCrossTab As String = "FRMCrossTab"
    Public Const EVERegFrmCashPosition As String = "FRMCashPosition"
    Public Const EVERegFrmPMR As String = "FRMpmr"
    Public Const EVERegFrmIA As String = "FRMia"
    Public Const EVERegValSaved As String = "Saved"
    ''' <summary>
    ''' Value name that holds the plugin location.
    ''' </summary>
    Public Const EVERegPlugins As String = "PluginLocation"

#End Region

#Region "EVE Parameters"
    'These are the columns of information in the various data storing sheets
    Public Const str_E As String = ""
    ''' <summary>
    ''' Late suffix for short labels. It is appended with no space, so "EV" &amp; "(L)" gives
    ''' "EV(L)", the text of strEV_L.
    ''' </summary>
    Public Const str_L As String = "(L)"

    'date and value type strings
    Public Const strPV As String = "PV"
    ''' <summary>
    ''' Short column keys. PV, PV2 and PSP have no late form; the keys with an _E/_L pair vary with
    ''' the early or late schedule.
    ''' </summary>
    Public Const strPV2 As String = "PV2"
    Public Const strEV_E As String = "EV"
    Public Const strEV_L As String = "EV(L)"
    Public Const strEV2_E As String = "EV2"
    Public Const strEV2_L As String = "EV2(L)"
    Public Const strETC_E As String = "ETC"
    Public Const strETC_L As String = "ETC(L)"
    Public Const strPSP As String = "PSP"
    Public Const strESP_E As String = "ESP"
    Public Const strESP_L As String = "ESP(L)"

    ''' <summary>
    ''' Percent keys add "%" directly after the base key and before any late suffix. For example,
    ''' "ESP" becomes "ESP%" and the late form is "ESP%(L)".
    ''' </summary>
    Public Const strPVrp As String = "PV(RP)"
    Public Const strPVpercent As String = "PV%"
    Public Const strPV2percent As String = "PV2%"
    Public Const strPSPpercent As String = "PSP%"
    Public Const strESPpercent_E As String = "ESP%"
    Public Const strESPpercent_L As String = "ESP%(L)"
    Public Const strBAC As String = "BAC"
    Public Const strBAC2 As String = "BAC2"
    Public Const strEAC As String = "EAC"
    Public Const strSP As String = "SP"
    Public Const strACOM As String = "ACOM"
    Public Const strPCOM As String = "PCOM"
    Public Const strSCOM_E As String = "SCOM"
    Public Const strSCOM_L As String = "SCOM(L)"


    ''' <summary>
    ''' Variance keys for budget, estimate and sell price. The "var" keys include a space, as in
    ''' "BAC var%".
    ''' </summary>
    Public Const strBACdelta As String = "BAC Delta"
    Public Const strBACvar As String = "BAC var"
    Public Const strEACvar As String = "EAC var"
    Public Const strSPvar As String = "SP var"
    Public Const strBACvarPercent As String = "BAC var%"
    Public Const strEACvarPercent As String = "EAC var%"
    Public Const strSPvarPercent As String = "SP var%"
    ''' <summary>
    ''' Schedule variance keys follow the same pattern, with "2" for the second baseline placed
    ''' before the late suffix: "SV2(L)".
    ''' </summary>
    Public Const strSV_E As String = "SV"
    Public Const strSV_L As String = "SV(L)"
    Public Const strSV2_E As String = "SV2"
    Public Const strSV2_L As String = "SV2(L)"
    Public Const strSVPercent_E As String = "SV%"
    Public Const strSVPercent_L As String = "SV%(L)"
    Public Const strSPV_E As String = "SPV"
    Public Const strSPV_L As String = "SPV(L)"
    Public Const strSPV2_E As String = "SPV2"
    Public Const strSPV2_L As String = "SPV2(L)"
    Public Const strSPVPercent_E As String = "SPV%"
    Public Const strSPVPercent_L As String = "SPV%(L)"
    Public Const strVAC As String = "VAC"
    Public Const strVACPercent As String = "VAC%"
    Public Const strSPI_E As String = "SPI"
    Public Const strSPI_L As String = "SPI(L)"
    Public Const strSRI_E As String = "SRI"
    Public Const strSRI_L As String = "SRI(L)"
    Public Const strTCPI_BAC_E As String = "TCPI(BAC)"
    Public Const strTCPI_BAC_L As String = "TCPI(BAC)(L)"
    Public Const strTCPI_EAC_E As String = "TCPI(EAC)"
    Public Const strTCPI_EAC_L As String = "TCPI(EAC)(L)"
    ''' <summary>
    ''' These keys end with a space ("EV% (BAC) "), and their late forms put a space before "(L)".
    ''' Code that compares against them has to use the constants rather than retyped text, or the
    ''' spacing will not match.
    ''' </summary>
    Public Const strPercentCOMP_BAC_E As String = "EV% (BAC) "
    Public Const strPercentCOMP_BAC_L As String = "EV% (BAC) (L)"
    Public Const strPercentCOMP_BAC2_E As String = "EV% (BAC2) "
    Public Const strPercentCOMP_BAC2_L As String = "EV% (BAC2) (L)"
    Public Const strSC_E As String = "SC"
    Public Const strSC_L As String = "SC(L)"
    ''' <summary>
    ''' IEAC keys are numbered 1 to 6, each with a late form that adds "(L)".
    ''' </summary>
    Public Const strIEAC1_E As String = "IEAC1"
    Public Const strIEAC1_L As String = "IEAC1(L)"
    Public Const strIEAC2_E As String = "IEAC2"
    Public Const strIEAC2_L As String = "IEAC2(L)"
    Public Const strIEAC3_E As String = "IEAC3"
    Public Const strIEAC3_L As String = "IEAC3(L)"
    Public Const strIEAC4_E As String = "IEAC4"
    Public Const strIEAC4_L As String = "IEAC4(L)"
    Public Const strIEAC5_E As String = "IEAC5"
    Public Const strIEAC5_L As String = "IEAC5(L)"
    Public Const strIEAC6_E As String = "IEAC6"
    Public Const strIEAC6_L As String = "IEAC6(L)"
    Public Const strMEAC_E As String = "MEAC"
    Public Const strMEAC_L As String = "MEAC(L)"
    Public Const strIEACdate_E As String = "IEAC(Date)"
    Public Const strIEACdate_L As String = "IEAC(Date)(L)"
    ''' <summary>
    ''' Profit-at-completion keys come in single forms only, without late variants.
    ''' </summary>
    Public Const strPPAC As String = "PPAC"
    Public Const strPPACpercent As String = "PPAC%"
    Public Const strPAC As String = "PAC"
    Public Const strPACpercent As String = "PAC%"
    Public Const strPVAC As String = "PVAC"
    Public Const strPVACpercent As String = "PVAC%"
    Public Const strSPSV_E As String = "SPSV"
    Public Const strSPSV_L As String = "SPSV(L)"
    Public Const strSPSVpercent_E As String = "SPSV%"
    Public Const strSPSVpercent_L As String = "SPSV%(L)"
    Public Const strSPSPI_E As String = "SPSPI"
    Public Const strSPSPI_L As String = "SPSPI(L)"
    Public Const strPP_E As String = "PP"
    Public Const strPP_L As String = "PP(L)"
    Public Const strPPpercent_E As String = "PP%"
    Public Const strPPpercent_L As String = "PP%(L)"
    Public Const strP_E As String = "P"
    Public Const strP_L As String = "P(L)"
    Public Const strPpercent_E As String = "P%"
    Public Const strPpercent_L As String = "P%(L)"
    Public Const strPPI_E As String = "PPI"
    Public Const strPPI_L As String = "PPI(L)"
    Public Const strPvar_E As String = "Pvar"
    Public Const strPvar_L As String = "Pvar(L)"
    Public Const strPvarPercent_E As String = "Pvar%"
    Public Const strPvarPercent_L As String = "Pvar%(L)"
    Public Const strSS_E As String = "SS"
    Public Const strSS_L As String = "SS(L)"
    Public Const strSF_E As String = "SF"
    Public Const strSF_L As String = "SF(L)"
    Public Const strED_E As String = "ED"
    Public Const strED_L As String = "ED(L)"
    Public Const strBS As String = "BS"
    Public Const strBF As String = "BF"
    Public Const strPD As String = "PD"
    ''' <summary>
    ''' Earned-schedule keys carry a "(cum)" or "(Date)" qualifier before the late suffix, for
    ''' example "ES(cum)(L)".
    ''' </summary>
    Public Const strES_E As String = "ES(cum)"
    Public Const strES_L As String = "ES(cum)(L)"
    Public Const strESdate_E As String = "ES(Date)"
    Public Const strESdate_L As String = "ES(Date)(L)"
    ''' <summary>
    ''' Actual time has a single form with no late variant.
    ''' </summary>
    Public Const strAT As String = "AT(cum)"
    Public Const strSVt_E As String = "SV(t)"
    Public Const strSVt_L As String = "SV(t)(L)"
    Public Const strpFactor_E As String = "p Factor"
    Public Const strpFactor_L As String = "p Factor(L)"
    Public Const strSVtPercent_E As String = "SV(t)%"
    Public Const strSVtPercent_L As String = "SV(t)%(L)"
    Public Const strSPIt_E As String = "SPI(t)"
    Public Const strSPIt_L As String = "SPI(t)(L)"
    ''' <summary>
    ''' The early TSPI keys contain a space ("TSPI (PD)") but the late ones do not ("TSPI(PD)(L)").
    ''' The late key is therefore not simply the early key followed by "(L)".
    ''' </summary>
    Public Const strTSPIpd_E As String = "TSPI (PD)"
    Public Const strTSPIpd_L As String = "TSPI(PD)(L)"
    Public Const strTSPIed_E As String = "TSPI (ED)"
    Public Const strTSPIed_L As String = "TSPI(ED)(L)"
    ''' <summary>
    ''' The text of these keys includes "1" and "(Days)" even though the constant names do not.
    ''' </summary>
    Public Const strIEACt_E As String = "IEAC1(Days)"
    Public Const strIEACt_L As String = "IEAC1(Days)(L)"
    Public Const strIEACtdate_E As String = "IEAC1(t)(Date)"
    Public Const strIEACtdate_L As String = "IEAC1(t)(Date)(L)"
    Public Const strIEAC1t_E As String = "IEAC1(t)"
    Public Const strIEAC1t_L As String = "IEAC1(t)(L)"
    Public Const strIEAC2t_E As String = "IEAC2(t)"
    Public Const strIEAC2t_L As String = "IEAC2(t)(L)"
    Public Const strIEAC3t_E As String = "IEAC3(t)"
    Public Const strIEAC3t_L As String = "IEAC3(t)(L)"
    Public Const strIEAC4t_E As String = "IEAC4(t)"
    Public Const strIEAC4t_L As String = "IEAC4(t)(L)"
    Public Const strVACt_E As String = "VAC(t)"
    Public Const strVACt_L As String = "VAC(t)(L)"


    ''' <summary>
    ''' CBV and CSV keys, each with an early and a late form.
    ''' </summary>
    Public Const strCBV_E As String = "CBV"
    Public Const strCBV_L As String = "CBV(L)"
    Public Const strCSV_E As String = "CSV"
    Public Const strCSV_L As String = "CSV(L)"


    'Units of Interest Column Names
    Public Const strMR As String = "MR"
    ''' <summary>
    ''' Reserve column labels. The combined labels such as "BAC + MR - AV" are written out in full
    ''' rather than built from strBAC, strMR and strAV, so editing those short keys does not change
    ''' these.
    ''' </summary>
    Public Const strNV As String = "NV"
    Public Const strAV As String = "AV"
    Public Const strBACorig As String = "BAC(orig)"
    Public Const strVR As String = "VR"
    Public Const strRMR1 As String = "MR - AV"
    Public Const strRMR2 As String = "MR - VR"
    ''' <summary>
    ''' In the late form, "(L)" follows "CV" directly with no space.
    ''' </summary>
    Public Const strRMR3_E As String = "MR - AV + CV"
    Public Const strRMR3_L As String = "MR - AV + CV(L)"
    Public Const strBACRMR1 As String = "BAC + MR - AV"
    Public Const strBACRMR2 As String = "BAC + MR - VR"
    Public Const strBACRMR3_E As String = "BAC + MR - AV + CV"
    Public Const strBACRMR3_L As String = "BAC + MR - AV + CV(L)"
#End Region


#Region "EVE Weight Sheet Rev 5 physical weight columns"
    ''' <summary>
    ''' Weighting labels are the PV labels followed by " Weighting". For example, "PV(RP) Weighting"
    ''' starts with the text of strPVrp.
    ''' </summary>
    Public Const strPVrpWeighted As String = "PV(RP) Weighting"
    Public Const strPVWeighted As String = "PV Weighting"
#End Region

#Region "EVE Escalation Values"
    ''' <summary>
    ''' Escalation labels. strEscalationRP and strEscalatedPVrp write the period marker in braces,
    ''' "{RP}", while strPVrp and strRP use parentheses, "(RP)".
    ''' </summary>
    Public Const strBaseIndex As String = "Base Index"
    Public Const strEscalationIndex As String = "Escalation Index"
    Public Const strEscalationPercent As String = "Escalation Percent"
    Public Const strEscalationRP As String = "Escalation {RP}"
    Public Const strEscalation As String = "Escalation"
    Public Const strEscalatedPVrp As String = "Escalated PV {RP}"
    Public Const strEscalatedPV As String = "Escalated PV"
#End Region

#Region "EVE periodic and historical names - Rev 5"
    ''' <summary>
    ''' Long-name late suffix with a leading space. "Earned Value" &amp; strl_L gives "Earned Value
    ''' (Late)", which is the text of strlEV_L.
    ''' </summary>
    Public Const strl_E As String = ""
    Public Const strl_L As String = " (Late)"
    Public Const strlPV As String = "Planned Value"
    Public Const strlEV_E As String = "Earned Value"
    Public Const strlEV_L As String = "Earned Value (Late)"
    Public Const strlETC_E As String = "Estimate To Complete"
    Public Const strlETC_L As String = "Estimate To Complete (Late)"
    Public Const strlPSP As String = "Planned Sell Price"
    Public Const strlESP_E As String = "Earned Sell Price"
    Public Const strlESP_L As String = "Earned Sell Price (Late)"
    ''' <summary>
    ''' Cost wording reused by the four strlPercentSPENT_* functions when given valueType.typeCost.
    ''' Editing it changes all four results.
    ''' </summary>
    Public Const strlACpercent_E_C As String = "Actual Cost Percent"
    Public Const strlPVrp As String = "Report Period Planned Value"
    Public Const strlPVpercent As String = "Planned Value Percent"
    Public Const strlPSPpercent As String = "Planned Sell Price Percent"
    Public Const strlESPpercent_E As String = "Earned Sell Price Percent"
    Public Const strlESPpercent_L As String = "Earned Sell Price Percent (Late)"
    Public Const strlBAC As String = "Budget At Completion"
    Public Const strlEAC As String = "Estimate At Completion"
    Public Const strlSP As String = "Sell Price At Completion"
    Public Const strlSV_E As String = "Schedule Variance"
    Public Const strlSV_L As String = "Schedule Variance (Late)"
    Public Const strlSVPercent_E As String = "Schedule Variance Percent"
    Public Const strlSVPercent_L As String = "Schedule Variance Percent (Late)"
    Public Const strlSPV_E As String = "Spending Variance"
    Public Const strlSPV_L As String = "Spending Variance (Late)"
    Public Const strlSPVPercent_E As String = "Spending Variance Percent"
    Public Const strlSPVPercent_L As String = "Spending Variance Percent (Late)"
    Public Const strlVAC As String = "Variance At Completion"
    Public Const strlVACPercent As String = "Variance At Completion Percent"
    Public Const strlSPI_E As String = "Schedule Performance Index"
    Public Const strlSPI_L As String = "Schedule Performance Index (Late)"
    Public Const strlSRI_E As String = "Spending Rate Index"
    Public Const strlSRI_L As String = "Spending Rate Index (Late)"
    Public Const strlTCPI_BAC_E As String = "To Complete Performance Index (BAC)"
    Public Const strlTCPI_BAC_L As String = "To Complete Performance Index (BAC) (Late)"
    Public Const strlTCPI_EAC_E As String = "To Complete Performance Index (EAC)"
    Public Const strlTCPI_EAC_L As String = "To Complete Performance Index (EAC) (Late)"
    ''' <summary>
    ''' Long percent-complete names put the short meaning in parentheses and add " (Late)" at the
    ''' very end.
    ''' </summary>
    Public Const strlPercentCOMP_BAC_E As String = "Earned Value Percent (Percent Complete (BAC))"
    Public Const strlPercentCOMP_BAC_L As String = "Earned Value Percent (Percent Complete (BAC)) (Late)"

    Public Const strlSC_E As String = "Schedule Conversion"
    Public Const strlSC_L As String = "Schedule Conversion (Late)"

    ''' <summary>
    ''' Each IEAC long name spells out its basis in parentheses, such as "(0.8CPI + 0.2SPI)".
    ''' </summary>
    Public Const strlIEAC1_E As String = "Independent Estimate At Completion (CPI)"
    Public Const strlIEAC1_L As String = "Independent Estimate At Completion (CPI) (Late)"
    Public Const strlIEAC2_E As String = "Independent Estimate At Completion (0.8CPI + 0.2SPI)"
    Public Const strlIEAC2_L As String = "Independent Estimate At Completion (0.8CPI + 0.2SPI) (Late)"
    Public Const strlIEAC3_E As String = "Independent Estimate At Completion (CPI Average)"
    Public Const strlIEAC3_L As String = "Independent Estimate At Completion (CPI Average) (Late)"
    Public Const strlIEAC4_E As String = "Independent Estimate At Completion (CPI * SPI)"
    Public Const strlIEAC4_L As String = "Independent Estimate At Completion (CPI * SPI) (Late)"
    Public Const strlIEAC5_E As String = "Independent Estimate At Completion (SPI)"
    Public Const strlIEAC5_L As String = "Independent Estimate At Completion (SPI) (Late)"
    Public Const strlIEAC6_E As String = "Independent Estimate At Completion (SPI Average)"
    Public Const strlIEAC6_L As String = "Independent Estimate At Completion (SPI Average) (Late)"
    Public Const strlIEACdate_E As String = "Independent Estimate At Completion (Date)"
    Public Const strlIEACdate_L As String = "Independent Estimate At Completion (Date) (Late)"
    Public Const strlMEAC_E As String = "Mathematical Estimate At Completion"
    Public Const strlMEAC_L As String = "Mathematical Estimate At Completion (Late)"
    Public Const strlPPAC As String = "Planned Profit At Completion"
    Public Const strlPPACpercent As String = "Planned Profit At Completion Percent"
    Public Const strlPAC As String = "Profit At Completion"
    Public Const strlPACpercent As String = "Profit At Completion Percent"
    Public Const strlPVAC As String = "Profit Variance At Completion"
    Public Const strlPVACpercent As String = "Profit Variance At Completion Percent"
    Public Const strlSPSV_E As String = "Sell Price Schedule Variance"
    Public Const strlSPSV_L As String = "Sell Price Schedule Variance (Late)"
    Public Const strlSPSVpercent_E As String = "Sell Price Schedule Variance Percent"
    Public Const strlSPSVpercent_L As String = "Sell Price Schedule Variance Percent (Late)"
    Public Const strlSPSPI_E As String = "Sell Price Schedule Performance Index"
    Public Const strlSPSPI_L As String = "Sell Price Schedule Performance Index (Late)"
    Public Const strlPP_E As String = "Planned Profit"
    Public Const strlPP_L As String = "Planned Profit (Late)"
    Public Const strlPPpercent_E As String = "Planned Profit Percent"
    Public Const strlPPpercent_L As String = "Planned Profit Percent (Late)"
    Public Const strlP_E As String = "Profit"
    Public Const strlP_L As String = "Profit (Late)"
    Public Const strlPpercent_E As String = "Profit Percent"
    Public Const strlPpercent_L As String = "Profit Percent (Late)"
    Public Const strlPPI_E As String = "Profit Performance Index"
    Public Const strlPPI_L As String = "Profit Performance Index (Late)"
    Public Const strlPvar_E As String = "Profit Variance"
    Public Const strlPvar_L As String = "Profit Varaicne (Late)"
    Public Const strlPvarPercent_E As String = "Profit Variance Percent"
    Public Const strlPvarPercent_L As String = "Profit Variance Percent (Late)"
    Public Const strlSS_E As String = "Scheduled Start"
    Public Const strlSS_L As String = "Scheduled Start (Late)"
    Public Const strlSF_E As String = "Scheduled Finish"
    Public Const strlSF_L As String = "Scheduled Finish (Late)"
    ''' <summary>
    ''' Duration and earned-schedule long names state calendar days as the unit.
    ''' </summary>
    Public Const strlED_E As String = "Estimated Duration (Cal. Days)"
    Public Const strlED_L As String = "Estimated Duration (Cal. Days) (Late)"
    Public Const strlBS As String = "Planned Start (Baseline)"
    Public Const strlBF As String = "Planned Finish (Baseline)"
    Public Const strlPD As String = "Planned Duration (Baseline) (Cal. Days)"
    Public Const strlES_E As String = "Earned Schedule (Cal. Days)"
    Public Const strlES_L As String = "Earned Schedule (Cal. Days) (Late)"
    Public Const strlESdate_E As String = "Earned Schedule (Date)"
    Public Const strlESdate_L As String = "Earned Schedule (Date) (Late)"
    Public Const strlAT As String = "Actual Time (Cal. Days)"
    Public Const strlSVt_E As String = "Schedule Variance (Cal. Days)"
    Public Const strlSVt_L As String = "Schedule Variance (Cal. Days) (Late)"
    Public Const strlSVtPercent_E As String = "Schedule Variance (Percent)"
    Public Const strlSVtPercent_L As String = "Schedule Variance (Percent) (Late)"
    ''' <summary>
    ''' The p Factor long names are the same text as the short keys, including "(L)" in the late
    ''' form.
    ''' </summary>
    Public Const strlpFactor_E As String = "p Factor"
    Public Const strlpFactor_L As String = "p Factor(L)"
    Public Const strlSPIt_E As String = "Schedule Performance Index"
    Public Const strlSPIt_L As String = "Schedule Performance Index (Late)"
    Public Const strlTSPIpd_E As String = "To Complete Schedule Performance Index (PD)"
    Public Const strlTSPIpd_L As String = "To Complete Schedule Performance Index (PD) (Late)"
    Public Const strlTSPIed_E As String = "To Complete Schedule Performance Index (ED)"
    Public Const strlTSPIed_L As String = "To Complete Schedule Performance Index (ED) (Late)"
    ''' <summary>
    ''' Time-based IEAC long names follow the cost ones, with SPI(t) in place of SPI.
    ''' </summary>
    Public Const strlIEACt_E As String = "Independent Estimate At Completion (Cal. Days)"
    Public Const strlIEACt_L As String = "Independent Estimate At Completion (Cal. Days) (Late)"
    Public Const strlIEACtdate_E As String = "Independent Estimate At Completion (Date)"
    Public Const strlIEACtdate_L As String = "Independent Estimate At Completion (Date) (Late)"
    Public Const strlIEAC1t_E As String = "Independent Estimate At Completion (SPI(t))"
    Public Const strlIEAC1t_L As String = "Independent Estimate At Completion (SPI(t)) (Late)"
    Public Const strlIEAC2t_E As String = "Independent Estimate At Completion (0.8CPI + 0.2SPI(t))"
    Public Const strlIEAC2t_L As String = "Independent Estimate At Completion (0.8CPI + 0.2SPI(t)) (Late)"
    Public Const strlIEAC3t_E As String = "Independent Estimate At Completion (SPI(t) Average)"
    Public Const strlIEAC3t_L As String = "Independent Estimate At Completion (SPI(t) Average) (Late)"
    Public Const strlIEAC4t_E As String = "Independent Estimate At Completion (CPI * SPI(t))"
    Public Const strlIEAC4t_L As String = "Independent Estimate At Completion (CPI * SPI(t)) (Late)"
    Public Const strlVACt_E As String = "Variance At Completion (Cal. Days)"
    Public Const strlVACt_L As String = "Variance At Completion (Cal. Days) (Late)"

    ''' <summary>
    ''' strRP matches the "(RP)" inside strPVrp. strlEstimated starts with a space so it can be
    ''' appended straight to a long name, giving, for example, "Planned Value (Estimated)".
    ''' </summary>
    Public Const strRP As String = "(RP)"
    Public Const strlEstimated As String = " (Estimated)"

    'used for colors to show date status
    Public Const StrEarlyStartShort As String = "ES"
    ''' <summary>
    ''' Two-letter codes for the start and finish of the early, late and baseline dates. "BS" and
    ''' "BF" have the same text as strBS and strBF.
    ''' </summary>
    Public Const StrLateStartShort As String = "LS"
    Public Const StrBaselineStartShort As String = "BS"
    Public Const StrEarlyEndShort As String = "EF"
    Public Const StrLateEndShort As String = "LF"
    Public Const StrBaselineEndShort As String = "BF"

#End Region


#Region "Control 5 Constants"
    'These are the columns of information in the various data storing sheets
    Public Function strAC_E(ByVal dataType As valueType) As String
        ' The type picks the second letter: cost gives "AC", work "AW" and quantity "AQ". Any
        ' other value throws ApplicationException, including valueType.typeSP, which strlDataType
        ' accepts. The same rule holds for every valueType function down to
        ' strlPercentSPENT_EAC_L.
        Select Case dataType
            Case valueType.typeCost
                Return "AC"
            Case valueType.typeWork
                Return "AW"
            Case valueType.typeQty
                Return "AQ"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.")
        End Select
    End Function
    ''' <summary>
    ''' Late form: each result is the early key with "(L)" appended, for example "AW(L)" for work.
    ''' </summary>
    Public Function strAC_L(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                Return "AC(L)"
            Case valueType.typeWork
                Return "AW(L)"
            Case valueType.typeQty
                Return "AQ(L)"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.")
        End Select
    End Function

    ''' <summary>
    ''' Variance keys are the type letter followed by "V", so quantity gives "QV".
    ''' </summary>
    Public Function strCV_E(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                Return "CV"
            Case valueType.typeWork
                Return "WV"
            Case valueType.typeQty
                Return "QV"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.")
        End Select
    End Function
    ''' <summary>
    ''' Late variance keys, such as "WV(L)" for work.
    ''' </summary>
    Public Function strCV_L(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                Return "CV(L)"
            Case valueType.typeWork
                Return "WV(L)"
            Case valueType.typeQty
                Return "QV(L)"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.")
        End Select
    End Function

    ''' <summary>
    ''' Second-baseline variance keys place "2" after the "V", as in "CV2".
    ''' </summary>
    Public Function strCV2_E(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                Return "CV2"
            Case valueType.typeWork
                Return "WV2"
            Case valueType.typeQty
                Return "QV2"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.")
        End Select
    End Function
    ''' <summary>
    ''' The late suffix follows the "2", giving "QV2(L)" for quantity.
    ''' </summary>
    Public Function strCV2_L(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                Return "CV2(L)"
            Case valueType.typeWork
                Return "WV2(L)"
            Case valueType.typeQty
                Return "QV2(L)"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.")
        End Select
    End Function

    ''' <summary>
    ''' Percent variance keys put "%" before any late suffix.
    ''' </summary>
    Public Function strCVpercent_E(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                Return "CV%"
            Case valueType.typeWork
                Return "WV%"
            Case valueType.typeQty
                Return "QV%"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.x")
        End Select
    End Function
    ''' <summary>
    ''' Late percent keys, such as "CV%(L)" for cost.
    ''' </summary>
    Public Function strCVpercent_L(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                Return "CV%(L)"
            Case valueType.typeWork
                Return "WV%(L)"
            Case valueType.typeQty
                Return "QV%(L)"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.x")
        End Select
    End Function

    ''' <summary>
    ''' Performance index keys: "CPI", "WPI" and "QPI" for the three types.
    ''' </summary>
    Public Function strCPI_E(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                Return "CPI"
            Case valueType.typeWork
                Return "WPI"
            Case valueType.typeQty
                Return "QPI"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.x")
        End Select
    End Function
    ''' <summary>
    ''' Late index keys, such as "QPI(L)" for quantity.
    ''' </summary>
    Public Function strCPI_L(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                Return "CPI(L)"
            Case valueType.typeWork
                Return "WPI(L)"
            Case valueType.typeQty
                Return "QPI(L)"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.x")
        End Select
    End Function

    ''' <summary>
    ''' Built in two steps. The Select assigns the prefix to the function's own name, then the
    ''' suffix is appended after End Select. Because Case Else throws, the append only runs for the
    ''' three handled types. For example, typeWork gives "AW%" and then "AW% (BAC) ", with a
    ''' trailing space.
    ''' </summary>
    Public Function strPercentSPENT_BAC_E(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                strPercentSPENT_BAC_E = "AC%"
            Case valueType.typeWork
                strPercentSPENT_BAC_E = "AW%"
            Case valueType.typeQty
                strPercentSPENT_BAC_E = "AQ%"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.x")
        End Select
        strPercentSPENT_BAC_E = strPercentSPENT_BAC_E & " (BAC) "
    End Function
    ''' <summary>
    ''' Same two-step build with " (BAC) (L)" appended. For example, typeCost gives "AC% (BAC) (L)",
    ''' which has no trailing space, unlike the early form.
    ''' </summary>
    Public Function strPercentSPENT_BAC_L(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                strPercentSPENT_BAC_L = "AC%"
            Case valueType.typeWork
                strPercentSPENT_BAC_L = "AW%"
            Case valueType.typeQty
                strPercentSPENT_BAC_L = "AQ%"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.x")
        End Select
        strPercentSPENT_BAC_L = strPercentSPENT_BAC_L & " (BAC) (L)"
    End Function

    ''' <summary>
    ''' EAC variant of the early form. For example, typeQty gives "AQ% (EAC) ", with a trailing
    ''' space.
    ''' </summary>
    Public Function strPercentSPENT_EAC_E(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                strPercentSPENT_EAC_E = "AC%"
            Case valueType.typeWork
                strPercentSPENT_EAC_E = "AW%"
            Case valueType.typeQty
                strPercentSPENT_EAC_E = "AQ%"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.x")
        End Select
        strPercentSPENT_EAC_E = strPercentSPENT_EAC_E & " (EAC) "
    End Function
    ''' <summary>
    ''' EAC variant of the late form. For example, typeCost gives "AC% (EAC) (L)".
    ''' </summary>
    Public Function strPercentSPENT_EAC_L(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                strPercentSPENT_EAC_L = "AC%"
            Case valueType.typeWork
                strPercentSPENT_EAC_L = "AW%"
            Case valueType.typeQty
                strPercentSPENT_EAC_L = "AQ%"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.x")
        End Select
        strPercentSPENT_EAC_L = strPercentSPENT_EAC_L & " (EAC) (L)"
    End Function

    ''' <summary>
    ''' Returns "Index " plus the weighting letter, so CAInfo.Weighting.C gives "Index C". Unlike
    ''' the valueType functions, an unmatched value does not throw.
    ''' </summary>
    Public Function strWeightIndex(ByVal weight As CAInfo.Weighting) As String

        ' retVal holds the shared prefix, so each Case only adds its letter.
        Dim retVal As String = "Index "

        Select Case weight
            Case CAInfo.Weighting.A
                Return retVal & "A"
            Case CAInfo.Weighting.B
                Return retVal & "B"
            Case CAInfo.Weighting.C
                Return retVal & "C"
            Case CAInfo.Weighting.D
                Return retVal & "D"
            Case CAInfo.Weighting.E
                Return retVal & "E"
            Case CAInfo.Weighting.F
                Return retVal & "F"
            Case CAInfo.Weighting.G
                Return retVal & "G"
            ' Falls through quietly: the caller gets an empty string and no exception.
            Case Else
                Return ""
        End Select

    End Function

#End Region

#Region "Control 5 Long Names"
    ''' <summary>
    ''' Long-name counterpart of strAC_E, using "Actual" plus the type word.
    ''' </summary>
    Public Function strlAC_E(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                Return "Actual Cost"
            Case valueType.typeWork
                Return "Actual Work"
            Case valueType.typeQty
                Return "Actual Quantity"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.x")
        End Select
    End Function
    ''' <summary>
    ''' Late long names add " (Late)" after the type word.
    ''' </summary>
    Public Function strlAC_L(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                Return "Actual Cost (Late)"
            Case valueType.typeWork
                Return "Actual Work (Late)"
            Case valueType.typeQty
                Return "Actual Quantity (Late)"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.x")
        End Select
    End Function

    ''' <summary>
    ''' Variance long names, such as "Quantity Variance" for typeQty.
    ''' </summary>
    Public Function strlCV_E(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                Return "Cost Variance"
            Case valueType.typeWork
                Return "Work Variance"
            Case valueType.typeQty
                Return "Quantity Variance"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.x")
        End Select
    End Function
    ''' <summary>
    ''' Late variance long names.
    ''' </summary>
    Public Function strlCV_L(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                Return "Cost Variance (Late)"
            Case valueType.typeWork
                Return "Work Variance (Late)"
            Case valueType.typeQty
                Return "Quantity Variance (Late)"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.x")
        End Select
    End Function
    ''' <summary>
    ''' Percent variance long names append " Percent" after "Variance".
    ''' </summary>
    Public Function strlCVPercent_E(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                Return "Cost Variance Percent"
            Case valueType.typeWork
                Return "Work Variance Percent"
            Case valueType.typeQty
                Return "Quantity Variance Percent"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.x")
        End Select
    End Function
    ''' <summary>
    ''' Late forms end in " Percent (Late)".
    ''' </summary>
    Public Function strlCVPercent_L(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                Return "Cost Variance Percent (Late)"
            Case valueType.typeWork
                Return "Work Variance Percent (Late)"
            Case valueType.typeQty
                Return "Quantity Variance Percent (Late)"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.x")
        End Select
    End Function

    ''' <summary>
    ''' Performance index long names, such as "Work Performance Index".
    ''' </summary>
    Public Function strlCPI_E(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                Return "Cost Performance Index"
            Case valueType.typeWork
                Return "Work Performance Index"
            Case valueType.typeQty
                Return "Quantity Performance Index"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.x")
        End Select
    End Function
    ''' <summary>
    ''' Late performance index long names.
    ''' </summary>
    Public Function strlCPI_L(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                Return "Cost Performance Index (Late)"
            Case valueType.typeWork
                Return "Work Performance Index (Late)"
            Case valueType.typeQty
                Return "Quantity Performance Index (Late)"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.x")
        End Select
    End Function

    ''' <summary>
    ''' Uses the same two-step build as the short form. Cost takes its text from strlACpercent_E_C,
    ''' while work and quantity use literals. For example, typeWork gives "Actual Work Percent
    ''' (Percent Spent (BAC))".
    ''' </summary>
    Public Function strlPercentSPENT_BAC_E(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                strlPercentSPENT_BAC_E = strlACpercent_E_C
            Case valueType.typeWork
                strlPercentSPENT_BAC_E = "Actual Work Percent"
            Case valueType.typeQty
                strlPercentSPENT_BAC_E = "Actual Quantity Percent"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.x")
        End Select
        strlPercentSPENT_BAC_E = strlPercentSPENT_BAC_E & " (Percent Spent (BAC))"
    End Function
    ''' <summary>
    ''' Late BAC form. For example, typeQty gives "Actual Quantity Percent (Percent Spent (BAC))
    ''' (Late)".
    ''' </summary>
    Public Function strlPercentSPENT_BAC_L(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                strlPercentSPENT_BAC_L = strlACpercent_E_C
            Case valueType.typeWork
                strlPercentSPENT_BAC_L = "Actual Work Percent"
            Case valueType.typeQty
                strlPercentSPENT_BAC_L = "Actual Quantity Percent"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.x")
        End Select
        strlPercentSPENT_BAC_L = strlPercentSPENT_BAC_L & " (Percent Spent (BAC)) (Late)"
    End Function

    ''' <summary>
    ''' EAC form. For example, typeCost gives "Actual Cost Percent (Percent Spent (EAC))".
    ''' </summary>
    Public Function strlPercentSPENT_EAC_E(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                strlPercentSPENT_EAC_E = strlACpercent_E_C
            Case valueType.typeWork
                strlPercentSPENT_EAC_E = "Actual Work Percent"
            Case valueType.typeQty
                strlPercentSPENT_EAC_E = "Actual Quantity Percent"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.x")
        End Select
        strlPercentSPENT_EAC_E = strlPercentSPENT_EAC_E & " (Percent Spent (EAC))"
    End Function
    ''' <summary>
    ''' Late EAC form, ending in " (Percent Spent (EAC)) (Late)".
    ''' </summary>
    Public Function strlPercentSPENT_EAC_L(ByVal dataType As valueType) As String
        Select Case dataType
            Case valueType.typeCost
                strlPercentSPENT_EAC_L = strlACpercent_E_C
            Case valueType.typeWork
                strlPercentSPENT_EAC_L = "Actual Work Percent"
            Case valueType.typeQty
                strlPercentSPENT_EAC_L = "Actual Quantity Percent"
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.x")
        End Select
        strlPercentSPENT_EAC_L = strlPercentSPENT_EAC_L & " (Percent Spent (EAC)) (Late)"
    End Function

#Region "Unique Long Names Control 5"
    ''' <summary>
    ''' Builds a unit caption from a type word followed by the scaling suffix. Cost is always
    ''' "Cost", work takes calc.WorkUnits, quantity prefers calc's item description, and sell price
    ''' uses strlP_E. Any other type throws. For example, typeCost with UnitScale.Thousands gives
    ''' "Cost ×1,000".
    ''' </summary>
    Public Function strlDataType(ByVal dataType As valueType, ByVal scale As UnitScale, _
                                 ByVal calc As Calculation) As String
        Select Case dataType
            Case valueType.typeCost
                Return "Cost" & strlScaling(scale)

            Case valueType.typeWork
                ' This branch reads calc directly without a Nothing check, so calc must be set
                ' whenever the type is work.
                Return calc.WorkUnits & strlScaling(scale)

            Case valueType.typeQty
                ' When calc is Nothing, the quantity branch skips the custom description and
                ' returns the generic word.
                If Not calc Is Nothing Then
                    ' In VB, a Nothing string compares equal to "", so a missing description fails
                    ' the first test just as a blank one does. A description equal to the
                    ' unspecified marker is rejected too.
                    If calc.QtyItemDescription <> "" And calc.QtyItemDescription <> _
                                        Constants_Renamed.CAUnspecifiedString Then
                        ' For example, a description of "Tonnes" with UnitScale.Millions gives
                        ' "Tonnes ×1,000,000".
                        Return calc.QtyItemDescription & strlScaling(scale)
                    End If
                End If
                ' Fallback for quantity, reached when calc is Nothing or its description is blank
                ' or the unspecified marker.
                Return "Quantity" & strlScaling(scale)

            Case valueType.typeSP
                ' The sell-price type takes its word from the long profit label constant.
                Return strlP_E & strlScaling(scale)
            Case Else
                Throw New ApplicationException("dataType not set correctly in Constants.strlDataType")
        End Select
    End Function

    ''' <summary>
    ''' Suffix with a leading space and a multiplication sign, so it can be appended directly. For
    ''' example, Hundreds gives " ×100". Units and any unknown scale add nothing, leaving only the
    ''' type word.
    ''' </summary>
    Public Function strlScaling(ByVal scale As UnitScale) As String
        Select Case scale
            Case UnitScale.Units
                Return ""
            Case UnitScale.Hundreds
                Return " ×100"
            Case UnitScale.Thousands
                Return " ×1,000"
            Case UnitScale.Millions
                Return " ×1,000,000"
            Case Else
                Return ""
        End Select
    End Function

#End Region

#End Region

#Region "Special Project OBS/CA Data Group"
    ''' <summary>
    ''' Profile name stored in lower case. An ordinal, case-sensitive comparison would not match
    ''' "Flat".
    ''' </summary>
    Public Const FlatProfileName As String = "flat"
#End Region

#Region "Grouping Analysis Naming Function"

    ''' <summary>
    ''' Caption for a grouping field. Unmatched values return an empty string rather than throwing.
    ''' </summary>
    Public Function GetGroupingfieldName(ByVal FieldType As CAfieldType) As String
        Select Case FieldType
            Case CAfieldType.None
                Return "None"
            Case CAfieldType.CA
                Return "CA"
            Case CAfieldType.OBS
                Return "OBS"
            Case CAfieldType.Resource
                Return "Resource"
            ' CAResource shares the "CA" caption with CAfieldType.CA, so the caption alone cannot
            ' tell the two apart.
            Case CAfieldType.CAResource
                Return "CA"
            Case CAfieldType.Stage
                Return "Stage/Phase"
            Case CAfieldType.Area
                Return "Area/Facility"
            Case CAfieldType.User1
                Return "User Defined 1"
            Case CAfieldType.User2
                Return "User Defined 2"
            Case CAfieldType.Milestone
                ' Reuses the milestone sheet name, so the caption follows any change to that
                ' constant.
                Return Constants_Renamed.EVESheetMilestone
            Case CAfieldType.Project
                Return "Project"
            Case CAfieldType.Task
                Return "Task"
            Case CAfieldType.Awarded
                Return "Awarded"
            Case CAfieldType.Comitted
                Return "Comitted"
            Case CAfieldType.ContractType
                Return "Contract/Purchase Order"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Shorter captions for the same field types. Resource, Stage, Area, the two user fields,
    ''' Project and ContractType are abbreviated; the other entries have the same text as in
    ''' GetGroupingfieldName.
    ''' </summary>
    Public Function GetShortGroupingfieldName(ByVal FieldType As CAfieldType) As String
        Select Case FieldType
            Case CAfieldType.None
                Return "None"
            Case CAfieldType.CA
                Return "CA"
            Case CAfieldType.OBS
                Return "OBS"
            Case CAfieldType.Resource
                Return "Rsrc."
            ' As in the long version, CAResource shares the "CA" caption.
            Case CAfieldType.CAResource
                Return "CA"
            Case CAfieldType.Stage
                Return "Stage"
            Case CAfieldType.Area
                Return "Area"
            Case CAfieldType.User1
                Return "Userdef.1"
            Case CAfieldType.User2
                Return "UserDef.2"
            Case CAfieldType.Milestone
                Return Constants_Renamed.EVESheetMilestone
            Case CAfieldType.Project
                Return "Proj."
            Case CAfieldType.Task
                Return "Task"
            Case CAfieldType.Awarded
                Return "Awarded"
            Case CAfieldType.Comitted
                Return "Comitted"
            Case CAfieldType.ContractType
                Return "Contract/PO"
            ' An unmatched type returns an empty string, the same as in the long version.
            Case Else
                Return ""
        End Select
    End Function

#End Region


End Module
