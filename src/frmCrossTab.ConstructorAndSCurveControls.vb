' Declares the controls of a cross-tab form and runs its construction, disposal and tab-page
' removal. The constructor creates the shared collections, the options object and the
' name-to-control dictionary before the designer builds the controls. It raises IsInitializing
' around InitializeComponent so that handlers can tell setup apart from user input. RemovePage
' goes through one lazily created accessor over Multipage1, so the Multipage1 control must already
' exist when it is first called. The rest of the file declares labels, group boxes and check boxes
' with WithEvents so that Handles clauses elsewhere in the class can attach to them.
Imports EarnedTime


Partial Friend Class frmCrossTab
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The collections, options and dictionary are created before InitializeComponent. Any
    ''' WithEvents handler raised while the designer sets control properties will then find them
    ''' non-null.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        CAControlColl = New Collection()
        disabledControlCollection = New Collection()
        Options = New CalculationOptions()
        controlsToName = New Dictionary(Of String, Control)()
        ' The initializing flag is set here and not cleared in this constructor. Only
        ' IsInitializing is reset once InitializeComponent returns.
        initializing = True
        IsInitializing = True

        InitializeComponent()
        IsInitializing = False
    End Sub
    ''' <summary>
    ''' Creates the accessor on first use and reuses it afterwards. Every page removal therefore
    ''' works through the same wrapper around Multipage1.
    ''' </summary>
    Private Sub GetSharedMultipageAccessor()
        If multipage1accessor Is Nothing Then
            multipage1accessor = New TabPageAccessor(Multipage1)
        End If
    End Sub
    ''' <summary>
    ''' Finds the page by its Text rather than by reference. A page that is already gone gives -1
    ''' and the method returns without doing anything, so calling it twice for the same page is
    ''' harmless.
    ''' </summary>
    Private Sub RemovePage(ByVal page As TabPage)
        GetSharedMultipageAccessor()
        ' setupCashPosition, run before Load in cash mode, may already have removed the page.
        If multipage1accessor.indexOf(page.Text) = -1 Then Exit Sub

        ' The index is looked up again here rather than stored. The page is shrunk to zero size
        ' before the accessor removes it by the same Text.
        With Multipage1.TabPages(multipage1accessor.indexOf(page.Text))
            .Size = New System.Drawing.Size(0, 0)
        End With
        multipage1accessor.removePage(page.Text)

    End Sub
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only when the call comes from Dispose(), not from the finalizer. Only
        ' in that case are the designer's components released. The base class is called in both
        ' cases.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    ''' <summary>
    ''' These designer fields are WithEvents so that event handlers can bind to them with Handles
    ''' clauses. The Public ones can be reached from outside the form.
    ''' </summary>
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents CboFiles As System.Windows.Forms.ComboBox
    Public WithEvents cmdOk As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cboDestFile As System.Windows.Forms.ComboBox
    Public WithEvents lblDestFile As System.Windows.Forms.Label
    Public WithEvents chkEnablePerfGraphs As System.Windows.Forms.CheckBox
    Public WithEvents Frame24 As System.Windows.Forms.GroupBox
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Frame25 As System.Windows.Forms.GroupBox
    Public WithEvents Label271 As System.Windows.Forms.Label
    Public WithEvents Label272 As System.Windows.Forms.Label
    ''' <summary>
    ''' These check boxes are Protected rather than Public, so only this class and forms derived
    ''' from it can reach them. The surrounding frames and labels stay Public.
    ''' </summary>
    Protected WithEvents chkCstPgCSEVE As System.Windows.Forms.CheckBox
    Protected WithEvents chkCstPgCSEVL As System.Windows.Forms.CheckBox
    Protected WithEvents chkCstPgCSPV As System.Windows.Forms.CheckBox
    Protected WithEvents chkSpPgCSPSP As System.Windows.Forms.CheckBox
    Protected WithEvents chkCstPgCSACE As System.Windows.Forms.CheckBox
    Protected WithEvents chkSpPgCSESPE As System.Windows.Forms.CheckBox
    Protected WithEvents chkSpPgCSESPL As System.Windows.Forms.CheckBox
    Protected WithEvents chkCstPgCSACL As System.Windows.Forms.CheckBox
    Protected WithEvents chkSPPgCSSP As System.Windows.Forms.CheckBox
    Protected WithEvents chkCstPgCSBAC As System.Windows.Forms.CheckBox
    Protected WithEvents chkCstPgCSEAC As System.Windows.Forms.CheckBox
    Public WithEvents Frame26 As System.Windows.Forms.GroupBox
    Public WithEvents Label273 As System.Windows.Forms.Label
    Public WithEvents Label274 As System.Windows.Forms.Label
    Protected WithEvents chkWrkPgCSEVE As System.Windows.Forms.CheckBox
    Protected WithEvents chkWrkPgCSEVL As System.Windows.Forms.CheckBox
    Protected WithEvents chkWrkPgCSPV As System.Windows.Forms.CheckBox
    Protected WithEvents chkWrkPgCSACE As System.Windows.Forms.CheckBox
    Protected WithEvents chkWrkPgCSACL As System.Windows.Forms.CheckBox
    Protected WithEvents chkWrkPgCSBAC As System.Windows.Forms.CheckBox
    Protected WithEvents chkWrkPgCSEAC As System.Windows.Forms.CheckBox
    Public WithEvents Frame27 As System.Windows.Forms.GroupBox
    Public WithEvents Label275 As System.Windows.Forms.Label
    Public WithEvents Label276 As System.Windows.Forms.Label
    Protected WithEvents chkQtyPgCSEVE As System.Windows.Forms.CheckBox
    Protected WithEvents chkQtyPgCSEVL As System.Windows.Forms.CheckBox
    Protected WithEvents chkQtyPgCSPV As System.Windows.Forms.CheckBox
    Protected WithEvents chkQtyPgCSACE As System.Windows.Forms.CheckBox
    Protected WithEvents chkQtyPgCSACL As System.Windows.Forms.CheckBox
    Protected WithEvents chkQtyPgCSEAC As System.Windows.Forms.CheckBox
    Protected WithEvents chkQtyPgCSBAC As System.Windows.Forms.CheckBox
    Public WithEvents Label279 As System.Windows.Forms.Label
    Public WithEvents Label280 As System.Windows.Forms.Label
    Public WithEvents Label282 As System.Windows.Forms.Label
    Public WithEvents Label283 As System.Windows.Forms.Label
    Public WithEvents Label285 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Frame28 As System.Windows.Forms.GroupBox
    Public WithEvents Frame29 As System.Windows.Forms.GroupBox
    Public WithEvents Label286 As System.Windows.Forms.Label
    Public WithEvents Label287 As System.Windows.Forms.Label
    ''' <summary>
    ''' These check boxes are a second set within the same frame layout and are also Protected.
    ''' </summary>
    Protected WithEvents chkCstPgCpEVE As System.Windows.Forms.CheckBox
    Protected WithEvents chkCstPgCpEVL As System.Windows.Forms.CheckBox
    Protected WithEvents chkCstPgCpPV As System.Windows.Forms.CheckBox
    Protected WithEvents chkCstPgCpACbacE As System.Windows.Forms.CheckBox
    Protected WithEvents chkCstPgCpACbacL As System.Windows.Forms.CheckBox
    Protected WithEvents chkSpPgCpPSP As System.Windows.Forms.CheckBox
    Protected WithEvents chkCstPgCpACeacE As System.Windows.Forms.CheckBox
    Protected WithEvents chkSpPgCpESPE As System.Windows.Forms.CheckBox
    Protected WithEvents chkSpPgCpESPL As System.Windows.Forms.CheckBox
    Protected WithEvents chkCstPgCpACeacL As System.Windows.Forms.CheckBox
    Public WithEvents Frame30 As System.Windows.Forms.GroupBox
End Class
