''' <summary>
''' Holds the import options a user picks on a dialog, one public Boolean field per check box. The
''' fields are written only when the cmdOK click handler runs, so they stay False until then, and
''' callers should read them after the dialog is closed with OK.
''' </summary>
Public Class ImportDataType
    Public ESF As Boolean
    Public LSF As Boolean
    Public BS As Boolean
    Public BF As Boolean
    Public BS2 As Boolean
    Public BF2 As Boolean
    Public BAC As Boolean
    Public BAC2 As Boolean
    Public EAC As Boolean
    Public SP As Boolean
    Public BACW As Boolean
    Public BACW2 As Boolean
    Public EACW As Boolean
    Public BACQ As Boolean
    Public BACQ2 As Boolean
    Public EACQ As Boolean
    Public pctComp As Boolean
    Public MatchByResource As Boolean

    ''' <summary>
    ''' Despite its name, this handler is bound to cmdOK.Click. It copies each check box's state
    ''' into the field of the same letters, and MatchByResource comes from chkResource.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ESF = chkESF.Checked
        LSF = chkLSF.Checked
        BS = chkBS.Checked
        BF = chkBF.Checked
        BS2 = chkBS2.Checked
        BF2 = chkBF2.Checked
        BAC = chkBAC.Checked
        BAC2 = chkBAC2.Checked
        EAC = chkEAC.Checked
        SP = chkSP.Checked
        BACW = ChkBACW.Checked
        BACW2 = chkBACW2.Checked
        EACW = chkEACW.Checked
        BACQ = chkBACQ.Checked
        BACQ2 = chkBACQ2.Checked
        EACQ = chkEACQ.Checked
        pctComp = chkPctComplete.Checked
        MatchByResource = chkResource.Checked
    End Sub

End Class
