Partial Class frmCrossTab
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' WithEvents fields keep their Handles bindings when a new control is assigned. Renaming a
    ''' field breaks every Handles clause that names it.
    ''' </summary>
    Protected WithEvents chkQTYvaiPctSVL As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A WithEvents field holds Nothing until a control is assigned to it, so any code that reads
    ''' Checked or another property before that assignment throws a NullReferenceException.
    ''' </summary>
    Protected WithEvents chkQTYvaiPctSVtL As System.Windows.Forms.CheckBox
    Protected WithEvents chkQTYvaiPctSVtE As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The order in which fields are declared sets neither position, tab order nor z-order on the
    ''' form. Those come from each control's own properties and from the order controls are added to
    ''' a container, so these lines can be reordered without changing the layout.
    ''' </summary>
    Protected WithEvents chkQTYvaiPctCVL As System.Windows.Forms.CheckBox
    Protected WithEvents chkQTYvaiPctCVE As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Public labels can be reached from any code that holds the form. Making them narrower can
    ''' break callers outside this class.
    ''' </summary>
    Public WithEvents Label245 As System.Windows.Forms.Label
    ''' <summary>
    ''' This field is Public and WithEvents, so outside code may assign a different Label to it. Any
    ''' Handles clause then follows the new instance and stops receiving events from the old one,
    ''' which stays on the form.
    ''' </summary>
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label246 As System.Windows.Forms.Label
    Public WithEvents Label247 As System.Windows.Forms.Label
    Public WithEvents Label248 As System.Windows.Forms.Label
    Public WithEvents Label249 As System.Windows.Forms.Label
    Public WithEvents Label250 As System.Windows.Forms.Label
    Public WithEvents Label251 As System.Windows.Forms.Label
    ''' <summary>
    ''' Which group box holds which check box is set through each box's Controls collection. Where a
    ''' field appears in this list has no effect on that.
    ''' </summary>
    Public WithEvents Frame12 As System.Windows.Forms.GroupBox
    Public WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Public WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Public WithEvents Frame13 As System.Windows.Forms.GroupBox
    Public WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Public WithEvents Frame20 As System.Windows.Forms.GroupBox
    Public WithEvents Frame21 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Protected check boxes are reachable from derived forms but not from other classes. Code
    ''' outside this class hierarchy must read their state through the form itself.
    ''' </summary>
    Protected WithEvents chkCSTvaiTSPIPDL As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Names in this block differ only by a few inner letters and the final letter. A one-letter
    ''' slip in a reference or a Handles clause can therefore still compile if it happens to match
    ''' another existing field.
    ''' </summary>
    Protected WithEvents chkCSTvaiTCPIBACL As System.Windows.Forms.CheckBox
    Protected WithEvents chkCSTvaiTSPIPDE As System.Windows.Forms.CheckBox
    Protected WithEvents chkCSTvaiTSPIEDE As System.Windows.Forms.CheckBox
    Protected WithEvents chkCSTvaiTCPIBACE As System.Windows.Forms.CheckBox
    Protected WithEvents chkCSTvaiTSPIEDL As System.Windows.Forms.CheckBox
    Protected WithEvents chkCSTvaiTCPIEACE As System.Windows.Forms.CheckBox
    Protected WithEvents chkCSTvaiTCPIEACL As System.Windows.Forms.CheckBox
    Public WithEvents Label256 As System.Windows.Forms.Label
    Public WithEvents Label257 As System.Windows.Forms.Label
    ''' <summary>
    ''' These eight endings, together with the eight T-prefixed endings above, make up sixteen names
    ''' after vai. The same sixteen names appear again in the WRK and QTY blocks.
    ''' </summary>
    Protected WithEvents chkCSTvaiSPIE As System.Windows.Forms.CheckBox
    Protected WithEvents chkCSTvaiSPIL As System.Windows.Forms.CheckBox
    Protected WithEvents chkCSTvaiCPIE As System.Windows.Forms.CheckBox
    Protected WithEvents chkCSTvaiCPIL As System.Windows.Forms.CheckBox
    Protected WithEvents chkCSTvaiSPItE As System.Windows.Forms.CheckBox
    Protected WithEvents chkCSTvaiSRIE As System.Windows.Forms.CheckBox
    Protected WithEvents chkCSTvaiSPItL As System.Windows.Forms.CheckBox
    Protected WithEvents chkCSTvaiSRIL As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This group has only four check boxes, while the CST, WRK and QTY groups each have sixteen.
    ''' </summary>
    Protected WithEvents chkSPvaiPPIE As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' VB names ignore case, so this field is the same identifier as chkSPvaiSPSPIE everywhere it
    ''' is used. No other member may differ from it only by case.
    ''' </summary>
    Protected WithEvents chkspvaiSPSPIE As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This name uses capitals, while the field above it is spelled in lower case. A text search
    ''' for either name should ignore case, or it will miss some of the references.
    ''' </summary>
    Protected WithEvents chkSPvaiSPSPIL As System.Windows.Forms.CheckBox
    Protected WithEvents chkSPvaiPPIL As System.Windows.Forms.CheckBox
    Public WithEvents Frame22 As System.Windows.Forms.GroupBox
    Public WithEvents Label258 As System.Windows.Forms.Label
    Public WithEvents Label259 As System.Windows.Forms.Label
    ''' <summary>
    ''' This block declares the same sixteen endings as the CST block, but in a different order. To
    ''' compare the sets, sort them first instead of comparing line by line.
    ''' </summary>
    Protected WithEvents chkWRKvaiSPItE As System.Windows.Forms.CheckBox
    Protected WithEvents chkWRKvaiSPIE As System.Windows.Forms.CheckBox
    Protected WithEvents chkWRKvaiSPItL As System.Windows.Forms.CheckBox
    Protected WithEvents chkWRKvaiSPIL As System.Windows.Forms.CheckBox
    Protected WithEvents chkWRKvaiCPIE As System.Windows.Forms.CheckBox
    Protected WithEvents chkWRKvaiCPIL As System.Windows.Forms.CheckBox
    Protected WithEvents chkWRKvaiSRIE As System.Windows.Forms.CheckBox
    Protected WithEvents chkWRKvaiSRIL As System.Windows.Forms.CheckBox
    Protected WithEvents chkWRKvaiTSPIPDE As System.Windows.Forms.CheckBox
    Protected WithEvents chkWRKvaiTSPIPDL As System.Windows.Forms.CheckBox
    Protected WithEvents chkWRKvaiTCPIBACE As System.Windows.Forms.CheckBox
    Protected WithEvents chkWRKvaiTSPIEDE As System.Windows.Forms.CheckBox
    Protected WithEvents chkWRKvaiTCPIBACL As System.Windows.Forms.CheckBox
    Protected WithEvents chkWRKvaiTSPIEDL As System.Windows.Forms.CheckBox
    Protected WithEvents chkWRKvaiTCPIEACE As System.Windows.Forms.CheckBox
    Protected WithEvents chkWRKvaiTCPIEACL As System.Windows.Forms.CheckBox
    Public WithEvents Frame23 As System.Windows.Forms.GroupBox
    Public WithEvents Label260 As System.Windows.Forms.Label
    Public WithEvents Label261 As System.Windows.Forms.Label
    ''' <summary>
    ''' Like the CST and WRK blocks, this block holds the same sixteen endings after vai. The five
    ''' QTY fields that carry Pct after vai are extra to that set and have no matching field in CST
    ''' or WRK.
    ''' </summary>
    Protected WithEvents chkQTYvaiSPItE As System.Windows.Forms.CheckBox
    Protected WithEvents chkQTYvaiSPIE As System.Windows.Forms.CheckBox
    Protected WithEvents chkQTYvaiSPItL As System.Windows.Forms.CheckBox
    Protected WithEvents chkQTYvaiSPIL As System.Windows.Forms.CheckBox
    Protected WithEvents chkQTYvaiCPIL As System.Windows.Forms.CheckBox
    Protected WithEvents chkQTYvaiCPIE As System.Windows.Forms.CheckBox
    Protected WithEvents chkQTYvaiSRIE As System.Windows.Forms.CheckBox
    Protected WithEvents chkQTYvaiSRIL As System.Windows.Forms.CheckBox
    Protected WithEvents chkQTYvaiTSPIPDE As System.Windows.Forms.CheckBox
    Protected WithEvents chkQTYvaiTSPIPDL As System.Windows.Forms.CheckBox
    Protected WithEvents chkQTYvaiTCPIBACE As System.Windows.Forms.CheckBox
    Protected WithEvents chkQTYvaiTSPIEDL As System.Windows.Forms.CheckBox
    Protected WithEvents chkQTYvaiTCPIBACL As System.Windows.Forms.CheckBox
    Protected WithEvents chkQTYvaiTSPIEDE As System.Windows.Forms.CheckBox
    Protected WithEvents chkQTYvaiTCPIEACL As System.Windows.Forms.CheckBox
    Protected WithEvents chkQTYvaiTCPIEACE As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These labels are Public WithEvents, so outside code may assign Nothing to one. Doing so
    ''' detaches every Handles clause bound to that field without raising an error, and later
    ''' property reads through the field then fail.
    ''' </summary>
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label264 As System.Windows.Forms.Label
#End Region
End Class
