''' <summary>
''' Holds the choices made in the import dialog. CAField, OBSField, StageField, AreaField and the
''' two user-defined field numbers are keys into the file's Definitions dictionary. Resources,
''' FlattenHeirachy and the three percent types decide ReadData's line layout and OpenFile's rollup
''' flags.
''' </summary>
Public Class MPXMLoptions
    Public SPField As Integer
    Public BACQField As Integer
    Public BACQ2Field As Integer
    Public EACQField As Integer
    Public CAField As Integer
    Public OBSField As Integer
    Public StageField As Integer
    Public AreaField As Integer
    Public UserDefined1Field As Integer
    Public UserDefined2Field As Integer
    Public QtyUnitfield As Integer
    Public ProfileField As Integer
    Public Resources As Boolean
    Public includeInactive As Boolean
    Public includeManual As Boolean
    Public PercentCField As MPXMLpercentTypes
    Public PercentWField As MPXMLpercentTypes
    Public PercentQField As MPXMLpercentTypes
    Public PercentCNumeric As Integer
    Public PercentWNumeric As Integer
    Public PercentQNumeric As Integer
    Public FlattenHeirachy As Boolean
    Public importtype As ImportStrategy
    Public baseline1 As Integer
    Public baseline2 As Integer
    Public projectname As String
    Public resourceCodeField As ResourceCode

End Class
