Partial Class frmCrossTab
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

    Public WithEvents chkQTYcdrEDL As System.Windows.Forms.CheckBox
    Public WithEvents chkQTYcdrIEAC4tL As System.Windows.Forms.CheckBox
    Public WithEvents chkQTYcdrIEAC4tE As System.Windows.Forms.CheckBox
    Public WithEvents chkQTYcdrSPItE As System.Windows.Forms.CheckBox
    Public WithEvents chkQTYcdrESL As System.Windows.Forms.CheckBox
    Public WithEvents chkQTYcdrTSPIedL As System.Windows.Forms.CheckBox
    Public WithEvents chkQTYcdrBS As System.Windows.Forms.CheckBox
    Public WithEvents chkQTYcdrSVTE As System.Windows.Forms.CheckBox
    Public WithEvents chkQTYcdrSPItL As System.Windows.Forms.CheckBox
    Public WithEvents chkQTYcdrIEACtDateL As System.Windows.Forms.CheckBox
    Public WithEvents chkQTYcdrIEACtDateE As System.Windows.Forms.CheckBox
    Public WithEvents chkQTYcdrIEAC2tE As System.Windows.Forms.CheckBox
    Public WithEvents chkQTYcdrIEAC2tL As System.Windows.Forms.CheckBox
    Public WithEvents chkQTYcdrSVTL As System.Windows.Forms.CheckBox
    Public WithEvents chkQTYcdrTSPIedE As System.Windows.Forms.CheckBox
    Protected WithEvents chkCstESIndicesEarly As System.Windows.Forms.CheckBox
    Protected WithEvents chkCstESIndicesLate As System.Windows.Forms.CheckBox
    Protected WithEvents chkWrkESIndicesEarly As System.Windows.Forms.CheckBox
    Protected WithEvents chkWrkESIndicesLate As System.Windows.Forms.CheckBox
    Protected WithEvents chkQtyESIndicesEarly As System.Windows.Forms.CheckBox
    Protected WithEvents chkQtyESIndicesLate As System.Windows.Forms.CheckBox
    Public WithEvents Label77 As System.Windows.Forms.Label
    Protected WithEvents chkCstPeBAC As System.Windows.Forms.CheckBox
    Protected WithEvents chkWRKPeBAC As System.Windows.Forms.CheckBox
    Protected WithEvents chkQtyPeBAC As System.Windows.Forms.CheckBox
    Public WithEvents Label78 As System.Windows.Forms.Label
    Public WithEvents chkCSTcdrESdateL As System.Windows.Forms.CheckBox
    Public WithEvents chkCSTcdrESdateE As System.Windows.Forms.CheckBox
    Public WithEvents chkWRKcdrESdateE As System.Windows.Forms.CheckBox
    Public WithEvents chkWRKcdrESdateL As System.Windows.Forms.CheckBox
    Public WithEvents chkqtycdrESdateE As System.Windows.Forms.CheckBox
    Public WithEvents chkqtycdrESdateL As System.Windows.Forms.CheckBox
    Public WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox30 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox33 As System.Windows.Forms.GroupBox
    Public WithEvents Label90 As System.Windows.Forms.Label
    Public WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents GroupBox32 As System.Windows.Forms.GroupBox
    Public WithEvents Label88 As System.Windows.Forms.Label
    Public WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents GroupBox31 As System.Windows.Forms.GroupBox
    Public WithEvents Label86 As System.Windows.Forms.Label
    Public WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox29 As System.Windows.Forms.GroupBox
    Public WithEvents Label84 As System.Windows.Forms.Label
    Public WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    Public WithEvents Label82 As System.Windows.Forms.Label
    Public WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Public WithEvents chkCSTcdrEDL As System.Windows.Forms.CheckBox
    Public WithEvents chkCSTcdrSFL As System.Windows.Forms.CheckBox
    Public WithEvents chkCSTcdrEDE As System.Windows.Forms.CheckBox
    Public WithEvents chkCSTcdrSFE As System.Windows.Forms.CheckBox
    Public WithEvents chkCSTcdrSSL As System.Windows.Forms.CheckBox
    Public WithEvents chkCSTcdrSSE As System.Windows.Forms.CheckBox
    Public WithEvents Label80 As System.Windows.Forms.Label
    Public WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Multipage1 As System.Windows.Forms.TabControl
#End Region
End Class
