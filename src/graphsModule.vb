' Decides, from the cross-tab report form's option buttons and checkboxes, which time-displacement
' and productivity graphs to build, and creates each one on a new worksheet. The four Has*
' predicates each test one productivity ratio family, and TDGraphHasCurves tests for
' time-displacement curves; the two builder subs use these tests to decide what to create. For
' every graph, a builder creates the graph object, usually adds it to the caller's collection,
' adds a worksheet through Utils.addWorksheet, sets its visibility, and then calls the graph's
' Initialise with the form, sheet and calculation data. The sheet must exist before Initialise is
' called, because it is passed in as the graph's target.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop.Excel

Module graphsModule

#Region "Productivity"
    ''' <summary>
    ''' The family's period option acts as the gate: if optCAWparPeriod is disabled, the result is
    ''' False even when ratio boxes such as chkCAWparEVoverEVW are ticked. The PI checkbox is not in
    ''' this list, so ticking only chkCAWparPI gives False here.
    ''' </summary>
    Public Function ProductivityHasCostPerWork(ByRef reportForm As frmCrossTab) As Boolean
        With reportForm
            ProductivityHasCostPerWork = False
            If .optCAWparPeriod.Enabled And (.chkCAWparEVoverEVW.Checked Or .chkCAWparACoverEVW.Checked Or .chkCAWparACoverAW.Checked _
            Or .chkCAWparESPoverEVW.Checked Or .chkCAWparESPoverAW.Checked Or .chkCAWparIA.Checked) Then ProductivityHasCostPerWork = True
        End With
    End Function
    ''' <summary>
    ''' Uses the same rule as the cost-per-work test, applied to the CAQ controls: the period option
    ''' must be enabled and at least one of six ratio boxes must be ticked.
    ''' </summary>
    Public Function ProductivityHasCostPerQuantity(ByRef reportForm As frmCrossTab) As Boolean
        With reportForm
            ProductivityHasCostPerQuantity = False
            If .optCAQparPeriod.Enabled And (.chkCAQparEVoverEVQ.Checked Or .chkCAQparACoverEVQ.Checked Or .chkCAQparACoverAQ.Checked _
            Or .chkCAQparESPoverEVQ.Checked Or .chkCAQparESPoverAQ.Checked Or .chkCAQparIA.Checked) Then ProductivityHasCostPerQuantity = True
        End With
    End Function
    ''' <summary>
    ''' This family checks four ratio boxes instead of six, because it has no ESP ratios.
    ''' </summary>
    Public Function ProductivityHasQuantityPerWork(ByRef reportForm As frmCrossTab) As Boolean
        With reportForm
            ProductivityHasQuantityPerWork = False
            If .optQAWparPeriod.Enabled And (.chkQAWparEVQoverEVW.Checked Or .chkQAWparAQoverEVW.Checked Or .chkQAWparAQoverAW.Checked Or .chkQAWparIA.Checked) Then ProductivityHasQuantityPerWork = True
        End With
    End Function
    ''' <summary>
    ''' Mirrors the quantity-per-work test with the WAQ controls, again checking four ratio boxes.
    ''' </summary>
    Public Function ProductivityHasWorkPerQuantity(ByRef reportForm As frmCrossTab) As Boolean
        With reportForm
            ProductivityHasWorkPerQuantity = False
            If .optWAQparPeriod.Enabled And (.chkWAQparEVWoverEVQ.Checked Or .chkWAQparAWoverEVQ.Checked Or .chkWAQparAWoverAQ.Checked Or .chkWAQparIA.Checked) Then ProductivityHasWorkPerQuantity = True
        End With
    End Function
#End Region


#Region "Time-Displacement Graph"
    ''' <summary>
    ''' Returns True only when CountOfTDCurves gives a positive count, so zero or a negative count
    ''' both give False.
    ''' </summary>
    Public Function TDGraphHasCurves(ByRef rfrm As frmCrossTab) As Boolean
        Dim TDcurves As Integer
        TDGraphHasCurves = False
        TDcurves = CountOfTDCurves(rfrm)
        If TDcurves > 0 Then
            TDGraphHasCurves = True
        End If

    End Function
    ''' <summary>
    ''' The report flag selects one of two outputs. When it is False, the graph is added to graphs
    ''' on a hidden sheet named "grTDG". When it is True, the graph is handed back through retgraph
    ''' instead of the collection, and the visible "TSR" sheet is registered as a server-viewable
    ''' item if hasSharepoint is set. If there are no curves, nothing is created and retgraph is
    ''' left as it was.
    ''' </summary>
    Public Sub TimeDisplacementGraph(ByRef reportForm As frmCrossTab, _
                                     ByRef calcdata As Calculation, _
                                     ByRef SourceFile As evefile, _
                                     ByRef report As Boolean, _
                                     ByRef retgraph As TimeDisplacementGraph, _
                                     ByVal SourceBook As Workbook, _
                                     ByRef graphs As Collection)
        Dim graph As TimeDisplacementGraph
        Dim success As Boolean
        Dim grWks As Worksheet

        If TDGraphHasCurves(reportForm) Then
            graph = New TimeDisplacementGraph
            If report = False Then
                graphs.Add(graph)
                grWks = Utils.addWorksheet(SourceBook, "grTDG")
                grWks.Visible = XlSheetVisibility.xlSheetHidden
            Else
                'If report is True then this is being called from DisplayReport
                retgraph = graph
                ' The sheet is added to SourceBook, while the server-viewable registration below
                ' goes through SourceFile.Workbook.
                grWks = Utils.addWorksheet(SourceBook, "TSR")
                If EVEglobals.hasSharepoint Then
                    SourceFile.Workbook.ServerViewableItems.Add(grWks)
                End If
            End If
            ' The title suffix follows the flag; for example, report = True gives "Time
            ' Displacement Report".
            success = graph.Initialise(reportForm, grWks, calcdata, "Time Displacement" & IIf(report, " Report", " Graph"), report)
        End If

    End Sub
