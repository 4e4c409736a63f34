Option Explicit On
Friend Class ManagementReserveGraphItems
    Inherits ReportOptionsBase

    ''' <summary>
    ''' Fixed at construction. It picks labels and is passed to most Print calls in the graph.
    ''' </summary>
    Public dataType As valueType


    Public PV As Boolean
    Public EV_E As Boolean
    Public EV_L As Boolean
    Public AC_E As Boolean
    Public AC_L As Boolean
    Public CV_E As Boolean
    Public CV_L As Boolean
    Public AV As Boolean
    Public NV As Boolean
    Public VR As Boolean
    Public MR As Boolean
    Public BAC As Boolean
    Public EAC As Boolean

    Public RMR1 As Boolean
    Public RMR2 As Boolean
    Public RMR3_E As Boolean
    Public RMR3_L As Boolean

    Public BAC_RMR1 As Boolean
    Public BAC_RMR2 As Boolean
    Public BAC_RMR3_E As Boolean
    Public BAC_RMR3_L As Boolean

    Public Overrides Function OptionsExist() As Boolean
        ' Every flag declared above appears exactly once in this test.
        Return Me.PV Or Me.EV_E Or Me.EV_L Or Me.AC_E Or Me.AC_L Or Me.CV_E Or Me.CV_L Or _
                Me.AV Or Me.NV Or Me.VR Or Me.RMR3_E Or Me.RMR3_L Or Me.MR Or Me.BAC Or Me.EAC Or Me.BAC_RMR3_E Or Me.BAC_RMR3_L Or Me.RMR2 Or Me.RMR1 _
                Or Me.BAC_RMR2 Or Me.BAC_RMR1
    End Function
    ''' <summary>
    ''' Has nothing to adjust. The owner calls it before testing OptionsExist.
    ''' </summary>
    Public Overrides Sub FinaliseOptions()

    End Sub
    Public Sub New(ByVal datatype As valueType)
        Me.dataType = datatype
    End Sub
End Class
