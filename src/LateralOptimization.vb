''' <summary>
''' Builds the pages of a tire analysis report from the CommonData passed to GeneratePages. There
''' are four single-point summary pages, each with a summary panel across joined top cells and two
''' graphs below it, followed by Lateral, Longitudinal and Rear Axle Toe pages. Two graphs built
''' first, a slip-angle lateral graph and a camber lateral graph, act as templates that later graphs
''' clone or derive from. Every added graph's gVis_ID is written in turn to Singletons.SPA_gVisIDs
''' slots 0 to 13. CustomLateralRange and CustomLongitudinalRange are attached as _updateSubPtr
''' callbacks that choose slip axis ranges from the signs of the current state's slip values.
''' </summary>
Public Class LateralOptimization
    Inherits QUASATOR_TireAnalysis
    'Gains and optimization classes

#Region "Singletons and Variables"



#End Region

    Sub New()

    End Sub

#Region "Pages"
    ''' <summary>
    ''' args(0) must be a CommonData or Nothing; Nothing exits before any page is added, and any
    ''' other type makes the CType throw.
    ''' </summary>
    Protected Overrides Sub GeneratePages(ByVal args() As Object)
        Dim c As CommonData = CType(args(0), CommonData)
        If c Is Nothing Then Exit Sub
        Dim summaryGraph As QUASATOR_GraphVisualization
        Dim lateralGraph As TireGraph
        Dim latSlipGraph As TireGraph
        Dim latCamberGraph As TireGraph
        Dim alignGraph As TireGraph
        Dim longitudinalGraph As TireGraph
        Dim addLine As TireLine = Nothing

        ' One appearance template serves every line: ColorIndex is set just before each Clone, so
        ' line ind takes colour ind, and the template itself keeps whatever ColorIndex the last
        ' loop left.
        Dim _lpref As New Tireopt_LineAppearance(c, True)
        _lpref.isVehicleMode = True
        _lpref.MarkerIndex = 1

        Dim sum_left As LateralOpt_SummaryPanel
        Dim sum_right As LateralOpt_SummaryPanel
        Dim pcell As TORDENEX_Grid2Slot

        AddPage("Single Point Summary - Lateral")
        SetGridSize(3, 2)

        ' The four cells from (0,0) to (1,1) are joined to hold the summary panel, which leaves
        ' indices (2,0) and (2,1) for the page's two graphs.
        CurrentPage.GridObject.JoinCells(0, 0, 1, 1)
        sum_left = New LateralOpt_SummaryPanel(c)
        pcell = CurrentPage.GridObject.GetPanel(0, 0)
        ' The cell's minimum size is taken from the panel's own size before the panel is docked to
        ' fill it, so the cell never shrinks below the panel.
        pcell.MinSize = sum_left.Size
        pcell.FitToX = True
        pcell.Selectable = False
        pcell.DockPadding.All = 0
        sum_left.Dock = DockStyle.Fill
        pcell.Contents = sum_left

        lateralGraph = New TireGraph(c, True)
        lateralGraph.XAxisType = QUASATOR_XAxisType.SlipAngle
        lateralGraph.YAxisType = QUASATOR_YAxisType.Lateral
        lateralGraph.combined = False
        lateralGraph.useCustomRanges(2) = True 'SA
        ' CustomLateralRange only changes ranges when useCustomRanges(2) is set, so the flag and
        ' the callback must be assigned together.
        lateralGraph._updateSubPtr = AddressOf CustomLateralRange
        lateralGraph.customRanges._slipAngle._delta = 0.1

        lateralGraph(0) = ("\xaxis\yaxis")
        lateralGraph(1) = ("\{State = }\turn")
        For ind As Integer = 0 To 3
            ' This graph gets four lines, indices 0 to 3; the vertical-load page later reads
            ' lines(0) to lines(3) from clones of this graph, so it depends on this count.
            addLine = New TireLine(lateralGraph, ind, -1, ind, ind, ind, ind)
            _lpref.ColorIndex = ind
            addLine.Appearance = CType(_lpref.Clone, Tireopt_LineAppearance)
            addLine.Appearance.MarkerIndex = Singletons.SettingsInstance.veh_stateMarker
            addLine.AddMarkerAtX_Indexed(ind, Nothing)
            addLine.LegendFormat = TireLine.tireAbbreviations(ind) & ": \year \dnum @ \psi psi: \fz lbs, \cam deg. Cam"
            lateralGraph.lines.Add(addLine)
        Next
        ' latSlipGraph keeps this first graph as a template, because the lateralGraph variable is
        ' reassigned to each new graph that follows.
        latSlipGraph = lateralGraph

        summaryGraph = AddGraph(lateralGraph, 2, 0)
        ' Each AddGraph result fills the next SPA_gVisIDs slot in page order, so moving or
        ' inserting a graph shifts every later index.
        Singletons.SPA_gVisIDs(0) = summaryGraph.gVis_ID
        summaryGraph.ShowLegend(False, DockStyle.Bottom)

        sum_left.AddControlledGraph(lateralGraph)

        lateralGraph = New TireGraph(c, True)
        lateralGraph.XAxisType = QUASATOR_XAxisType.CamberAngle
        lateralGraph.YAxisType = QUASATOR_YAxisType.Lateral
        lateralGraph.combined = False
        lateralGraph.useCustomRanges(0) = True 'Camber
        ' With bounds of -11 and 11 and a delta of 0.2, the camber axis covers 22 degrees in 110
        ' steps.
        lateralGraph.customRanges._camber._min = -11 'showing data past 11 degrees of camber is unsafe
        lateralGraph.customRanges._camber._max = 11 'showing data past 11 degrees of camber is unsafe
        lateralGraph.customRanges._camber._delta = 0.2
        lateralGraph(0) = ("\xaxis\yaxis")
        lateralGraph(1) = ("\{State = }\turn")
        ' The camber and aligning graphs build only two lines, indices 0 and 1, unlike the four on
        ' the slip graph.
        For ind As Integer = 0 To 1
            addLine = New TireLine(lateralGraph, ind, -1, ind, ind, ind, ind)
            _lpref.ColorIndex = ind
            addLine.Appearance = CType(_lpref.Clone, Tireopt_LineAppearance)
            addLine.AddMarkerAtX_Indexed(ind, Nothing)
            addLine.LegendFormat = TireLine.tireAbbreviations(ind) & ": \year \dnum @ \psi psi: \fz lbs, \cam deg. Cam"
            lateralGraph.lines.Add(addLine)
        Next
        latCamberGraph = lateralGraph

        summaryGraph = AddGraph(lateralGraph, 2, 1) 'LAtFY
        Singletons.SPA_gVisIDs(1) = summaryGraph.gVis_ID
        summaryGraph.ShowLegend(False, DockStyle.Bottom)
        sum_left.AddControlledGraph(lateralGraph)

        AddPage("Single Point Summary - Cornering")
        SetGridSize(3, 2)
        CurrentPage.GridObject.JoinCells(0, 0, 1, 1)
        sum_right = New LateralOpt_SummaryPanel(c)
        pcell = CurrentPage.GridObject.GetPanel(0, 0)
        pcell.MinSize = sum_right.Size
        pcell.FitToX = True
        pcell.Selectable = False
        pcell.DockPadding.All = 0
        sum_right.Dock = DockStyle.Fill
        pcell.Contents = sum_right


        ' This graph is built from the slip template rather than cloned from it, and only its Y
        ' axis is set again.
        lateralGraph = New TireGraph(latSlipGraph)
        lateralGraph.YAxisType = QUASATOR_YAxisType.Lateral
        summaryGraph = AddGraph(lateralGraph, 2, 0) ' AYFY
        Singletons.SPA_gVisIDs(2) = summaryGraph.gVis_ID
        summaryGraph.ShowLegend(False, DockStyle.Bottom)

        alignGraph = New TireGraph(c, True)
        alignGraph.XAxisType = QUASATOR_XAxisType.SlipAngle
        alignGraph.YAxisType = QUASATOR_YAxisType.Aligning
        alignGraph.combined = False
        alignGraph.useCustomRanges(2) = True 'SA
        ' The aligning graph gets a fixed slip range of 0 to 15 and no update callback, so no
        ' custom-range routine resets it.
        alignGraph.customRanges._slipAngle._min = 0
        alignGraph.customRanges._slipAngle._max = 15
        alignGraph.customRanges._slipAngle._delta = 0.1
        alignGraph(0) = ("\xaxis\yaxis")
        alignGraph(1) = ("\{State = }\turn")
        For ind As Integer = 0 To 1
            addLine = New TireLine(alignGraph, ind, -1, ind, ind, ind, ind)
            _lpref.ColorIndex = ind
            addLine.Appearance = CType(_lpref.Clone, Tireopt_LineAppearance)
            addLine.AddMarkerAtX_Indexed(ind, Nothing)
            addLine.LegendFormat = TireLine.tireAbbreviations(ind) & ": \year \dnum @ \psi psi: \fz lbs, \cam deg. Cam"
            alignGraph.lines.Add(addLine)
        Next


        summaryGraph = AddGraph(alignGraph, 2, 1) 'AYSA
        Singletons.SPA_gVisIDs(3) = summaryGraph.gVis_ID
        summaryGraph.ShowLegend(False, DockStyle.Bottom)
        ' The view ranges are set to "Auto" after AddGraph, on the view object that AddGraph
        ' returns.
        summaryGraph.View.XRange.Max = "Auto"
        summaryGraph.View.XRange.Min = "Auto"
        summaryGraph.View.YRange.Max = "Auto"
        summaryGraph.View.YRange.Min = "Auto"

        lateralGraph = CType(latSlipGraph.Clone(), TireGraph)

        AddPage("Single Point Summary - Vertical Load")
        SetGridSize(3, 2)

        CurrentPage.GridObject.JoinCells(0, 0, 1, 1)
        sum_left = New LateralOpt_SummaryPanel(c)
        pcell = CurrentPage.GridObject.GetPanel(0, 0)
        pcell.MinSize = sum_left.Size
        pcell.FitToX = True
        pcell.Selectable = False
        pcell.DockPadding.All = 0
        sum_left.Dock = DockStyle.Fill
        pcell.Contents = sum_left


        summaryGraph = AddGraph(CType(latSlipGraph.Clone(), TireGraph), 2, 0) ' AYFY
        Singletons.SPA_gVisIDs(4) = summaryGraph.gVis_ID
        summaryGraph.ShowLegend(False, DockStyle.Bottom)

        lateralGraph.YAxisType = QUASATOR_YAxisType.Lateral
        lateralGraph.XAxisType = QUASATOR_XAxisType.VerticalLoad
        ' vertgraph starts as a clone of the slip template, so it inherits that graph's four lines
        ' before its axes and load range are changed.
        Dim vertgraph As TireGraph = CType(latSlipGraph.Clone, TireGraph)

        vertgraph.useCustomRanges(1) = True
        vertgraph.XAxisType = QUASATOR_XAxisType.VerticalLoad
        vertgraph.YAxisType = QUASATOR_YAxisType.Lateral
        vertgraph.combined = False
        ' The load axis runs from 0 to 300 in steps of 50, and each point label shows the x value
        ' followed by "lbs".
        vertgraph.customRanges._load.Max = 300
        vertgraph.customRanges._load.Min = 0
        vertgraph.customRanges._load.Delta = 50 'Change in load
        vertgraph(0) = ("\xaxis\yaxis")
        vertgraph.PointLabelFormat = "\x lbs"


        ' The loop re-colours the cloned lines and sets the vehicle-state marker on each; it needs
        ' at least four lines in lines, which the slip template provides.
        For ind As Integer = 0 To 3
            addLine = CType(vertgraph.lines(ind), TireLine)
            _lpref.ColorIndex = ind
            addLine.Appearance = CType(_lpref.Clone, Tireopt_LineAppearance)
            addLine.Appearance.MarkerIndex = Singletons.SettingsInstance.veh_stateMarker
        Next

        summaryGraph = AddGraph(vertgraph, 2, 1) ' AYFY
        Singletons.SPA_gVisIDs(5) = summaryGraph.gVis_ID
        summaryGraph.ShowLegend(False)
        summaryGraph.legend.Dock = DockStyle.Bottom
        summaryGraph.ShowLegend(False, DockStyle.Bottom)
        summaryGraph.View.XRange.Max = "Auto"
        summaryGraph.View.XRange.Min = "Auto"
        summaryGraph.View.YRange.Max = "Auto"
        summaryGraph.View.YRange.Min = "Auto"

        AddPage("Single Point Summary - Longitudinal")
        SetGridSize(3, 2)
        CurrentPage.GridObject.JoinCells(0, 0, 1, 1)
        sum_right = New LateralOpt_SummaryPanel(c)
        pcell = CurrentPage.GridObject.GetPanel(0, 0)
        pcell.MinSize = sum_right.Size
        pcell.FitToX = True
        pcell.Selectable = False
        pcell.DockPadding.All = 0
        sum_right.Dock = DockStyle.Fill
        pcell.Contents = sum_right

#Region "Pure Longitudinal"
        ' The slip template is cloned and moved to a slip-ratio X axis, with
        ' CustomLongitudinalRange attached under flag index 3 in the same way as the lateral
        ' range.
        longitudinalGraph = CType(latSlipGraph.Clone, TireGraph)
        longitudinalGraph.XAxisType = QUASATOR_XAxisType.SlipRatio
        longitudinalGraph.YAxisType = QUASATOR_YAxisType.Longitudinal
        longitudinalGraph.combined = False
        longitudinalGraph.useCustomRanges(3) = True 'SR
        longitudinalGraph._updateSubPtr = AddressOf CustomLongitudinalRange
        longitudinalGraph.customRanges._slipRatio._delta = 0.1
        summaryGraph = AddGraph(longitudinalGraph, 2, 0) 'FxSA
        Singletons.SPA_gVisIDs(6) = summaryGraph.gVis_ID
        summaryGraph.ShowLegend(False, DockStyle.Bottom)
        sum_right.AddControlledGraph(longitudinalGraph)

        ' Only the Y axis is changed here, so this graph keeps the camber X axis and camber range
        ' of its template.
        longitudinalGraph = CType(latCamberGraph.Clone, TireGraph)
        longitudinalGraph.YAxisType = QUASATOR_YAxisType.Longitudinal
        summaryGraph = AddGraph(longitudinalGraph, 2, 1) 'Fz SR
        Singletons.SPA_gVisIDs(7) = summaryGraph.gVis_ID
        summaryGraph.ShowLegend(False, DockStyle.Bottom)
        sum_right.AddControlledGraph(longitudinalGraph)


        AddPage("Lateral")
        ' These pages use a one-by-two grid, with graphs placed at (0,0) and (0,1) and no summary
        ' panel.
        SetPageSetup(Tireopt_Preferences.Tireopt_PageType.Veh_Upright2x1)
        SetGridSize(1, 2)
        summaryGraph = AddGraph(latSlipGraph.Clone, 0, 0)
        Singletons.SPA_gVisIDs(8) = summaryGraph.gVis_ID
        summaryGraph.ShowLegend(False, DockStyle.Bottom)
        summaryGraph = AddGraph(latCamberGraph.Clone, 0, 1)
        Singletons.SPA_gVisIDs(9) = summaryGraph.gVis_ID
        summaryGraph.ShowLegend(False, DockStyle.Bottom)

        AddPage("Longitudinal")
        SetPageSetup(Tireopt_Preferences.Tireopt_PageType.Veh_Upright2x1)
        SetGridSize(1, 2)
        ' The longitudinal slip-ratio graph is rebuilt here from the template instead of reusing
        ' the one placed on the summary page, so the two are separate objects.
        longitudinalGraph = CType(latSlipGraph.Clone, TireGraph)
        longitudinalGraph.XAxisType = QUASATOR_XAxisType.SlipRatio
        longitudinalGraph.YAxisType = QUASATOR_YAxisType.Longitudinal
        longitudinalGraph.combined = False
        longitudinalGraph.useCustomRanges(3) = True 'SR
        longitudinalGraph._updateSubPtr = AddressOf CustomLongitudinalRange
        longitudinalGraph.customRanges._slipRatio._delta = 0.1

        summaryGraph = AddGraph(longitudinalGraph, 0, 0) 'FxSA
        Singletons.SPA_gVisIDs(10) = summaryGraph.gVis_ID
        summaryGraph.ShowLegend(False, DockStyle.Bottom)

        longitudinalGraph = CType(latCamberGraph.Clone, TireGraph)
        longitudinalGraph.YAxisType = QUASATOR_YAxisType.Longitudinal
        summaryGraph = AddGraph(longitudinalGraph, 0, 1) 'Fz SR
        Singletons.SPA_gVisIDs(11) = summaryGraph.gVis_ID
        summaryGraph.ShowLegend(False, DockStyle.Bottom)


        SetPageSetup(Tireopt_Preferences.Tireopt_PageType.Veh_Upright2x1)
        SetGridSize(1, 2)

#End Region
        AddPage("Rear Axle Toe Analysis")
        ' The ToeGraph is built from the data and the camber template, and rrg is the same object
        ' seen as a ToeGraph so its lines can be read as ToeLine.
        Dim general As TireGraph = New ToeGraph(c, latCamberGraph)
        Dim rrg As ToeGraph = CType(general, ToeGraph)
        general.XAxisType = QUASATOR_XAxisType.RRSlipAngle
        summaryGraph = AddGraph(general, 0, 0)
        Singletons.SPA_gVisIDs(12) = summaryGraph.gVis_ID
        ' GetPoints is called on each toe line after the graph has been added; the slope graph
        ' below is then built from this same rrg.
        For Each RRline As ToeLine In rrg.lines
            RRline.GetPoints()

        Next

        general = New ToeCSSlopeGraph(c, rrg)
        general.XAxisType = QUASATOR_XAxisType.RearLatForce
        summaryGraph = AddGraph(general, 0, 1)
        ' Only the X minimum is fixed, at -500; this graph, unlike the others, shows its legend.
        summaryGraph.View.XRange.Min = "-500"
        Singletons.SPA_gVisIDs(13) = summaryGraph.gVis_ID
        summaryGraph.ShowLegend(True, DockStyle.Bottom)


        SetPageSetup(Tireopt_Preferences.Tireopt_PageType.Veh_Upright2x1)
        SetGridSize(1, 2)

    End Sub

    Public Overrides ReadOnly Property Name() As String
        Get
            ' This string is the report name returned by the Name property.
            Return "Single Point Analysis"
        End Get
    End Property

    ''' <summary>
    ''' The callback gives up without changes unless SingleStateIndex is greater than -2 and
    ''' GetState returns a state for it.
    ''' </summary>
    Private Sub CustomLateralRange(ByRef g As QUASATOR_GraphInterface)
        Dim sa_min As Double
        Dim sa_max As Double
        Dim average As Double = 0
        Dim abst As Double = 0
        Dim t As TireGraph = DirectCast(g, TireGraph)
        sa_min = t.customRanges.SlipAngle.Min
        sa_max = t.customRanges.SlipAngle.Max

        Dim currsing As StateVariables_Double

        If t.SingleStateIndex > -2 Then
            currsing = t.CommonDataObject.GetState(t.SingleStateIndex)
            If currsing Is Nothing Then Exit Sub
        Else
            Exit Sub
        End If
        ' If both slip-angle bounds are zero, the step is set back to 0.1 before any new range is
        ' chosen.
        If sa_min = 0 And sa_max = 0 Then
            t.customRanges._slipAngle._delta = 0.1
        End If
        ' The range is rechosen only when min plus max is 0 or has magnitude 8. After a one-sided
        ' 0 to 15 or -15 to 0 range is set, the sum's magnitude is 15, so the range stays fixed;
        ' -15 to 15 sums to 0 and is rechosen on every update.
        If t.useCustomRanges(2) And (Math.Abs(sa_min + sa_max) = 0 Or Math.Abs(sa_min + sa_max) = 8) Then
            ' The variable named average actually holds the plain sum of the four slip angles,
            ' while abst holds the sum of their absolute values.
            For ind As Integer = 0 To 3
                average += currsing.slipAngle(ind)
                abst += Math.Abs(currsing.slipAngle(ind))
            Next
            ' If the sum equals the absolute sum, no slip angle is negative, so 0 to 15 is used
            ' (for 2, 3, 0, 1 both are 6). If it equals minus the absolute sum, none is positive,
            ' so -15 to 0 is used. Mixed signs such as -2, 3, 0, 0 give 1 against 5, so -15 to 15
            ' is used. All zeros fall into the first case.
            If average = abst Then
                t.customRanges._slipAngle.Min = 0
                t.customRanges._slipAngle.Max = 15

            ElseIf average = -abst Then
                t.customRanges._slipAngle.Min = -15
                t.customRanges._slipAngle.Max = 0
            Else
                t.customRanges._slipAngle.Min = -15
                t.customRanges._slipAngle.Max = 15
            End If
        End If


    End Sub

    ''' <summary>
    ''' Uses the same state checks and sign test as CustomLateralRange, applied to slip ratio with
    ''' bounds of 10 and flag index 3.
    ''' </summary>
    Private Sub CustomLongitudinalRange(ByRef g As QUASATOR_GraphInterface)
        Dim sr_min As Double
        Dim sr_max As Double
        Dim average As Double = 0
        Dim abst As Double = 0
        Dim t As TireGraph = DirectCast(g, TireGraph)
        sr_min = t.customRanges.SlipRatio.Min
        sr_max = t.customRanges.SlipRatio.Max

        Dim currsing As StateVariables_Double
        If t.SingleStateIndex > -2 Then
            currsing = t.CommonDataObject.GetState(t.SingleStateIndex)
            If currsing Is Nothing Then Exit Sub
        Else
            Exit Sub
        End If
        If sr_min = 0 And sr_max = 0 Then
            t.customRanges._slipRatio._delta = 0.1
        End If
        ' Here the trigger values are 0 and 10. Both one-sided results, 0 to 10 and -10 to 0, have
        ' a sum of magnitude 10, so unlike the lateral routine the range is rechosen on every
        ' update.
        If t.useCustomRanges(3) And (Math.Abs(sr_min + sr_max) = 0 Or Math.Abs(sr_min + sr_max) = 10) Then
            For ind As Integer = 0 To 3
                average += currsing.slipRatio(ind)
                abst += Math.Abs(currsing.slipRatio(ind))
            Next
            If average = abst Then
                t.customRanges._slipRatio.Min = 0
                t.customRanges._slipRatio.Max = 10

            ElseIf average = -abst Then
                t.customRanges._slipRatio.Min = -10
                t.customRanges._slipRatio.Max = 0
            Else
                t.customRanges._slipRatio.Min = -10
                t.customRanges._slipRatio.Max = 10
            End If
        End If
    End Sub
#End Region
End Class
