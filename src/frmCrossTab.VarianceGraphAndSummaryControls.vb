Option Explicit On


Imports System
Imports System.Math


Partial Friend Class frmCrossTab
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' The Windows Forms Designer rewrites this region whenever the form is edited, so hand changes
	''' here can be lost. Every field is declared WithEvents, so assigning a new control to one
	''' moves its Handles-clause event handlers onto that control, and setting it to Nothing leaves
	''' them unwired.
	''' </summary>
	Public WithEvents Label265 As System.Windows.Forms.Label
	''' <summary>
	''' Every field here is Nothing until the form's initialization code assigns a control to it, so
	''' reading a property of Label265 or any other field before then throws a
	''' NullReferenceException. Because frmCrossTab is Friend, the Public fields are reachable only
	''' from code in the same assembly.
	''' </summary>
	Public WithEvents Label266 As System.Windows.Forms.Label
	Public WithEvents Label267 As System.Windows.Forms.Label
	Public WithEvents Label29 As System.Windows.Forms.Label
	Public WithEvents Label28 As System.Windows.Forms.Label
	Public WithEvents Label268 As System.Windows.Forms.Label
	Public WithEvents Label269 As System.Windows.Forms.Label
	Public WithEvents Label270 As System.Windows.Forms.Label
	''' <summary>
	''' Declaring Frame16 and Frame17 here does not place any control inside them. Membership of a
	''' group box comes from its Controls collection, not from the order of these fields.
	''' </summary>
	Public WithEvents Frame16 As System.Windows.Forms.GroupBox
	Public WithEvents Frame17 As System.Windows.Forms.GroupBox
	Public WithEvents Label228 As System.Windows.Forms.Label
	Public WithEvents Label229 As System.Windows.Forms.Label
	''' <summary>
	''' The check boxes are Protected, so only this form and classes derived from it can read or set
	''' their state directly. Labels and group boxes stay Public.
	''' </summary>
	Protected WithEvents chkCSTvaiSVtE As System.Windows.Forms.CheckBox
	''' <summary>
	''' The chkCSTvai boxes come in pairs whose names differ only in a final E or L: SVtE/SVtL,
	''' SVE/SVL, CVE/CVL and SPVE/SPVL. Renaming any of them means updating every Handles clause
	''' that names it, or the build fails.
	''' </summary>
	Protected WithEvents chkCSTvaiSVE As System.Windows.Forms.CheckBox
	Protected WithEvents chkCSTvaiSVtL As System.Windows.Forms.CheckBox
	Protected WithEvents chkCSTvaiSVL As System.Windows.Forms.CheckBox
	Protected WithEvents chkCSTvaiCVE As System.Windows.Forms.CheckBox
	Protected WithEvents chkCSTvaiCVL As System.Windows.Forms.CheckBox
	Protected WithEvents chkCSTvaiSPVE As System.Windows.Forms.CheckBox
	Protected WithEvents chkCSTvaiSPVL As System.Windows.Forms.CheckBox
	''' <summary>
	''' The chkSPvai set uses its own E/L pairs: PPE/PPL, PE/PL, SPSVE/SPSVL and PVARE/PVARL.
	''' Declaration order does not follow the pairing, since chkSPvaiPPL is declared last, well
	''' after chkSPvaiPPE.
	''' </summary>
	Protected WithEvents chkSPvaiPPE As System.Windows.Forms.CheckBox
	Protected WithEvents chkSPvaiPE As System.Windows.Forms.CheckBox
	Protected WithEvents chkSPvaiPL As System.Windows.Forms.CheckBox
	Protected WithEvents chkSPvaiSPSVE As System.Windows.Forms.CheckBox
	Protected WithEvents chkSPvaiSPSVL As System.Windows.Forms.CheckBox
	Protected WithEvents chkSPvaiPVARE As System.Windows.Forms.CheckBox
	Protected WithEvents chkSPvaiPVARL As System.Windows.Forms.CheckBox
	Protected WithEvents chkSPvaiPPL As System.Windows.Forms.CheckBox
	''' <summary>
	''' Frame18 sits next to the chkWRKvai boxes. They reuse the same four suffix pairs as chkCSTvai
	''' (SPV, SVt, SV, CV), not the chkSPvai pairs.
	''' </summary>
	Public WithEvents Frame18 As System.Windows.Forms.GroupBox
	Protected WithEvents chkWRKvaiSPVE As System.Windows.Forms.CheckBox
	Protected WithEvents chkWRKvaiSPVL As System.Windows.Forms.CheckBox
	Public WithEvents Label230 As System.Windows.Forms.Label
	Public WithEvents Label231 As System.Windows.Forms.Label
	Protected WithEvents chkWRKvaiSVtE As System.Windows.Forms.CheckBox
	Protected WithEvents chkWRKvaiSVtL As System.Windows.Forms.CheckBox
	Protected WithEvents chkWRKvaiSVE As System.Windows.Forms.CheckBox
	Protected WithEvents chkWRKvaiSVL As System.Windows.Forms.CheckBox
	Protected WithEvents chkWRKvaiCVE As System.Windows.Forms.CheckBox
	Protected WithEvents chkWRKvaiCVL As System.Windows.Forms.CheckBox
	''' <summary>
	''' The chkQTYvai boxes repeat the chkWRKvai suffix pairs exactly. Here, though, CVL is declared
	''' before CVE, so field order is not a reliable guide to pairing.
	''' </summary>
	Public WithEvents Frame19 As System.Windows.Forms.GroupBox
	Protected WithEvents chkQTYvaiSPVE As System.Windows.Forms.CheckBox
	Protected WithEvents chkQTYvaiSPVL As System.Windows.Forms.CheckBox
	Public WithEvents Label232 As System.Windows.Forms.Label
	Public WithEvents Label233 As System.Windows.Forms.Label
	Protected WithEvents chkQTYvaiSVtE As System.Windows.Forms.CheckBox
	Protected WithEvents chkQTYvaiSVtL As System.Windows.Forms.CheckBox
	Protected WithEvents chkQTYvaiSVE As System.Windows.Forms.CheckBox
	Protected WithEvents chkQTYvaiSVL As System.Windows.Forms.CheckBox
	Protected WithEvents chkQTYvaiCVL As System.Windows.Forms.CheckBox
	Protected WithEvents chkQTYvaiCVE As System.Windows.Forms.CheckBox
	''' <summary>
	''' Label numbers are not contiguous, and nothing declared here ties any label to a particular
	''' check box or frame.
	''' </summary>
	Public WithEvents Label25 As System.Windows.Forms.Label
	Public WithEvents Label238 As System.Windows.Forms.Label
	Public WithEvents Label239 As System.Windows.Forms.Label
	Public WithEvents Label240 As System.Windows.Forms.Label
	Public WithEvents Label241 As System.Windows.Forms.Label
	Public WithEvents Label242 As System.Windows.Forms.Label
	Public WithEvents Label243 As System.Windows.Forms.Label
	Public WithEvents Label244 As System.Windows.Forms.Label
	''' <summary>
	''' This check box is Public, unlike chkEnablePerfReportSummary below, so code outside the form
	''' can read or toggle it directly.
	''' </summary>
	Public WithEvents ChkEnableVarAndInd As System.Windows.Forms.CheckBox
	Protected WithEvents chkEnablePerfReportSummary As System.Windows.Forms.CheckBox
	''' <summary>
	''' The Frame52 through Frame55 group boxes sit among the prs check boxes. chkPRSstatusToEnd is
	''' the only box in this run without an E/L partner.
	''' </summary>
	Public WithEvents Frame52 As System.Windows.Forms.GroupBox
	Protected WithEvents chkPRSstatusToEnd As System.Windows.Forms.CheckBox
	Public WithEvents Frame53 As System.Windows.Forms.GroupBox
	Public WithEvents Label423 As System.Windows.Forms.Label
	Public WithEvents Label424 As System.Windows.Forms.Label
	''' <summary>
	''' The chkCSTprs pairs are ESE/ESL and EVME/EVML, and chkSPprs adds ProfIndE/ProfIndL. The
	''' chkWRKprs and chkQTYprs sets below carry only the ES and EVM pairs.
	''' </summary>
	Protected WithEvents chkCSTprsESE As System.Windows.Forms.CheckBox
	Protected WithEvents chkCSTprsESL As System.Windows.Forms.CheckBox
	Protected WithEvents chkCSTprsEVME As System.Windows.Forms.CheckBox
	Protected WithEvents chkCSTprsEVML As System.Windows.Forms.CheckBox
	Protected WithEvents chkSPprsProfIndE As System.Windows.Forms.CheckBox
	Protected WithEvents chkSPprsProfIndL As System.Windows.Forms.CheckBox
	Public WithEvents Frame54 As System.Windows.Forms.GroupBox
	Public WithEvents Label425 As System.Windows.Forms.Label
	Public WithEvents Label426 As System.Windows.Forms.Label
	Protected WithEvents chkWRKprsESE As System.Windows.Forms.CheckBox
	Protected WithEvents chkWRKprsEVME As System.Windows.Forms.CheckBox
	Protected WithEvents chkWRKprsESL As System.Windows.Forms.CheckBox
	Protected WithEvents chkWRKprsEVML As System.Windows.Forms.CheckBox
	''' <summary>
	''' Label1, Label429 and Label430 are declared between the WRK and QTY prs groups. Their
	''' numbering does not match the Label427/Label428 pair declared after Frame55.
	''' </summary>
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label429 As System.Windows.Forms.Label
	Public WithEvents Label430 As System.Windows.Forms.Label
	Public WithEvents Frame55 As System.Windows.Forms.GroupBox
	Public WithEvents Label427 As System.Windows.Forms.Label
	Public WithEvents Label428 As System.Windows.Forms.Label
	Protected WithEvents chkQTYprsESE As System.Windows.Forms.CheckBox
	Protected WithEvents chkQTYprsEVME As System.Windows.Forms.CheckBox
	Protected WithEvents chkQTYprsESL As System.Windows.Forms.CheckBox
	Protected WithEvents chkQTYprsEVML As System.Windows.Forms.CheckBox
	''' <summary>
	''' Frame2 and Frame5 come before the chkCst and chkSp boxes, which add a third suffix, B,
	''' alongside E and L. BAC and SP have B, L and E variants, while EAC, SV and CV have only L and
	''' E.
	''' </summary>
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Protected WithEvents chkCstBACE As System.Windows.Forms.CheckBox
	Protected WithEvents chkCstEACL As System.Windows.Forms.CheckBox
	Protected WithEvents chkCstEACE As System.Windows.Forms.CheckBox
	Protected WithEvents chkCstBACB As System.Windows.Forms.CheckBox
	Protected WithEvents chkCstBACL As System.Windows.Forms.CheckBox
	Protected WithEvents chkSpSPB As System.Windows.Forms.CheckBox
	Protected WithEvents chkSpSPL As System.Windows.Forms.CheckBox
	Protected WithEvents chkSpSPE As System.Windows.Forms.CheckBox
	''' <summary>
	''' chkCstSVE/SVL and chkCstCVE/CVL share the SV and CV suffixes with the chkCSTvai boxes above,
	''' but differ in case and lack the vai part. They are therefore separate fields with separate
	''' event wiring.
	''' </summary>
	Protected WithEvents chkCstSVE As System.Windows.Forms.CheckBox
	Protected WithEvents chkCstSVL As System.Windows.Forms.CheckBox
	Protected WithEvents chkCstCVE As System.Windows.Forms.CheckBox
	Protected WithEvents chkCstCVL As System.Windows.Forms.CheckBox
	Protected WithEvents chkSpPE As System.Windows.Forms.CheckBox
#End Region 
End Class
