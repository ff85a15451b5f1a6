' Runs the pressure buildup analysis over eight tire slots: slots 0 to 3 are scenario 1, and slots
' 4 to 7 are scenario 2 over the same four tire objects. For each slot it samples the lateral
' usage percentage at every available pressure, builds a usage-versus-pressure spline, and reads
' that spline at ten cumulative pressure steps. GeneratePages needs CommonData with multiple
' pressures, then calls InitialSetup, Setup_Cubic_Spline and Set_Points in that order before it
' builds the pages. Lap_Data and PB_Data feed a polynomial fit whose coefficients drive
' FittedValue. PBA_GraphType and iTire are shared state, set just before each graph is built.
Imports NorleLor.Util


Public Class PressureBuildAnalysis
    Inherits QUASATOR_TireAnalysis
    ''' <summary>
    ''' Equals the element count of Lap_Data and of each PB_Data row (indices 0 to 8).
    ''' </summary>
    Public Const LAP_COLS As Integer = 9
    Dim common As CommonData = Nothing
    Dim combined As Boolean = False

    Public PB_Summary As PressureBuild_SummaryPanel ' home of "PB data" tab

    Public PB_Data_Form As PressureBuildData
    ''' <summary>
    ''' Rows are tires 0 to 3 and columns are the ten pressure steps 0 to 9. Step 0 is zero, so the
    ''' first sample is taken at the starting pressure.
    ''' </summary>
    Public PressInc(3, 9) As Double         ' Lateral Force % change
    ''' <summary>
    ''' Each slot is resized to its tire's pressure count in Setup_Cubic_Spline; slot t uses tire
    ''' object t Mod 4.
    ''' </summary>
    Public tirePress(7)() As Double         ' Pressures for each tire 
    Public tireUsage(7)() As Double         ' Lateral Usages for each tire
    Public initPress(7) As Double           ' Starting Pressures
    Public currUsage(7)() As Double         ' Lateral Usage for each iteration
    Public Usage_Interp(7) As Cubic_Spline  ' Handles interpolation. 1-8 Tires

    'Added for iterations 3/26/19
    Public Lap_Data(8) As Double            ' Lap # data
    ''' <summary>
    ''' Rows are tires 0 to 3, and columns line up with Lap_Data entries; these are the y values of
    ''' the polynomial fit.
    ''' </summary>
    Public PB_Data(3, 8) As Double          ' Pressure Buildup data for each scenario
    Public BuildData_Interp(3) As Cubic_Spline   ' Handles interpolation.
    ''' <summary>
    ''' Column k is the coefficient of X^k. Columns above Fit_Order are zeroed by
    ''' PBA_Setup_Data_Points.
    ''' </summary>
    Public Fit_Coeff(3, 3) As Double        ' Curve fit coefficients for each tire 
    Public Fit_Order As Integer = 1         ' Order of fit
    ''' <summary>
    ''' Indexed i + 4*j for tire i (0 to 3) and step j (0 to 9), giving 40 entries; tire 2 at step 3
    ''' is entry 14.
    ''' </summary>
    Public DeltaLateral(39) As Double       ' Stores the delta Lat Usage b/t tires 1-4 & 5-8
    ''' <summary>
    ''' PBA_Graph adds a scenario's line only when its flag is set. The delta graph ignores both
    ''' flags.
    ''' </summary>
    Public Include_Scenario() As Boolean = {True, True} ' If true include Scen 1, 2
    Public iTire As Integer                 ' Index of current tire (0-3)
    Public PBA_GraphType As Integer         ' Type of graph currently set
    ''' <summary>
    ''' The graph types that PBA_GraphType holds; PressureBuildGraph titles and labels them by these codes.
    ''' </summary>
    Public Enum GraphTypes
        LatUsage_Lap = 0
        LatPressure_Lap = 1
        PressureGraph = 2
        DeltaLatUsageVsLap = 3
    End Enum
    ''' <summary>
    ''' Integer aliases of the GraphTypes values, for code that compares PBA_GraphType as an
    ''' Integer.
    ''' </summary>
    Public Const PBA_PERCENT_USAGE As Integer = GraphTypes.LatUsage_Lap
    Public Const PBA_GRAPH_PRESSURE As Integer = GraphTypes.LatPressure_Lap
    Public Const PBA_GRAPH_FITTED As Integer = GraphTypes.PressureGraph
    Public Const PBA_GRAPH_DELTA_USAGE As Integer = GraphTypes.DeltaLatUsageVsLap
    Public Graph_From_Coeff As Boolean = False  ' True = gen graph from coeffs 


    Public Sub SetCommonData(cdata As CommonData)
        common = cdata
    End Sub

    Public Overrides ReadOnly Property Name() As String
        Get
            Name = "Pressure Buildup Analysis"
        End Get
    End Property

    ''' <summary>
    ''' Registers itself as Singletons.PBA before any check, so the singleton points here even when
    ''' no pages are built.
    ''' </summary>
    Protected Overrides Sub GeneratePages(args() As Object)
        Singletons.PBA = Me

        common = args(0)
        If common Is Nothing Then
            Return
        End If
        ' The analysis runs only when the tire database has multiple pressures; otherwise no page
        ' is added.
        If (common.Tire_Database.Multiple_PSIs() = False) Then
            Return
        End If
        ' Order matters. InitialSetup fills PressInc and Setup_Cubic_Spline builds the splines
        ' from the current state; Set_Points needs both to fill currUsage and DeltaLateral.
        InitialSetup()          ' Setup tire pressure %
        Setup_Cubic_Spline()        ' Set up Usage_Interpolator data for the 8 tires

        AddPage("Lateral Usage Analysis")

        Set_Points()
        ' First display the "PB Data" tab graph 
        PB_Summary = New PressureBuild_SummaryPanel(common, Me)

        SetGridSize(1, 1)
        Dim sec = CurrentPage.GridObject.GetPanel(0, 0)
        sec.MinSize = PB_Summary.Size
        sec.FitToX = True
        sec.Selectable = False
        sec.DockPadding.All = 0
        PB_Summary.Dock = DockStyle.Fill
        sec.Contents = PB_Summary


        ' Add new tab
        AddPage("Pressure Build Data")
        'Display the Pressure Build Data as a grid of TbxValue 2/2/2017
        SetGridSize(1, 2)               ' 1x2 Data form and Graph with Fit 6/16/2017
        PBA_GraphType = GraphTypes.PressureGraph

        PB_Data_Form = New PressureBuildData(common, Me)
        Dim pg As TORDENEX_Grid2 = CurrentPage.GridObject
        sec = pg.GetPanel(0, 0)
        sec.MinSize = PB_Data_Form.Size
        sec.FitToX = True
        sec.Selectable = False
        sec.DockPadding.All = 0
        PB_Data_Form.Dock = DockStyle.Fill
        sec.Contents = PB_Data_Form

        ' Display the PB Data graphs
        Dim gr = PBA_Fitted_Graph()
        Dim gv As QUASATOR_GraphVisualization = AddGraph(gr, 0, 1)     ' Pressure vs Lap

        gv.View.DisplayLabels = False
        gv.ShowLegend(True)

        ' The data-form panel keeps the form's width with a fixed minimum height and fits
        ' vertically; the grid is regenerated after these size changes.
        pg(0).MinSize = New Size(PB_Data_Form.Size.Width, 276)
        pg(0).FitToY = True
        pg.GenerateGrid()

        ' Display the Lateral Usage vs Lap
        AddPage("Lat Usage vs Lap")
        SetGridSize(2, 2)
        ' Each of the three 2x2 pages sets PBA_GraphType first, because PBA_Graph branches on it.
        PBA_GraphType = GraphTypes.LatUsage_Lap

        For t = 0 To 3
            Dim graph As PressureBuildGraph = PBA_Graph(t)
            ' t Mod 2 and t \ 2 place tires 0, 1, 2 and 3 at (0,0), (1,0), (0,1) and (1,1).
            gv = AddGraph(graph, t Mod 2, t \ 2)
            gv.View.DisplayLabels = False
            gv.ShowLegend(True)
        Next


        ' Display the Pressure vs Lap
        AddPage("Pressure vs Lap")
        SetGridSize(2, 2)
        PBA_GraphType = GraphTypes.LatPressure_Lap

        For t = 0 To 3
            Dim graph As PressureBuildGraph = PBA_Graph(t)
            gv = AddGraph(graph, t Mod 2, t \ 2)
            gv.View.DisplayLabels = False
            gv.ShowLegend(True)
        Next t


        ' Display the DeltaLateralUsage 
        AddPage("Delta Lateral Usage")
        SetGridSize(2, 2)
        PBA_GraphType = GraphTypes.DeltaLatUsageVsLap

        For t = 0 To 3
            Dim graph As PressureBuildGraph = PBA_Graph(t)
            gv = AddGraph(graph, t Mod 2, t \ 2)
            gv.View.DisplayLabels = False
            gv.ShowLegend(True)
        Next
    End Sub


    ''' <summary>
    ''' Builds one tire's graph for the current PBA_GraphType. The delta type gets a single line for
    ''' slot t. The other types get up to two lines: scenario 1 from slot t with squares and
    ''' scenario 2 from slot t+4 with dashed diamonds, each added only when its Include_Scenario
    ''' flag is set. With both flags off the graph is empty.
    ''' </summary>
    Private Function PBA_Graph(t As Integer) As PressureBuildGraph
        Dim LA As New Tireopt_LineAppearance(common, True)
        Dim Line As TireLine

        LA.isVehicleMode = True
        LA.MarkerIndex = 1
        LA.ColorIndex = t
        iTire = t


        Dim Graph As New PressureBuildGraph(common, Me) 'pressure graph
        'lateral usage as function of lap
        Graph.XAxisType = QUASATOR_XAxisType.Numbers
        Graph.YAxisType = QUASATOR_YAxisType.Numbers
        Graph.combined = False       ' both pure and combined 3/20/2017

        If (PBA_GraphType = GraphTypes.DeltaLatUsageVsLap) Then

            Line = New PressureBuildLine(Graph, t, -1)
            Line.IsActive = True
            Line.Appearance = LA.Clone
            Line.Appearance.MarkerType = Plot_XY.MarkerTypes.Square
            Line.LegendFormat = TireLine.tireAbbreviations(t) + ": \year \dnum"

            Graph.lines.Add(Line)

            Return Graph
        End If

        'Scen 1 = Tires 0-4, Scen 2 5-8
        If Include_Scenario(0) Then
            Line = New PressureBuildLine(Graph, t, -1) ' 4-27-2022
            Line.IsActive = True
            Line.Appearance = LA.Clone
            Line.Appearance.MarkerType = Plot_XY.MarkerTypes.Square
            Line.LegendFormat = TireLine.tireAbbreviations(t) + ": \year \dnum  Scenario 1"

            Graph.lines.Add(Line)
        End If

        LA.ColorIndex = t

        If Include_Scenario(1) Then
            Line = New PressureBuildLine(Graph, t + 4, -1)  ' 2/2/2021
            Line.IsActive = True
            Line.Appearance = LA.Clone
            Line.Appearance.MarkerType = Plot_XY.MarkerTypes.Diamond
            Line.Appearance.LineType = Plot_XY.LineTypes.Dash
            Line.LegendFormat = TireLine.tireAbbreviations(t) + ": \year \dnum  Scenario 2"

            Graph.lines.Add(Line)
        End If
        Return Graph
    End Function

    ''' <summary>
    ''' Builds the fitted graph and sets PBA_GraphType to PressureGraph itself. It adds four data
    ''' lines from slots 0 to 3 with squares, then four open-circle lines that pass slot t+4 with
    ''' tire index t as the third argument, colored to match their tires. iTire is left at 3
    ''' afterwards.
    ''' </summary>
    Private Function PBA_Fitted_Graph() As PressureBuildGraph
        Dim LA As New Tireopt_LineAppearance(common, True)
        Dim Line As TireLine

        LA.isVehicleMode = True
        LA.MarkerIndex = 1

        PBA_GraphType = GraphTypes.PressureGraph

        Dim Graph As New PressureBuildGraph(common, Me) 'pressure graph
        Graph.XAxisType = QUASATOR_XAxisType.Numbers
        Graph.YAxisType = QUASATOR_YAxisType.Numbers
        Graph.combined = False       ' both pure and combined 3/20/2017
        ' First Scenario 1: Tires 1-4


        For t = 0 To 3
            iTire = t
            LA.ColorIndex = t
            Line = New PressureBuildLine(Graph, t, -1)

            Line.IsActive = True

            Line.Appearance = LA.Clone
            Line.Appearance.MarkerType = Plot_XY.MarkerTypes.Square
            Line.LegendFormat = TireLine.tireAbbreviations(t) + ": \year \dnum"

            Graph.lines.Add(Line)
        Next

        ' Now Fitted line
        For t = 0 To 3
            LA.ColorIndex = t
            Line = New PressureBuildLine(Graph, t + 4, t)
            Line.IsActive = True
            Line.Appearance = LA.Clone
            Line.Appearance.MarkerType = Plot_XY.MarkerTypes.OpenCircle
            Line.LegendFormat = TireLine.tireAbbreviations(t) + ": \year \dnum  Curve Fit"
            Graph.lines.Add(Line)

        Next

        Return Graph
    End Function


    ''' <summary>
    ''' Steps 1 to 9 fall from 2.0 by 0.2 each (2.0, 1.8 ... 0.4), the same for every tire.
    ''' Set_Points adds them cumulatively, so step 3 sits at the start pressure plus 2.0+1.8+1.6 =
    ''' 5.4.
    ''' </summary>
    Sub InitialSetup()
        ' Add pressure increases in tires
        ' Pressure List: append prev value + pressInc (displayed in GUI)
        ' Press values will be current pressure + pressInc
        Dim val As Double

        ' Setup_Cubic_Spline later resizes every slot that has a tire object to that tire's
        ' pressure count.
        For j = 0 To 7      ' # of tires
            ReDim tirePress(j)(9)       ' 10 % increases

        Next


        For j = 0 To 3      ' Pressure % increases
            PressInc(j, 0) = 0.0
        Next
        val = 2.0
        For i = 1 To 9      ' First % value
            For j = 0 To 3
                PressInc(j, i) = val
            Next
            val = val - 0.2
        Next
    End Sub

    ''' <summary>
    ''' Each slot t uses tire object t Mod 4. At every stored pressure it evaluates the lateral
    ''' force and the maximum lateral force at the current state's load, slip angle, slip ratio and
    ''' camber, and stores usage as 100*Lat/MaxLat; 800 of 1000 gives 80. Slots 4 to 7 are computed
    ''' from the same tires and state as slots 0 to 3.
    ''' </summary>
    Sub Setup_Cubic_Spline()
        Dim MaxLat As Double, Lat As Double

        If common.Tire_Database.Multiple_PSIs = False Then
            Return
        End If

        ' All splines are cleared first. A missing tire or an early return leaves Nothing in that
        ' slot, and Set_Points then gives zero usage there.
        For t = 0 To 7
            Usage_Interp(t) = Nothing
        Next
        If (common Is Nothing) Then
            Return
        End If

        Dim state = common.GetCurrentState()
        If (state Is Nothing) Then
            Return
        End If


        For t = 0 To 7
            Dim Tindex = t Mod 4
            Dim tire As TireObject = common.GetTireObject(Tindex)

            If (tire Is Nothing) Then
                Continue For
            End If


            Dim gmu = common.GlobalMu(Tindex)
            Dim PressCount = tire.PressuresCount

            ReDim tirePress(t)(PressCount - 1)
            ReDim tireUsage(t)(PressCount - 1)
            For i = 0 To PressCount - 1
                tirePress(t)(i) = tire.psi(i)

                Dim currTire As TA_Tire = tire.tireData(i)
                Dim calculations = currTire.GetTireCalculationFunction(QUASATOR_YAxisType.Lateral)

                Lat = calculations(state.load(Tindex), state.slipAngle(Tindex), state.slipRatio(Tindex), state.camber(Tindex), state.speed, 0, gmu, combined)

                Dim msg As String = Nothing
                Is_Infin_NaN(Lat, msg, 0)

                MaxLat = currTire.Max_Lateral(state.load(Tindex), state.slipAngle(Tindex), state.slipRatio(Tindex), state.camber(Tindex), gmu)

                msg = Nothing
                ' A non-finite maximum is replaced by 1.0 so the division still runs; usage is
                ' then 100 times Lat.
                If (Is_Infin_NaN(MaxLat, msg, 0)) Then
                    MaxLat = 1.0
                End If
                ' Percent lat
                tireUsage(t)(i) = 100 * Lat / MaxLat              ' Fy/MaxFy * 100
            Next
            Usage_Interp(t) = New Cubic_Spline(tirePress(t), tireUsage(t))
        Next

    End Sub

    ' Sets Lateral Usage through Interpolation
    Sub Set_Points()
        ' InitPressure starts from initPress and keeps adding that tire's step increment, so step
        ' j is read at the start pressure plus the running sum. ReDim Preserve makes each
        ' currUsage slot hold ten entries.
        Dim InitPressure(7) As Double, i As Integer
        For t = 0 To 7      ' 0-3 === 4-7
            i = t Mod 4
            ReDim Preserve currUsage(t)(9)       'Ensures currentUsage is correctly sized.
            InitPressure(t) = initPress(t)
            For j = 0 To 9
                InitPressure(t) += PressInc(i, j)      ' Ea pressure gets an increase.
                If Usage_Interp(t) Is Nothing Then
                    currUsage(t)(j) = 0
                Else
                    currUsage(t)(j) = Usage_Interp(t).Interpolate_Wrap(InitPressure(t))
                End If
            Next
        Next

        ' Create Delta LatUsage array. Includes Lat usage 1-4 - Lat usage 5-8 10/9/2018
        For i = 0 To 3                      ' each tire
            For j = 0 To 9                  ' % Press increases
                ' Scenario 2 minus scenario 1 for the same tire and step; tire 1 at step 2 goes to
                ' index 9.
                DeltaLateral(i + 4 * j) = currUsage(4 + i)(j) - currUsage(i)(j)
            Next
        Next
    End Sub

    ' Find # laps available. Assumes no forgotten data: 00, 00, 00, 10, 20, etc
    Public Function NumLaps() As Integer
        ' Returns the index of the last entry in the rising run at the start of Lap_Data, not a
        ' count. Laps 5, 10, 15, 0 give 2, and callers then loop 0 To 2 over three points; nine
        ' rising entries give 8.
        Dim lapCount As Integer = 8

        For i = 0 To 7
            If Lap_Data(i) >= Lap_Data(i + 1) Then
                lapCount = i
                Exit For
            End If
        Next

        Return lapCount
    End Function

    ' Create an array of Laps 5, 10, 15, ....45
    Public Function LapArray() As Double()
        Dim NL As ArrayList = New ArrayList()
        Dim minLap As Double = 5, iLap As Integer, NumberLaps As Integer

        NumberLaps = NumLaps()
        iLap = 0

        ' Merges recorded laps with the grid 5, 10 ... 45 in order. A recorded lap at or below the
        ' next grid value is added, and the grid moves on if it matches within 0.01; otherwise the
        ' grid value is added. Laps 3, 10, 12 give 3, 5, 10, 12, 15, 20 ... 45. Recorded laps
        ' above 45 are still included.
        While (minLap <= 45) Or (iLap <= NumberLaps)
            If (iLap <= NumberLaps) Then
                If (Lap_Data(iLap) <= minLap) Then
                    NL.Add(Lap_Data(iLap))
                    If Math.Abs(Lap_Data(iLap) - minLap) < 0.01 Then
                        minLap += 5
                    End If
                    iLap += 1
                Else
                    NL.Add(minLap)
                    minLap += 5
                End If
            Else
                NL.Add(minLap)
                minLap += 5
            End If
        End While
        Dim setLaps = DirectCast(NL.ToArray(GetType(Double)), Double())

        Return setLaps
    End Function

    ' Determine value at X for tire iTire
    Function FittedValue(iTire As Integer, X As Double) As Double
        Dim Data As Double

        ' Evaluates c0 + c1·X + c2·X² + c3·X³ up to Fit_Order. With order 1 and coefficients 30
        ' and 0.5, lap 10 gives 35.
        Data = Fit_Coeff(iTire, 0)
        If (Fit_Order >= 1) Then Data += Fit_Coeff(iTire, 1) * X
        If (Fit_Order >= 2) Then Data += Fit_Coeff(iTire, 2) * X ^ 2
        If (Fit_Order >= 3) Then Data += Fit_Coeff(iTire, 3) * X ^ 3
        Return Data

    End Function

    ' Get range of values from current data
    Public Function FittedArray(iTire As Integer, ByRef xdata() As Double) As Double()
        ' One fitted value for each xdata entry, in the same order.
        Dim Data(UBound(xdata)) As Double
        For i = 0 To UBound(xdata)
            Data(i) = FittedValue(iTire, xdata(i))
        Next
        FittedArray = Data
    End Function

    ''Generates the fitted data cubic spline object 04/30/2019
    Sub PBA_Setup_Data_Cubic_Spline()
        ' Samples the fitted polynomial at recorded laps 0 to NumLaps and builds one spline per
        ' tire. The samples come from FittedValue, so they reflect Fit_Coeff as it stands when
        ' this runs.
        Dim lapCount As Integer = NumLaps()
        Dim xtemp(lapCount) As Double, ytemp(lapCount) As Double

        For i = 0 To 3
            For j = 0 To lapCount
                xtemp(j) = Lap_Data(j)
                ytemp(j) = FittedValue(i, xtemp(j))
            Next j

            BuildData_Interp(i) = New Cubic_Spline(xtemp, ytemp)
        Next i
    End Sub

    ' Get fit coeff for each Lateral usage vs Lap at each pressure increment
    ' Data is stored as Filename, lap#, Pressure
    Function PBA_Setup_Data_Points() As Boolean
        ' Fits PB_Data against Lap_Data for each tire at Fit_Order. If Linest returns True, this
        ' returns True at once and leaves that tire's coefficients and later ones unchanged;
        ' returning False means all four tires were processed.
        Dim lapCount As Integer = NumLaps()
        Dim xtemp(lapCount) As Double, ytemp(lapCount) As Double
        Dim Coeff(4) As Double

        For i = 0 To 3
            For j = 0 To lapCount
                xtemp(j) = Lap_Data(j)
                ytemp(j) = PB_Data(i, j)
            Next j
            Dim CF = New CurveFit()
            If CF.Linest(ytemp, xtemp, Coeff, ytemp.Length, Fit_Order) Then
                Return True
            End If
            For j = 0 To 3      ' Set unvalued coeff to 0
                Fit_Coeff(i, j) = 0
                ' Coeff(j+1) becomes the X^j coefficient. Order 1 copies Coeff(1) and Coeff(2)
                ' into columns 0 and 1 and zeroes columns 2 and 3.
                If j <= Fit_Order Then Fit_Coeff(i, j) = Coeff(j + 1)
            Next

        Next i
        Return False
    End Function


    ''' <summary>
    ''' Rebuilds every graph from current data and puts them into the pages GeneratePages made. The
    ''' fitted graph goes to page 1 at (0,1), then the usage, pressure and delta graphs go to pages
    ''' 2 to 4 in the same tire layout. Each group first sets PBA_GraphType, and a garbage
    ''' collection is forced once all graphs are replaced.
    ''' </summary>
    Sub RedrawGraph()
        PBA_GraphType = GraphTypes.PressureGraph
        Dim graph As PressureBuildGraph = PBA_Fitted_Graph()
        Dim gv = New QUASATOR_GraphVisualization(graph)
        gv.View.DisplayLabels = False
        gv.ShowLegend(True)
        SetGraph(1, 0, 1, gv)

        PBA_GraphType = GraphTypes.LatUsage_Lap
        For t = 0 To 3
            graph = PBA_Graph(t)
            gv = New QUASATOR_GraphVisualization(graph)
            gv.View.DisplayLabels = False
            gv.ShowLegend(True)
            SetGraph(2, t Mod 2, t \ 2, gv)
        Next

        PBA_GraphType = GraphTypes.LatPressure_Lap
        For t = 0 To 3
            graph = PBA_Graph(t)
            gv = New QUASATOR_GraphVisualization(graph)
            gv.View.DisplayLabels = False
            gv.ShowLegend(True)
            SetGraph(3, t Mod 2, t \ 2, gv)
        Next

        PBA_GraphType = GraphTypes.DeltaLatUsageVsLap
        For t = 0 To 3
            graph = PBA_Graph(t)
            gv = New QUASATOR_GraphVisualization(graph)
            gv.View.DisplayLabels = False
            gv.ShowLegend(True)
            SetGraph(4, t Mod 2, t \ 2, gv)
        Next
        GC.Collect()
    End Sub
End Class