#End Region

#Region "Productivity Graphs"
    ''' <summary>
    ''' Builds up to eight graphs: one ProductivityGraph per ratio family, and one
    ''' ProductivityPIGraph per family whose PI box is enabled and ticked. Every sheet goes into
    ''' SourceFile.Workbook and is hidden.
    ''' </summary>
    Public Sub ProductivityGraph(ByRef reportForm As frmCrossTab, _
                                 ByRef calcdata As Calculation, _
                                 ByRef SourceFile As evefile, _
                                 ByRef report As Boolean, _
                                 ByRef graphs As Collection)
        Dim prg As ProductivityGraph
        Dim success As Boolean


        If ProductivityHasCostPerWork(reportForm) Then
            ' A second gate follows the Has test: one of Period, Both or Cumulative must be
            ' chosen, or no graph is built for this family.
            If reportForm.optCAWparPeriod.Checked = True Or reportForm.optCAWparBoth.Checked = True Or reportForm.optCAWparCumulative.Checked = True Then
                prg = New ProductivityGraph
                graphs.Add(prg)
                Dim grWks As Worksheet = Utils.addWorksheet(SourceFile.Workbook, "grPRG - CPW")
                grWks.Visible = XlSheetVisibility.xlSheetHidden
                ' The last two arguments are the period and cumulative flags, and Both turns on
                ' each of them. For example, Both gives True, True, while Period alone gives True,
                ' False.
                success = prg.Initialise(reportForm, grWks, calcdata, "Productivity Graph", "CPW", _
                                        reportForm.optCAWparPeriod.Checked Or reportForm.optCAWparBoth.Checked, _
                                        reportForm.optCAWparCumulative.Checked Or reportForm.optCAWparBoth.Checked)
            End If
        End If

        If ProductivityHasCostPerQuantity(reportForm) Then
            ' Uses the same two-stage gate as cost per work, so a family with ticked ratio boxes
            ' but no Period, Both or Cumulative choice produces nothing.
            If reportForm.optCAQparPeriod.Checked = True Or reportForm.optCAQparBoth.Checked = True Or reportForm.optCAQparCumulative.Checked = True Then
                prg = New ProductivityGraph
                graphs.Add(prg)
                Dim grWks As Worksheet = Utils.addWorksheet(SourceFile.Workbook, "grPRG CPQ")
                grWks.Visible = XlSheetVisibility.xlSheetHidden
                success = prg.Initialise(reportForm, grWks, calcdata, "Productivity Graph", "CPQ", _
                                        reportForm.optCAQparPeriod.Checked Or reportForm.optCAQparBoth.Checked, _
                                        reportForm.optCAQparCumulative.Checked Or reportForm.optCAQparBoth.Checked)
            End If
        End If

        If ProductivityHasQuantityPerWork(reportForm) Then
            If reportForm.optQAWparPeriod.Checked = True Or reportForm.optQAWparBoth.Checked = True Or reportForm.optQAWparCumulative.Checked = True Then
                prg = New ProductivityGraph
                graphs.Add(prg)
                Dim grWks As Worksheet = Utils.addWorksheet(SourceFile.Workbook, "grPRG QPW")
                grWks.Visible = XlSheetVisibility.xlSheetHidden
                success = prg.Initialise(reportForm, grWks, calcdata, "Productivity Graph", "QPW", _
                                        reportForm.optQAWparPeriod.Checked Or reportForm.optQAWparBoth.Checked, _
                                        reportForm.optQAWparCumulative.Checked Or reportForm.optQAWparBoth.Checked)
            End If
        End If

        If ProductivityHasWorkPerQuantity(reportForm) Then
            If reportForm.optWAQparPeriod.Checked = True Or reportForm.optWAQparBoth.Checked = True Or reportForm.optWAQparCumulative.Checked = True Then
                prg = New ProductivityGraph
                graphs.Add(prg)
                Dim grWks As Worksheet = Utils.addWorksheet(SourceFile.Workbook, "grPRG WPQ")
                grWks.Visible = XlSheetVisibility.xlSheetHidden
                ' The cumulative flag's operands are listed in the opposite order to the other
                ' families, but Or gives the same result either way.
                success = prg.Initialise(reportForm, grWks, calcdata, "Productivity Graph", "WPQ", _
                                            reportForm.optWAQparPeriod.Checked Or reportForm.optWAQparBoth.Checked, _
                                            reportForm.optWAQparBoth.Checked Or reportForm.optWAQparCumulative.Checked)
            End If
        End If
        'Productivity PIs
        With reportForm
            ' PI graphs ignore the Has* predicates and the three-way choice. If none of Period,
            ' Both or Cumulative is chosen, both flags arrive at Initialise as False.
            If .chkCAWparPI.Enabled And .chkCAWparPI.Checked Then
                ' A declaration with New inside an If block creates a fresh instance each time the
                ' block runs, and each block has its own scope, so the same local names can be
                ' reused below.
                Dim grPIGr As New ProductivityPIGraph
                graphs.Add(grPIGr)
                Dim grWks As Worksheet = Utils.addWorksheet(SourceFile.Workbook, "grPIN CPW")
                grWks.Visible = XlSheetVisibility.xlSheetHidden
                ' Passes the same family code as the matching ProductivityGraph, so the two graphs
                ' differ only in their object type and title.
                success = grPIGr.Initialise(reportForm, grWks, calcdata, "Productivity Graph Performance Index", "CPW", _
                                        (.optCAWparBoth.Checked) Or .optCAWparPeriod.Checked, _
                                        (.optCAWparCumulative.Checked) Or .optCAWparBoth.Checked)
            End If

            'Productivity PIs
            If .chkCAQparPI.Enabled And .chkCAQparPI.Checked Then
                Dim grPIGr As New ProductivityPIGraph
                graphs.Add(grPIGr)
                Dim grWks As Worksheet = Utils.addWorksheet(SourceFile.Workbook, "grPIN CPQ")
                grWks.Visible = XlSheetVisibility.xlSheetHidden
                success = grPIGr.Initialise(reportForm, grWks, calcdata, "Productivity Graph Performance Index", "CPQ", _
                                        (.optCAQparPeriod.Checked) Or .optCAQparBoth.Checked, _
                                        (.optCAQparCumulative.Checked) Or .optCAQparBoth.Checked)
            End If

            If .chkQAWparPI.Enabled And .chkQAWparPI.Checked Then
                Dim grPIGr As New ProductivityPIGraph
                graphs.Add(grPIGr)
                Dim grWks As Worksheet = Utils.addWorksheet(SourceFile.Workbook, "grPIN QPW")
                grWks.Visible = XlSheetVisibility.xlSheetHidden
                success = grPIGr.Initialise(reportForm, grWks, calcdata, "Productivity Graph Performance Index", "QPW", _
                                        (.optQAWparPeriod.Checked) Or .optQAWparBoth.Checked, _
                                        (.optQAWparCumulative.Checked) Or .optQAWparBoth.Checked)
            End If

            ' The last PI family follows the same pattern and writes to the sheet "grPIN WPQ".
            If .chkWAQparPI.Enabled And .chkWAQparPI.Checked Then
                Dim grPIGr As New ProductivityPIGraph
                graphs.Add(grPIGr)
                Dim grWks As Worksheet = Utils.addWorksheet(SourceFile.Workbook, "grPIN WPQ")
                grWks.Visible = XlSheetVisibility.xlSheetHidden
                success = grPIGr.Initialise(reportForm, grWks, calcdata, "Productivity Graph Performance Index", "WPQ", _
                                        (.optWAQparPeriod.Checked) Or .optWAQparBoth.Checked, _
                                        (.optWAQparCumulative.Checked) Or .optWAQparBoth.Checked)
            End If
        End With
    End Sub
#End Region

End Module
