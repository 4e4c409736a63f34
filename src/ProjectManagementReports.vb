'********************************************************************************************
'*
'* File Name: Menu_ProjectManagementReports.vb
'* Description: This process provides options for creating predefined Project Management reports
'*
'********************************************************************************************

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class ProjectManagementReports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' As a Private field typed by the interface, it is visible only inside this partial class and
    ''' holds Nothing until some code assigns a container.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is declared WithEvents, so methods with Handles clauses on these names
    ''' stay attached to whichever control the field currently holds, and assigning a new control
    ''' moves those handlers to it.
    ''' </summary>
    Friend WithEvents Label48 As Label
    Friend WithEvents VarGrouping1 As ComboBox
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents EnableProjectVariation As CheckBox
    Friend WithEvents Group15 As GroupBox
    Friend WithEvents chkCSTpvrEnabled As CheckBox
    Friend WithEvents chkQTYpvrEnabled As CheckBox
    Friend WithEvents chkWRKpvrEnabled As CheckBox
    Friend WithEvents PVRlastSheet As ComboBox
    Friend WithEvents PCHgrouping4 As ComboBox
    Friend WithEvents PCHgrouping3 As ComboBox
    Friend WithEvents PCHgrouping2 As ComboBox
    Friend WithEvents PCHgrouping1 As ComboBox
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents chkCSTpvrSP As CheckBox
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents chkXXXpvrOBS As CheckBox
    Friend WithEvents chkXXXpvrCA As CheckBox
    Friend WithEvents chkXXXpvrWBS As CheckBox
    Friend WithEvents chkXXXpvrSumary As CheckBox
    Friend WithEvents chkXXXpvrLevel As CheckBox
    Friend WithEvents chkXXXpvrUID As CheckBox
    Friend WithEvents chkXXXpvrProject As CheckBox
    Friend WithEvents chkXXXpvrResource As CheckBox
    Friend WithEvents chkXXXpvrStage As CheckBox
    Friend WithEvents chkXXXpvrArea As CheckBox
    Friend WithEvents chkXXXpvrUser2 As CheckBox
    Friend WithEvents chkXXXpvrUser1 As CheckBox
    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents CreateEscalation As Button
    Friend WithEvents EscalationReportBox As GroupBox
    Friend WithEvents EnableEscalation As CheckBox
    Friend WithEvents EscalationSummary As CheckBox
    Friend WithEvents EscalationSCurveBox As GroupBox
    Friend WithEvents EnableEscalationSCurve As CheckBox
    Friend WithEvents EscalationHistBox As GroupBox
    Friend WithEvents EnableEscalationHist As CheckBox

    ''' <summary>
    ''' These fields are Public on a Friend class, so any code in the same assembly that holds the
    ''' form can read or replace them, and the object-typed ones start as Nothing.
    ''' </summary>
    Public options As CalculationOptions
    Public GlobalReportOpts As GlobalReportOptions
    Public SharepointURL As String

    ''' <summary>
    ''' Starts as Nothing, not an empty string, until some code assigns it.
    ''' </summary>
    Public destBookName As String
    ''' <summary>
    ''' Being Private, it can be reached only by members of this class, across all its partial
    ''' parts.
    ''' </summary>
    Private tmpCalc As Calculation

End Class
