''' <summary>
''' Builds the pages of an inflation-pressure analysis by overriding GeneratePages. That method
''' reads a CommonData from its first argument. Every page is then made by calling AddPage, then
''' SetPageSetup and SetGridSize, and only then AddGraph, so grid positions always refer to the grid
''' just sized. A first loop makes nine pages, one per force or stiffness quantity. Each holds an
''' inflation graph and three PressureOptimizationGraph views built from it. Eight four-tire pages
''' follow: four with combined set and four without. One Tireopt_LineAppearance instance is reused
''' for data and curve-fit lines across all pages, while AddPressureGradient and the shared
''' pressColors table supply the per-pressure lines on the camber-axis pages.
''' </summary>
Public Class PressureOptimization
    Inherits QUASATOR_TireAnalysis

    ''' <summary>
    ''' Sixteen colors, used for pressure lines and camber steps. AddPressureGradient takes i Mod
    ''' 16, so with its default of 12 pressures the lines use entries 0 to 11, Red through HotPink;
    ''' a seventeenth pressure would wrap back to Red. The camber loops index it directly with j up
    ''' to 12, which reaches Gray and stays in range. It is Public Shared, so it is one table for
    ''' every instance.
    ''' </summary>
    Public Shared pressColors() As Color = {Color.Red, Color.FromArgb(255, 115, 0), Color.FromArgb(255, 230, 0),
                                           Color.FromArgb(51, 255, 0), Color.FromArgb(0, 255, 179), Color.FromArgb(0, 217, 255),
                                           Color.FromArgb(0, 102, 255), Color.FromArgb(128, 0, 255), Color.FromArgb(242, 0, 255), Color.FromArgb(255, 0, 153), Color.FromArgb(153, 0, 51), Color.HotPink, Color.Gray,
                                           Color.PeachPuff, Color.Maroon, Color.MintCream}

    ''' <summary>
    ''' Pages are added in the order of the calls below: nine per-quantity pages, then Crew Comb. 1
    ''' to 4, then Crew Pure 1 to 4. Nothing is returned; the result is the pages, grids and graphs
    ''' added through the base class.
    ''' </summary>
    Protected Overrides Sub GeneratePages(args() As Object)
        ' The first element must hold the CommonData that every graph, line appearance and state
        ' summary below is built on.
        Dim common As CommonData = args(0)
        ' With no data the method leaves before AddPage is ever called, so no page at all is
        ' produced.
        If common Is Nothing Then Return

        ' This one appearance object is reused for every data and curve-fit line in the method.
        ' Each line receives Clone of it, because its ColorIndex, ColorSpecific and LineColor are
        ' changed again for the next line. Whatever one page leaves set on it stays set for the
        ' pages after it.
        Dim curLineAppearance As New Tireopt_LineAppearance(common, True)
        curLineAppearance.isVehicleMode = True ' Treat all VehMode as "ExtendedSurface"
        curLineAppearance.MarkerIndex = 1 ' Force cycle

        ' Both variables are reassigned for every graph; only the visualization returned by
        ' AddGraph is kept long enough to adjust its view.
        Dim graph As TireGraph
        Dim graphOptimize As PressureOptimizationGraph

        ' combinedLabels, yAxisTypes and combinedBool are parallel arrays read by the same index
        ' i. The loop bound comes from combinedLabels.Length, so all three must keep nine entries
        ' in matching order. For example, index 1 makes the page "Lateral Combined" with Lateral
        ' on the Y axis and combined True.
        Dim combinedLabels() = {"Lateral Pure", "Lateral Combined",
                                "Aligning Torque",
                                "Longitudinal Pure", "Longitudinal Combined",
                                "SAE Cornering Stiffness", "Local Cornering Stiffness", "Longitudinal Stiffness", "Vertical Spring Rate"}
        Dim yAxisTypes() = {QUASATOR_YAxisType.Lateral, QUASATOR_YAxisType.Lateral, QUASATOR_YAxisType.Aligning,
                            QUASATOR_YAxisType.Longitudinal, QUASATOR_YAxisType.Longitudinal,
                            QUASATOR_YAxisType.CorneringStiffness, QUASATOR_YAxisType.CorneringLocal, QUASATOR_YAxisType.LongitudinalStiffness,
                            QUASATOR_YAxisType.SpringRate}
        ' Only the two Combined entries, indices 1 and 4, are True.
        Dim combinedBool() = {False, True, False,
                              False, True,
                              False, False, False, False}

        ' Set on the type rather than on one visualization, and before any AddGraph call in this
        ' method.
        QUASATOR_GraphVisualization.NewDefaultSize = New Size(445, 396)

        ' One page per quantity in a 2 by 2 grid. The inflation graph sits at (0,0), and three
        ' PressureOptimizationGraph views derived from it sit at (1,0), (0,1) and (1,1).
        For i = 0 To combinedLabels.Length - 1
            AddPage(combinedLabels(i))
            SetGridSize(2, 2)

            graph = New TireGraph(common, True)
            graph.XAxisType = QUASATOR_XAxisType.Inflation
            graph.YAxisType = yAxisTypes(i)
            ' Lateral graphs take a Y multiplier of -1, as every lateral graph later in the method
            ' does. Only the spring-rate page gets a deltaFz, of 10.
            If yAxisTypes(i) = QUASATOR_YAxisType.Lateral Then graph.Y_Multiplier = -1
            If yAxisTypes(i) = QUASATOR_YAxisType.SpringRate Then graph.deltaFz = 10
            graph.combined = combinedBool(i)

            ' The default indexer takes a format string of backslash tokens. The three
            ' optimization graphs below get the same string, so the four titles on a page are
            ' built alike.
            graph(0) = "\yaxis\xaxis\{ @ Tire States}"

            ' Four lines, one per tire index 0 to 3, each colored by that same index through
            ' ColorIndex.
            For j = 0 To 3
                Dim line As New TireLine(graph, j, -1, j, j, j, j)
                curLineAppearance.ColorIndex = j
                line.Appearance = curLineAppearance.Clone
                graph.lines.Add(line)
            Next j

            ' AddGraph places the graph at (0,0) and returns its visualization; isTireIndexed can
            ' only be set once that object exists.
            Dim graphVis As QUASATOR_GraphVisualization = AddGraph(graph, 0, 0, Singletons.POA_gVisIDs)
            graphVis.isTireIndexed = True

            ' Each PressureOptimizationGraph is handed the inflation graph built above together
            ' with its own X axis type. All four cells of a page therefore start from the same Y
            ' quantity and combined flag.
            graphOptimize = New PressureOptimizationGraph(common, graph, QUASATOR_XAxisType.VerticalLoad)
            graphOptimize(0) = "\yaxis\xaxis\{ @ Tire States}"
            graphVis = AddGraph(graphOptimize, 1, 0, Singletons.POA_gVisIDs)
            graphVis.isTireIndexed = True

            graphOptimize = New PressureOptimizationGraph(common, graph, QUASATOR_XAxisType.CamberAngle)
            graphOptimize(0) = "\yaxis\xaxis\{ @ Tire States}"
            graphVis = AddGraph(graphOptimize, 0, 1, Singletons.POA_gVisIDs)
            graphVis.isTireIndexed = True

            ' The longitudinal force pages, pure and combined, and the longitudinal stiffness page
            ' get slip ratio in the last cell; every other page gets slip angle. For example index
            ' 5, SAE Cornering Stiffness, takes the Else branch.
            If yAxisTypes(i) = QUASATOR_YAxisType.Longitudinal Or
               yAxisTypes(i) = QUASATOR_YAxisType.LongitudinalStiffness Then
                graphOptimize = New PressureOptimizationGraph(common, graph, QUASATOR_XAxisType.SlipRatio)
            Else
                graphOptimize = New PressureOptimizationGraph(common, graph, QUASATOR_XAxisType.SlipAngle)
            End If

            graphOptimize(0) = "\yaxis\xaxis\{ @ Tire States}"
            graphVis = AddGraph(graphOptimize, 1, 1, Singletons.POA_gVisIDs)
            graphVis.isTireIndexed = True
        Next i

        '============
        ' Cornering / Inclination / Pressure 1
        '============

        AddPage("Crew Comb. 1")
        ' Crew Comb. 1 uses a grid of 2 columns by 7 rows. Row 0 is a header, rows 1 and 2 hold
        ' the four lateral graphs, and row 3 is a second header. Rows 4 and 5 hold the four
        ' longitudinal graphs, and row 6 holds the state summary.
        SetPageSetup(Tireopt_Preferences.Tireopt_PageType.Veh_CrewChief)
        SetGridSize(0 + 2, 0 + 7)
        CurrentPage.GridObject.DefaultMinSize = New Size(200, 300)


        Dim titleFont As New Font(Singletons.SettingsInstance.TitleFont.FontFamily, 9, FontStyle.Bold, GraphicsUnit.Point)
        Dim lblFont As New Font(titleFont.FontFamily, 7, FontStyle.Regular)
        Dim tickFont As New Font(Singletons.SettingsInstance.TickFont.FontFamily, 7, FontStyle.Regular, GraphicsUnit.Point)
        Dim axisFont As New Font(Singletons.SettingsInstance.AxesFont.FontFamily, 7, FontStyle.Regular, GraphicsUnit.Point)

        ' Tire names by index: 0 Left Front, 1 Right Front, 2 Left Rear, 3 Right Rear. The loop
        ' variable i serves both as this index and as every index passed to TireLine except the
        ' -1, so a graph's title and its lines use the same number.
        Dim RFLR() As String = {"Left Front", "Right Front", "Left Rear", "Right Rear"}

        ' One lateral graph per tire with combined set. i Mod 2 picks the column and 1 + i \ 2 the
        ' row, so tires 0 and 1 fill row 1 and tires 2 and 3 fill row 2.
        For i = 0 To 3

            graph = New TireGraph(common, True)
            graph.XAxisType = QUASATOR_XAxisType.Inflation
            graph.YAxisType = QUASATOR_YAxisType.Lateral
            graph.Y_Multiplier = -1
            graph.combined = True

            graph(0) = "\xaxis\yaxis"
            ' i Mod 4 keeps the lookup inside RFLR; with i from 0 to 3 it simply equals i.
            graph(1) = "\year\dnum\{ @ " & RFLR(i Mod 4) & " Tire State - All Pressures Selected}"
            graph.PointLabelFormat = "\y lbs"
            Dim line As New TireLine(graph, i, -1, i, i, i, i)
            curLineAppearance.ColorIndex = i
            line.Appearance = curLineAppearance.Clone
            graph.lines.Add(line)

            Dim Vis As QUASATOR_GraphVisualization = AddGraph(graph, i Mod 2, 1 + i \ 2, Singletons.POA_gVisIDs)
            Vis.View.DisplayLabels = False
            Vis.isTireIndexed = True

            ' A curve fit tied to the data line just added, with the same tire index and color. It
            ' starts with IsActive False. Its marker is cleared on its own appearance after Clone,
            ' leaving curLineAppearance's markers in place for the next data line.
            Dim curveFit As New CurveFitLine(graph, i, -1, i, i, i, i, line, 3)
            curLineAppearance.ColorIndex = i
            curveFit.Appearance = curLineAppearance.Clone
            curveFit.IsActive = False
            curveFit.Appearance.MarkerType = Plot_XY.MarkerTypes.None
            graph.lines.Add(curveFit)

        Next i

        ' Same layout for longitudinal force, placed in rows 4 and 5 by 4 + i \ 2. Y_Multiplier is
        ' left unset here, unlike on the lateral graphs.
        For i = 0 To 3

            graph = New TireGraph(common, True)
            graph.XAxisType = QUASATOR_XAxisType.Inflation
            graph.YAxisType = QUASATOR_YAxisType.Longitudinal
            graph.combined = True

            graph(0) = "\xaxis\yaxis"
            ' This title carries a \psi token that the lateral title above does not.
            graph(1) = "\year\dnum\psi\{@ " & RFLR(i Mod 4) & " Tire State - All Pressures Selected}"
            graph.PointLabelFormat = "\y lbs"

            Dim line As New TireLine(graph, i, -1, i, i, i, i)
            curLineAppearance.ColorIndex = i
            line.Appearance = curLineAppearance.Clone()
            graph.lines.Add(line)

            Dim Vis As QUASATOR_GraphVisualization = AddGraph(graph, i Mod 2, 4 + i \ 2, Singletons.POA_gVisIDs)
            Vis.View.DisplayLabels = False
            Vis.isTireIndexed = True

            Dim curveFit As New CurveFitLine(graph, i, -1, i, i, i, i, line, 3)
            curLineAppearance.ColorIndex = i
            curveFit.Appearance = curLineAppearance.Clone
            curveFit.IsActive = False
            curveFit.Appearance.MarkerType = Plot_XY.MarkerTypes.None
            graph.lines.Add(curveFit)

        Next i

        ' JoinCells merges row 0 across columns 0 and 1. GetPanel on the first cell then gives the
        ' panel that holds the header label.
        CurrentPage.GridObject.JoinCells(0, 0, 1, 0)
        Dim gridPanel As TORDENEX_Grid2Slot = CurrentPage.GridObject.GetPanel(0, 0)
        gridPanel.DockPadding.All = 0
        Dim explainText As New GridLabel()
        explainText.Font = New Font(FontFamily.GenericSansSerif, 9.0F, FontStyle.Bold, GraphicsUnit.Point)
        explainText.Dock = DockStyle.Fill
        CType(explainText, UserControl).Text = "Lateral Force vs. Inflation Pressure - Calculated At User Defined Tire States"
        gridPanel.Contents = explainText
        ' The header panel cannot be selected and fits its height to the label through FitToY.
        gridPanel.Selectable = False
        gridPanel.FitToY = True

        CurrentPage.GridObject.JoinCells(0, 3, 1, 3)
        gridPanel = CurrentPage.GridObject.GetPanel(0, 3)
        gridPanel.DockPadding.All = 0
        explainText = New GridLabel()
        explainText.Font = New Font(FontFamily.GenericSansSerif, 9.0F, FontStyle.Bold, GraphicsUnit.Point)
        explainText.Dock = DockStyle.Fill
        ' The leading line break puts a blank line above this header inside its panel.
        CType(explainText, UserControl).Text = Environment.NewLine & "Longitudinal Force vs. Inflation Pressure - Calculated At User Defined Tire States"
        gridPanel.Contents = explainText
        gridPanel.Selectable = False
        gridPanel.FitToY = True

        ' Row 6 spans both columns and holds a VehMode_StateSummary.
        CurrentPage.GridObject.JoinCells(0, 6, 1, 6)
        gridPanel = CurrentPage.GridObject.GetPanel(0, 6)
        gridPanel.Selectable = False
        gridPanel.DockPadding.All = 0
        Dim stateSummary As New VehMode_StateSummary(common)
        ' The panel's MinSize is taken from the summary's Size as created, before Dock is set to
        ' Fill.
        gridPanel.MinSize = stateSummary.Size
        gridPanel.FitToY = True
        stateSummary.Dock = DockStyle.Fill
        gridPanel.Contents = stateSummary

        '============
        ' Cornering / Inclination / Pressure 2
        '============

        AddPage("Crew Comb. 2")
        ' Crew Comb. 2 uses 2 columns by 3 rows. Rows 0 and 1 hold the four tire graphs at (i Mod
        ' 2, i \ 2) and row 2 holds the state summary; there are no header rows.
        SetPageSetup(Tireopt_Preferences.Tireopt_PageType.Veh_CrewChief)
        SetGridSize(0 + 2, 0 + 3)
        CurrentPage.GridObject.DefaultMinSize = New Size(200, 300)


        titleFont = New Font(Singletons.SettingsInstance.TitleFont.FontFamily, 9, FontStyle.Bold, GraphicsUnit.Point)
        lblFont = New Font(titleFont.FontFamily, 7, FontStyle.Regular)
        tickFont = New Font(Singletons.SettingsInstance.TickFont.FontFamily, 7, FontStyle.Regular, GraphicsUnit.Point)
        axisFont = New Font(Singletons.SettingsInstance.AxesFont.FontFamily, 7, FontStyle.Regular, GraphicsUnit.Point)


        ' Each tire graph gets nine data lines at fixed slip angles of 1.5 + 0.25 j, each followed
        ' by its curve fit. So j = 0 gives 1.5, j = 4 gives 2.5 and j = 8 gives 3.5.
        For i = 0 To 3

            graph = New TireGraph(common, True)
            graph.XAxisType = QUASATOR_XAxisType.Inflation
            graph.YAxisType = QUASATOR_YAxisType.Lateral
            graph.Y_Multiplier = -1
            graph.combined = True

            graph(0) = "\xaxis\yaxis"
            graph(1) = "\year\dnum\{ @ " & RFLR(i Mod 4) & " Tire State w/ Various Slip Angles - All Pressures Selected}"
            graph.PointLabelFormat = "\y lbs"
            ' Eleven colors, of which j from 0 to 8 uses the first nine.
            Dim SA_Color = New Color() {Color.Red, Color.FromArgb(255, 115, 0), Color.FromArgb(255, 230, 0),
                                       Color.FromArgb(51, 255, 0), Color.FromArgb(0, 255, 179), Color.FromArgb(0, 217, 255),
                                       Color.FromArgb(0, 102, 255), Color.FromArgb(128, 0, 255), Color.FromArgb(242, 0, 255), Color.FromArgb(255, 0, 153), Color.FromArgb(153, 0, 51)}
            For j = 0 To 8
                Dim line As New TireLine(graph, i, -1, i, i, i, i)
                Dim slipAngle As Double = 1.5 + j * 0.25
                line.FixedAngle = slipAngle
                ' ColorSpecific is set here, not LineColor as on the other multi-line pages. It is
                ' never reset, so after this loop it holds SA_Color(8) for every later page.
                curLineAppearance.ColorSpecific = SA_Color(j)
                line.Appearance = curLineAppearance.Clone
                ' Legend entries show the slip angle followed by SA, for example "1.75 SA".
                line.LegendFormat = slipAngle.ToString & " SA"
                graph.lines.Add(line)

                Dim curveFit As New CurveFitLine(graph, i, -1, i, i, i, i, line, 3)
                curLineAppearance.ColorSpecific = SA_Color(j)
                curveFit.Appearance = curLineAppearance.Clone
                curveFit.IsActive = False
                curveFit.Appearance.MarkerType = Plot_XY.MarkerTypes.None
                graph.lines.Add(curveFit)
            Next

            Dim Vis As QUASATOR_GraphVisualization = AddGraph(graph, i Mod 2, i \ 2, Singletons.POA_gVisIDs)
            Vis.View.DisplayLabels = False
            ' isTireIndexed is not set on this page. Instead, a legend docked at the bottom lists
            ' the slip-angle lines.
            Vis.ShowLegend(True)
            Vis.legend.Dock = DockStyle.Bottom


        Next i
        ' Row 2 spans both columns and holds the state summary.
        CurrentPage.GridObject.JoinCells(0, 2, 1, 2)
        gridPanel = CurrentPage.GridObject.GetPanel(0, 2)
        gridPanel.Selectable = False
        gridPanel.DockPadding.All = 0
        stateSummary = New VehMode_StateSummary(common)
        gridPanel.MinSize = stateSummary.Size
        gridPanel.FitToY = True
        stateSummary.Dock = DockStyle.Fill
        ' setSA is turned on for this page's summary, whose graphs each hold lines at fixed slip
        ' angles.
        stateSummary.setSA = True
        gridPanel.Contents = stateSummary

        '============
        ' Cornering / Inclination / Pressure 3
        '============

        AddPage("Crew Comb. 3")
        ' Same 2 by 3 layout as Crew Comb. 2, with the state summary in row 2.
        SetPageSetup(Tireopt_Preferences.Tireopt_PageType.Veh_CrewChief)
        SetGridSize(0 + 2, 0 + 3)
        CurrentPage.GridObject.DefaultMinSize = New Size(200, 300)


        titleFont = New Font(Singletons.SettingsInstance.TitleFont.FontFamily, 9, FontStyle.Bold, GraphicsUnit.Point)
        lblFont = New Font(titleFont.FontFamily, 7, FontStyle.Regular)

        axisFont = New Font(Singletons.SettingsInstance.AxesFont.FontFamily, 7, FontStyle.Regular, GraphicsUnit.Point)

        ' Camber goes on the X axis. The lines come from AddPressureGradient, one per pressure
        ' index, rather than from a single tire line.
        For i = 0 To 3

            graph = New TireGraph(common, True)
            graph.XAxisType = QUASATOR_XAxisType.CamberAngle
            graph.YAxisType = QUASATOR_YAxisType.Lateral
            graph.Y_Multiplier = -1
            graph.combined = True

            graph(0) = "\xaxis\yaxis"
            graph(1) = "\year\dnum\{ @ " & RFLR(i Mod 4) & " Tire State}"
            graph.PointLabelFormat = "\y lbs"
            ' Adds the helper's default of 12 lines for tire i, each fixed to one pressure index
            ' and colored from pressColors.
            AddPressureGradient(common, graph, i)
            curLineAppearance.ColorIndex = i

            Dim Vis As QUASATOR_GraphVisualization = AddGraph(graph, i Mod 2, i \ 2, Singletons.POA_gVisIDs)
            Vis.View.DisplayLabels = False
            ' The rear tires get mirrored fixed X ranges, given as strings: -2 to 3 for index 2
            ' and -3 to 2 for index 3. The front tires keep the view's own range.
            If i = 2 Then ' Left Rear
                Vis.View.XRange.Min = "-2"
                Vis.View.XRange.Max = "3"
            ElseIf i = 3 Then
                Vis.View.XRange.Min = "-3"
                Vis.View.XRange.Max = "2"
            Else

            End If
            Vis.ShowLegend(True)
        Next i
        CurrentPage.GridObject.JoinCells(0, 2, 1, 2)
        gridPanel = CurrentPage.GridObject.GetPanel(0, 2)
        gridPanel.Selectable = False
        gridPanel.DockPadding.All = 0
        stateSummary = New VehMode_StateSummary(common)
        gridPanel.MinSize = stateSummary.Size
        gridPanel.FitToY = True
        stateSummary.Dock = DockStyle.Fill
        ' setSA is set False here even though the summary was just created.
        stateSummary.setSA = False
        gridPanel.Contents = stateSummary

        '============
        ' Cornering / Inclination / Pressure 4
        '============

        AddPage("Crew Comb. 4")
        ' Crew Comb. 4 repeats the 2 by 3 layout, with inflation on the X axis and one line per
        ' camber step.
        SetPageSetup(Tireopt_Preferences.Tireopt_PageType.Veh_CrewChief)
        SetGridSize(0 + 2, 0 + 3)
        CurrentPage.GridObject.DefaultMinSize = New Size(200, 300)

        titleFont = New Font(Singletons.SettingsInstance.TitleFont.FontFamily, 9, FontStyle.Bold, GraphicsUnit.Point)
        lblFont = New Font(titleFont.FontFamily, 7, FontStyle.Regular)
        tickFont = New Font(Singletons.SettingsInstance.TickFont.FontFamily, 7, FontStyle.Regular, GraphicsUnit.Point)
        axisFont = New Font(Singletons.SettingsInstance.AxesFont.FontFamily, 7, FontStyle.Regular, GraphicsUnit.Point)

        For i = 0 To 3

            graph = New TireGraph(common, True)
            graph.XAxisType = QUASATOR_XAxisType.Inflation
            graph.YAxisType = QUASATOR_YAxisType.Lateral
            graph.Y_Multiplier = -1
            graph.combined = True

            graph(0) = "\xaxis\yaxis"
            graph(1) = "\year\dnum\{ @ " & RFLR(i Mod 4) & " Tire State w/ Various Camber Angles - All Pressures}"
            graph.PointLabelFormat = "\y lbs"

            Dim Cam_Color = New Color() {Color.Red, Color.FromArgb(255, 115, 0), Color.FromArgb(255, 230, 0),
                                       Color.FromArgb(51, 255, 0), Color.FromArgb(0, 255, 179), Color.FromArgb(0, 217, 255),
                                       Color.FromArgb(0, 102, 255), Color.FromArgb(128, 0, 255), Color.FromArgb(242, 0, 255), Color.FromArgb(255, 0, 153), Color.FromArgb(153, 0, 51)}
            ' Each tire gets its own camber sweep: 13 lines for index 0, 11 for index 1 and 6 for
            ' each rear tire.
            Select Case i
                Case 0
                    For j = 0 To 12

                        Dim line As New TireLine(graph, i, -1, i, i, i, i)
                        ' For tire 0, j = 0 gives camAngle 10 and FixedCamber -10, and j = 12
                        ' gives camAngle -2 and FixedCamber 2. The legend prints camAngle, which
                        ' is the negation of the camber the line is fixed at.
                        Dim camAngle As Double = 10 - j
                        line.FixedCamber = -camAngle
                        curLineAppearance.ColorIndex = j
                        ' With 13 steps, j reaches 12. That is within pressColors' 16 entries,
                        ' whereas Cam_Color holds 11.
                        curLineAppearance.LineColor = pressColors(j)
                        line.Appearance = curLineAppearance.Clone
                        line.LegendFormat = camAngle.ToString & " (deg) Cam"
                        graph.lines.Add(line)


                        Dim curveFit As New CurveFitLine(graph, i, -1, i, i, i, i, line, 3)
                        ' The curve fit takes ColorIndex j + 1 but the same LineColor as its data
                        ' line.
                        curLineAppearance.ColorIndex = j + 1
                        curLineAppearance.LineColor = pressColors(j)
                        curveFit.Appearance = curLineAppearance.Clone
                        curveFit.IsActive = False
                        curveFit.Appearance.MarkerType = Plot_XY.MarkerTypes.None
                        graph.lines.Add(curveFit)

                    Next
                Case 1
                    For j = 0 To 10

                        Dim line As New TireLine(graph, i, -1, i, i, i, i)
                        ' For tire 1 the camber is not negated: j = 0 gives -10, j = 10 gives 0,
                        ' and the legend shows the same value.
                        Dim camAngle As Double = -10 + j
                        line.FixedCamber = camAngle
                        curLineAppearance.ColorIndex = j
                        curLineAppearance.LineColor = Cam_Color(j)
                        line.Appearance = curLineAppearance.Clone
                        line.LegendFormat = camAngle.ToString & " (deg) Cam"
                        graph.lines.Add(line)


                        Dim curveFit As New CurveFitLine(graph, i, -1, i, i, i, i, line, 3)
                        curLineAppearance.ColorIndex = j + 1
                        curLineAppearance.LineColor = Cam_Color(j)
                        curveFit.Appearance = curLineAppearance.Clone
                        curveFit.IsActive = False
                        curveFit.Appearance.MarkerType = Plot_XY.MarkerTypes.None
                        graph.lines.Add(curveFit)

                    Next
                Case 2 '3 To -2
                    For j = 0 To 5

                        Dim line As New TireLine(graph, i, -1, i, i, i, i)
                        ' j = 0 gives camAngle 3 and FixedCamber -3, and j = 5 gives -2 and 2.
                        ' This tire's lines thus cover the same FixedCamber values as tire 3,
                        ' while their legends run from 3 down to -2.
                        Dim camAngle As Double = 3 - j
                        line.FixedCamber = -camAngle
                        curLineAppearance.ColorIndex = j
                        curLineAppearance.LineColor = pressColors(j)
                        line.Appearance = curLineAppearance.Clone
                        line.LegendFormat = camAngle.ToString & " (deg) Cam"
                        graph.lines.Add(line)


                        Dim curveFit As New CurveFitLine(graph, i, -1, i, i, i, i, line, 3)
                        curLineAppearance.ColorIndex = j + 1
                        ' The data line takes pressColors(j) and the fit takes Cam_Color(j). The
                        ' first eleven entries of the two tables are the same colors, so each pair
                        ' still matches for j up to 5.
                        curLineAppearance.LineColor = Cam_Color(j)
                        curveFit.Appearance = curLineAppearance.Clone
                        curveFit.IsActive = False
                        curveFit.Appearance.MarkerType = Plot_XY.MarkerTypes.None
                        graph.lines.Add(curveFit)
                    Next
                Case 3 '-3 To 2
                    For j = 0 To 5

                        Dim line As New TireLine(graph, i, -1, i, i, i, i)
                        ' j from 0 to 5 gives -3 to 2, used unchanged for both FixedCamber and the
                        ' legend.
                        Dim camAngle As Double = -3 + j
                        line.FixedCamber = camAngle
                        curLineAppearance.ColorIndex = j
                        curLineAppearance.LineColor = pressColors(j)
                        line.Appearance = curLineAppearance.Clone
                        line.LegendFormat = camAngle.ToString & " (deg) Cam"
                        graph.lines.Add(line)


                        Dim curveFit As New CurveFitLine(graph, i, -1, i, i, i, i, line, 3)
                        curLineAppearance.ColorIndex = j + 1
                        curLineAppearance.LineColor = Cam_Color(j)
                        curveFit.Appearance = curLineAppearance.Clone
                        curveFit.IsActive = False
                        curveFit.Appearance.MarkerType = Plot_XY.MarkerTypes.None
                        graph.lines.Add(curveFit)
                    Next
            End Select


            Dim Vis As QUASATOR_GraphVisualization = AddGraph(graph, i Mod 2, i \ 2, Singletons.POA_gVisIDs)
            Vis.View.DisplayLabels = False
            Vis.ShowLegend(True)
            Vis.legend.Dock = DockStyle.Bottom
        Next i
        CurrentPage.GridObject.JoinCells(0, 2, 1, 2)
        gridPanel = CurrentPage.GridObject.GetPanel(0, 2)
        gridPanel.Selectable = False
        gridPanel.DockPadding.All = 0
        stateSummary = New VehMode_StateSummary(common)
        ' This summary has setCamber on and setSA off; the graphs above each hold lines at fixed
        ' camber angles.
        stateSummary.setCamber = True
        stateSummary.setSA = False
        gridPanel.MinSize = stateSummary.Size
        gridPanel.FitToY = True
        stateSummary.Dock = DockStyle.Fill
        gridPanel.Contents = stateSummary


        '============
        ' Pure / Inclination / Pressure 1
        '============

        AddPage("Crew Pure 1")
        ' Crew Pure 1 has the same 2 by 7 layout, headers and lines as Crew Comb. 1.
        SetPageSetup(Tireopt_Preferences.Tireopt_PageType.Veh_CrewChief)
        SetGridSize(0 + 2, 0 + 7)
        CurrentPage.GridObject.DefaultMinSize = New Size(200, 300)


        titleFont = New Font(Singletons.SettingsInstance.TitleFont.FontFamily, 9, FontStyle.Bold, GraphicsUnit.Point)
        lblFont = New Font(titleFont.FontFamily, 7, FontStyle.Regular)
        tickFont = New Font(Singletons.SettingsInstance.TickFont.FontFamily, 7, FontStyle.Regular, GraphicsUnit.Point)
        axisFont = New Font(Singletons.SettingsInstance.AxesFont.FontFamily, 7, FontStyle.Regular, GraphicsUnit.Point)

        For i = 0 To 3

            graph = New TireGraph(common, True)
            graph.XAxisType = QUASATOR_XAxisType.Inflation
            graph.YAxisType = QUASATOR_YAxisType.Lateral
            graph.Y_Multiplier = -1
            ' combined False is the one graph setting that sets the Crew Pure pages apart from the
            ' matching Crew Comb. pages.
            graph.combined = False

            graph(0) = "\xaxis\yaxis"
            graph(1) = "\year\dnum\{ @ " & RFLR(i Mod 4) & " Tire State - All Pressures Selected}"
            graph.PointLabelFormat = "\y lbs"
            Dim line As New TireLine(graph, i, -1, i, i, i, i)
            curLineAppearance.ColorIndex = i
            line.Appearance = curLineAppearance.Clone
            graph.lines.Add(line)

            Dim Vis As QUASATOR_GraphVisualization = AddGraph(graph, i Mod 2, 1 + i \ 2, Singletons.POA_gVisIDs)
            Vis.View.DisplayLabels = False
            Vis.isTireIndexed = True

            Dim curveFit As New CurveFitLine(graph, i, -1, i, i, i, i, line, 3)
            curLineAppearance.ColorIndex = i
            curveFit.Appearance = curLineAppearance.Clone
            curveFit.IsActive = False
            curveFit.Appearance.MarkerType = Plot_XY.MarkerTypes.None
            graph.lines.Add(curveFit)

        Next i

        For i = 0 To 3

            graph = New TireGraph(common, True)
            graph.XAxisType = QUASATOR_XAxisType.Inflation
            graph.YAxisType = QUASATOR_YAxisType.Longitudinal
            graph.combined = False

            graph(0) = "\xaxis\yaxis"
            graph(1) = "\year\dnum\psi\{@ " & RFLR(i Mod 4) & " Tire State - All Pressures Selected}"
            graph.PointLabelFormat = "\y lbs"

            Dim line As New TireLine(graph, i, -1, i, i, i, i)
            curLineAppearance.ColorIndex = i
            line.Appearance = curLineAppearance.Clone()
            graph.lines.Add(line)

            ' Longitudinal graphs go in rows 4 and 5, as on Crew Comb. 1.
            Dim Vis As QUASATOR_GraphVisualization = AddGraph(graph, i Mod 2, 4 + i \ 2, Singletons.POA_gVisIDs)
            Vis.View.DisplayLabels = False
            Vis.isTireIndexed = True

            Dim curveFit As New CurveFitLine(graph, i, -1, i, i, i, i, line, 3)
            curLineAppearance.ColorIndex = i
            curveFit.Appearance = curLineAppearance.Clone
            curveFit.IsActive = False
            curveFit.Appearance.MarkerType = Plot_XY.MarkerTypes.None
            graph.lines.Add(curveFit)

        Next i

        ' Header rows 0 and 3 and the summary in row 6 are built exactly as on Crew Comb. 1.
        CurrentPage.GridObject.JoinCells(0, 0, 1, 0)
        gridPanel = CurrentPage.GridObject.GetPanel(0, 0)
        gridPanel.DockPadding.All = 0
        explainText = New GridLabel()
        explainText.Font = New Font(FontFamily.GenericSansSerif, 9.0F, FontStyle.Bold, GraphicsUnit.Point)
        explainText.Dock = DockStyle.Fill
        CType(explainText, UserControl).Text = "Lateral Force vs. Inflation Pressure - Calculated At User Defined Tire States"
        gridPanel.Contents = explainText
        gridPanel.Selectable = False
        gridPanel.FitToY = True

        CurrentPage.GridObject.JoinCells(0, 3, 1, 3)
        gridPanel = CurrentPage.GridObject.GetPanel(0, 3)
        gridPanel.DockPadding.All = 0
        explainText = New GridLabel()
        explainText.Font = New Font(FontFamily.GenericSansSerif, 9.0F, FontStyle.Bold, GraphicsUnit.Point)
        explainText.Dock = DockStyle.Fill
        CType(explainText, UserControl).Text = Environment.NewLine & "Longitudinal Force vs. Inflation Pressure - Calculated At User Defined Tire States"
        gridPanel.Contents = explainText
        gridPanel.Selectable = False
        gridPanel.FitToY = True

        CurrentPage.GridObject.JoinCells(0, 6, 1, 6)
        gridPanel = CurrentPage.GridObject.GetPanel(0, 6)
        gridPanel.Selectable = False
        gridPanel.DockPadding.All = 0
        stateSummary = New VehMode_StateSummary(common)
        gridPanel.MinSize = stateSummary.Size
        gridPanel.FitToY = True
        stateSummary.Dock = DockStyle.Fill
        gridPanel.Contents = stateSummary

        '============
        ' Pure / Inclination / Pressure 2
        '============

        AddPage("Crew Pure 2")
        ' Crew Pure 2 mirrors Crew Comb. 2: a 2 by 3 grid with nine slip-angle lines per tire.
        SetPageSetup(Tireopt_Preferences.Tireopt_PageType.Veh_CrewChief)
        SetGridSize(0 + 2, 0 + 3)
        CurrentPage.GridObject.DefaultMinSize = New Size(200, 300)


        titleFont = New Font(Singletons.SettingsInstance.TitleFont.FontFamily, 9, FontStyle.Bold, GraphicsUnit.Point)
        lblFont = New Font(titleFont.FontFamily, 7, FontStyle.Regular)
        tickFont = New Font(Singletons.SettingsInstance.TickFont.FontFamily, 7, FontStyle.Regular, GraphicsUnit.Point)
        axisFont = New Font(Singletons.SettingsInstance.AxesFont.FontFamily, 7, FontStyle.Regular, GraphicsUnit.Point)

        For i = 0 To 3

            graph = New TireGraph(common, True)
            graph.XAxisType = QUASATOR_XAxisType.Inflation
            graph.YAxisType = QUASATOR_YAxisType.Lateral
            graph.Y_Multiplier = -1
            graph.combined = False

            graph(0) = "\xaxis\yaxis"
            graph(1) = "\year\dnum\{ @ " & RFLR(i Mod 4) & " Tire State w/ Various Slip Angles - All Pressures Selected}"
            graph.PointLabelFormat = "\y lbs"
            Dim SA_Color = New Color() {Color.Red, Color.FromArgb(255, 115, 0), Color.FromArgb(255, 230, 0),
                                       Color.FromArgb(51, 255, 0), Color.FromArgb(0, 255, 179), Color.FromArgb(0, 217, 255),
                                       Color.FromArgb(0, 102, 255), Color.FromArgb(128, 0, 255), Color.FromArgb(242, 0, 255), Color.FromArgb(255, 0, 153), Color.FromArgb(153, 0, 51)}
            For j = 0 To 8
                Dim line As New TireLine(graph, i, -1, i, i, i, i)
                Dim slipAngle As Double = 1.5 + j * 0.25
                line.FixedAngle = slipAngle
                ' Color is given here through ColorIndex and LineColor. ColorSpecific on
                ' curLineAppearance still holds the value left by Crew Comb. 2.
                curLineAppearance.ColorIndex = j
                curLineAppearance.LineColor = SA_Color(j)
                line.Appearance = curLineAppearance.Clone
                line.LegendFormat = slipAngle.ToString & " SA"
                graph.lines.Add(line)

                Dim curveFit As New CurveFitLine(graph, i, -1, i, i, i, i, line, 3)
                ' The fit takes ColorIndex j + 1 and the same LineColor as its data line.
                curLineAppearance.ColorIndex = j + 1
                curLineAppearance.LineColor = SA_Color(j)
                curveFit.Appearance = curLineAppearance.Clone
                curveFit.IsActive = False
                curveFit.Appearance.MarkerType = Plot_XY.MarkerTypes.None
                graph.lines.Add(curveFit)
            Next

            Dim Vis As QUASATOR_GraphVisualization = AddGraph(graph, i Mod 2, i \ 2, Singletons.POA_gVisIDs)
            Vis.View.DisplayLabels = False
            Vis.ShowLegend(True)
            Vis.legend.Dock = DockStyle.Bottom


        Next i
        CurrentPage.GridObject.JoinCells(0, 2, 1, 2)
        gridPanel = CurrentPage.GridObject.GetPanel(0, 2)
        gridPanel.Selectable = False
        gridPanel.DockPadding.All = 0
        stateSummary = New VehMode_StateSummary(common)
        gridPanel.MinSize = stateSummary.Size
        gridPanel.FitToY = True
        stateSummary.Dock = DockStyle.Fill
        ' setSA on, as on Crew Comb. 2.
        stateSummary.setSA = True
        gridPanel.Contents = stateSummary

        '============
        ' Pure / Inclination / Pressure 3
        '============

        AddPage("Crew Pure 3")
        SetPageSetup(Tireopt_Preferences.Tireopt_PageType.Veh_CrewChief)
        SetGridSize(0 + 2, 0 + 3)
        CurrentPage.GridObject.DefaultMinSize = New Size(200, 300)


        titleFont = New Font(Singletons.SettingsInstance.TitleFont.FontFamily, 9, FontStyle.Bold, GraphicsUnit.Point)
        lblFont = New Font(titleFont.FontFamily, 7, FontStyle.Regular)
        tickFont = New Font(Singletons.SettingsInstance.TickFont.FontFamily, 7, FontStyle.Regular, GraphicsUnit.Point)
        axisFont = New Font(Singletons.SettingsInstance.AxesFont.FontFamily, 7, FontStyle.Regular, GraphicsUnit.Point)

        For i = 0 To 3

            graph = New TireGraph(common, True)
            graph.XAxisType = QUASATOR_XAxisType.CamberAngle
            graph.YAxisType = QUASATOR_YAxisType.Lateral
            graph.Y_Multiplier = -1
            graph.combined = False
            ' AddPressureGradient runs before the title is set here, the reverse of Crew Comb. 3.
            ' The helper only adds lines to graph.lines, so the order does not change the titles.
            AddPressureGradient(common, graph, i)
            graph(0) = "\xaxis\yaxis"
            graph(1) = "\year\dnum\{ @ " & RFLR(i Mod 4) & " Tire State}"
            graph.PointLabelFormat = "\y lbs"
            Dim Vis As QUASATOR_GraphVisualization = AddGraph(graph, i Mod 2, i \ 2, Singletons.POA_gVisIDs)
            Vis.View.DisplayLabels = False
            ' Same mirrored rear-tire X ranges as Crew Comb. 3.
            If i = 2 Then ' Left Rear
                Vis.View.XRange.Min = "-2"
                Vis.View.XRange.Max = "3"
            ElseIf i = 3 Then
                Vis.View.XRange.Min = "-3"
                Vis.View.XRange.Max = "2"
            Else

            End If
            Vis.ShowLegend(True)
        Next i
        CurrentPage.GridObject.JoinCells(0, 2, 1, 2)
        gridPanel = CurrentPage.GridObject.GetPanel(0, 2)
        gridPanel.Selectable = False
        gridPanel.DockPadding.All = 0
        stateSummary = New VehMode_StateSummary(common)
        gridPanel.MinSize = stateSummary.Size
        gridPanel.FitToY = True
        stateSummary.Dock = DockStyle.Fill
        stateSummary.setSA = False
        gridPanel.Contents = stateSummary

        '============
        ' Pure / Inclination / Pressure 4
        '============

        AddPage("Crew Pure 4")
        SetPageSetup(Tireopt_Preferences.Tireopt_PageType.Veh_CrewChief)
        SetGridSize(0 + 2, 0 + 3)
        CurrentPage.GridObject.DefaultMinSize = New Size(200, 300)


        titleFont = New Font(Singletons.SettingsInstance.TitleFont.FontFamily, 9, FontStyle.Bold, GraphicsUnit.Point)
        lblFont = New Font(titleFont.FontFamily, 7, FontStyle.Regular)
        tickFont = New Font(Singletons.SettingsInstance.TickFont.FontFamily, 7, FontStyle.Regular, GraphicsUnit.Point)
        axisFont = New Font(Singletons.SettingsInstance.AxesFont.FontFamily, 7, FontStyle.Regular, GraphicsUnit.Point)

        For i = 0 To 3

            graph = New TireGraph(common, True)
            graph.XAxisType = QUASATOR_XAxisType.Inflation
            graph.YAxisType = QUASATOR_YAxisType.Lateral
            graph.Y_Multiplier = -1
            graph.combined = False

            graph(0) = "\xaxis\yaxis"
            graph(1) = "\year\dnum\{ @ " & RFLR(i Mod 4) & " Tire State w/ Various Camber Angles - All Pressures}"
            graph.PointLabelFormat = "\y lbs"

            Dim Cam_Color = New Color() {Color.Red, Color.FromArgb(255, 115, 0), Color.FromArgb(255, 230, 0),
                                       Color.FromArgb(51, 255, 0), Color.FromArgb(0, 255, 179), Color.FromArgb(0, 217, 255),
                                       Color.FromArgb(0, 102, 255), Color.FromArgb(128, 0, 255), Color.FromArgb(242, 0, 255), Color.FromArgb(255, 0, 153), Color.FromArgb(153, 0, 51)}
            ' Same per-tire camber sweeps and sign handling as Crew Comb. 4.
            Select Case i
                Case 0
                    For j = 0 To 12

                        Dim line As New TireLine(graph, i, -1, i, i, i, i)
                        Dim camAngle As Double = 10 - j
                        line.FixedCamber = -camAngle
                        curLineAppearance.ColorIndex = j
                        curLineAppearance.LineColor = pressColors(j)
                        line.Appearance = curLineAppearance.Clone
                        line.LegendFormat = camAngle.ToString & " (deg) Cam"
                        graph.lines.Add(line)


                        Dim curveFit As New CurveFitLine(graph, i, -1, i, i, i, i, line, 3)
                        curLineAppearance.ColorIndex = j + 1
                        curLineAppearance.LineColor = pressColors(j)
                        curveFit.Appearance = curLineAppearance.Clone
                        curveFit.IsActive = False
                        curveFit.Appearance.MarkerType = Plot_XY.MarkerTypes.None
                        ' Only on this page do the curve fits get legend text: the camber value
                        ' followed by "Cam Curve".
                        curveFit.LegendFormat = camAngle.ToString & " Cam Curve"
                        graph.lines.Add(curveFit)

                    Next
                Case 1
                    For j = 0 To 10

                        Dim line As New TireLine(graph, i, -1, i, i, i, i)
                        Dim camAngle As Double = -10 + j
                        line.FixedCamber = camAngle
                        curLineAppearance.ColorIndex = j
                        curLineAppearance.LineColor = Cam_Color(j)
                        line.Appearance = curLineAppearance.Clone
                        line.LegendFormat = camAngle.ToString & " (deg) Cam"
                        graph.lines.Add(line)


                        Dim curveFit As New CurveFitLine(graph, i, -1, i, i, i, i, line, 3)
                        curLineAppearance.ColorIndex = j + 1
                        curLineAppearance.LineColor = Cam_Color(j)
                        curveFit.Appearance = curLineAppearance.Clone
                        curveFit.IsActive = False
                        curveFit.Appearance.MarkerType = Plot_XY.MarkerTypes.None
                        curveFit.LegendFormat = camAngle.ToString & " Cam Curve"
                        graph.lines.Add(curveFit)

                    Next
                Case 2 '3 To -2
                    For j = 0 To 5

                        Dim line As New TireLine(graph, i, -1, i, i, i, i)
                        Dim camAngle As Double = 3 - j
                        line.FixedCamber = -camAngle
                        curLineAppearance.ColorIndex = j
                        curLineAppearance.LineColor = pressColors(j)
                        line.Appearance = curLineAppearance.Clone
                        line.LegendFormat = camAngle.ToString & " (deg) Cam"
                        graph.lines.Add(line)


                        Dim curveFit As New CurveFitLine(graph, i, -1, i, i, i, i, line, 3)
                        curLineAppearance.ColorIndex = j + 1
                        curLineAppearance.LineColor = Cam_Color(j)
                        curveFit.Appearance = curLineAppearance.Clone
                        curveFit.IsActive = False
                        curveFit.Appearance.MarkerType = Plot_XY.MarkerTypes.None
                        curveFit.LegendFormat = camAngle.ToString & " Cam Curve"
                        graph.lines.Add(curveFit)
                    Next
                Case 3 '-3 To 2
                    For j = 0 To 5

                        Dim line As New TireLine(graph, i, -1, i, i, i, i)
                        Dim camAngle As Double = -3 + j
                        line.FixedCamber = camAngle
                        curLineAppearance.ColorIndex = j
                        curLineAppearance.LineColor = pressColors(j)
                        line.Appearance = curLineAppearance.Clone
                        line.LegendFormat = camAngle.ToString & " (deg) Cam"
                        graph.lines.Add(line)


                        Dim curveFit As New CurveFitLine(graph, i, -1, i, i, i, i, line, 3)
                        curLineAppearance.ColorIndex = j + 1
                        curLineAppearance.LineColor = Cam_Color(j)
                        curveFit.Appearance = curLineAppearance.Clone
                        curveFit.IsActive = False
                        curveFit.Appearance.MarkerType = Plot_XY.MarkerTypes.None
                        curveFit.LegendFormat = camAngle.ToString & " Cam Curve"
                        graph.lines.Add(curveFit)
                    Next
            End Select


            Dim Vis As QUASATOR_GraphVisualization = AddGraph(graph, i Mod 2, i \ 2, Singletons.POA_gVisIDs)
            Vis.View.DisplayLabels = False
            Vis.ShowLegend(True)
            Vis.legend.Dock = DockStyle.Bottom
        Next i
        CurrentPage.GridObject.JoinCells(0, 2, 1, 2)
        gridPanel = CurrentPage.GridObject.GetPanel(0, 2)
        gridPanel.Selectable = False
        gridPanel.DockPadding.All = 0
        stateSummary = New VehMode_StateSummary(common)
        ' setCamber on and setSA off, as on Crew Comb. 4.
        stateSummary.setCamber = True
        stateSummary.setSA = False
        gridPanel.MinSize = stateSummary.Size
        gridPanel.FitToY = True
        stateSummary.Dock = DockStyle.Fill
        gridPanel.Contents = stateSummary

    End Sub

    ''' <summary>
    ''' Full and short display names, each returned as a fixed string.
    ''' </summary>
    Public Overrides ReadOnly Property Name As String
        Get
            Return "Inflation Pressure Optimization"
        End Get
    End Property

    Public Overrides ReadOnly Property ShortName As String
        Get
            Return "Inflation Pressure"
        End Get
    End Property

    ''' <summary>
    ''' Adds maxPressures lines to graph for the tire at position, each fixed to one pressure index
    ''' through SpecificPressureIndex. It builds an appearance of its own, so nothing set on
    ''' GeneratePages' shared appearance reaches these lines.
    ''' </summary>
    Private Sub AddPressureGradient(common As CommonData, ByRef graph As TireGraph, ByVal position As Integer, Optional maxPressures As Integer = 12)
        Dim line As TireLine

        Dim appearance As New Tireopt_LineAppearance(common, True)
        ' Solid lines, vehicle mode and marker cycling are set once on this template. Each line
        ' then gets Clone of it before its own LineColor is set.
        appearance.LineType = Plot_XY.LineTypes.Solid
        appearance.isVehicleMode = True ' Treat all VehMode as "ExtendedSurface"
        appearance.MarkerIndex = 1 ' Force cycle

        ' i runs from 0 to maxPressures - 1, which is 0 to 11 with the default of 12. A
        ' maxPressures of 0 or less adds no lines.
        For i = 0 To maxPressures - 1

            line = New TireLine(graph, position, -1, position, position, position, position)
            line.Appearance = appearance.Clone
            ' i Mod pressColors.Length wraps the color: with 16 colors, pressure index 16 would
            ' reuse Red. The color is set on the line's own appearance after Clone, not on the
            ' template.
            line.Appearance.LineColor = pressColors(i Mod pressColors.Length)
            line.SpecificPressureIndex = i
            If position = 2 Then ' Left Rear
                line.AddMarkerAtX_Indexed(position)
            Else
                line.AddMarkerAtX_Indexed(position)
            End If

            ' The legend text is the \psi token followed by the literal unit " psi".
            line.LegendFormat = "\psi" & " psi"
            graph.lines.Add(line)
        Next
    End Sub

End Class
