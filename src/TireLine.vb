Imports System.IO
''' <summary>
''' One curve of a tire graph. X values come from the graph's domain, the tire's pressures or
''' computed longitudinal forces, and Y values come from the tire model at this line's state. Points
''' are cached and recalculated when the state hash changes.
''' </summary>
<Serializable()>
Public Class TireLine
    Implements QUASATOR_DataProviderInterface
    Implements ICloneable

    ''' <summary>
    ''' Looked up by tireIndex Mod 4 in vehicle mode, so the order fixes which tire index gets which
    ''' label.
    ''' </summary>
    Public Shared tireAbbreviations() As String = {"LF", "RF", "LR", "RR"}

    'Identifiactions Values
    Protected parentGraph As TireGraph = Nothing
    Public name As String = ""  'Sting used to identify the line
    Public tireIndex As Integer             'Index of the tire this calculation is based on
    Public stateSource As Integer           'Index of the data set the state variables are based on
    Public camberIndex As Integer           'Index of the Camber Angle Index
    Public loadIndex As Integer             'Index of the Vertical Load index
    Public slipAngleIndex As Integer        'Index of the Slip Angle Index
    Public slipRatioIndex As Integer        'Index of the Slip Ratio Index
    Public xLow As Double                   'Min X value in the current set of points
    Public xHigh As Double                  'Max X value in the current set of points
    Public yLow As Double                   'Min Y value in the current set of points
    Public yHigh As Double                  'Max Y value in the current set of points
    Private yMaxIndex As Integer            ' Index into points array of the maximum Y point
    Private yMinIndex As Integer            ' Index into points array of the minimum Y point

    'Fixed state variables.. if fixed, overloads value from state variables
    Private d_camber As Double
    Private d_angle As Double
    Private d_ratio As Double
    Private d_load As Double
    Private camberFixed As Boolean
    Private angleFixed As Boolean
    Private ratioFixed As Boolean
    Private loadFixed As Boolean
    Private i_pressure As Integer
    Private pressureFixed As Boolean
    'Line appearance object (line color, width, markers, etc.)
    Public _appearance As Tireopt_LineAppearance
    Public markers() As LineMarkerPoint     'Marker points for the line (if any) ==> markers can be located and linked to x or y points
    'X and Y point data
    Public points() As PointDouble      'X and Y data points stored in an array of PointDouble
    ''' <summary>
    ''' Hash of the inputs at the last calculation, which IsDirty compares with GetHash.
    ''' </summary>
    Protected lastHash As Integer
    Public insufficientData As Boolean = False
    Public extraPoint As Boolean = False
    Private _active As Boolean = True
    Private _legendFormat As String = Nothing

    ' String used to set the name of the line
    ' NOTE: ToeLine overrides this name
    Public Overridable Function GetLegendName() As String Implements QUASATOR_DataProviderInterface.GetLegendName
        Dim name As String = Me.LegendFormat
        Dim deltaCamber, deltaSlipAngle, deltaSlipRatio, deltaLoad As Double
        Dim vars As StateVariables_Double = parentGraph.CommonDataObject.GetState(stateSource)

        ' A placeholder is returned when a state array is missing, so the legend shows which one.
        If vars Is Nothing Then Return "xxxVARS"
        If vars.camber Is Nothing Then Return "xxxCAM"

        deltaCamber = vars.camber(Me.camberIndex)
        If vars.slipAngle Is Nothing Then Return "xxxSA"
        deltaSlipAngle = vars.slipAngle(Me.slipAngleIndex)
        If vars.slipRatio Is Nothing Then Return "xxxSR"
        deltaSlipRatio = (vars.slipRatio(Me.slipRatioIndex))
        If vars.load Is Nothing Then Return "xxxVL"
        deltaLoad = vars.load(Me.loadIndex)

        Dim tireobj As TireObject = Nothing
        If parentGraph.vehicleMode Then
            ' In vehicle mode tire indexes wrap onto the first four tire objects.
            tireobj = parentGraph.CommonDataObject.GetTireObject(Me.tireIndex Mod 4) 'Gets a tire object with the specified index
        Else
            tireobj = parentGraph.CommonDataObject.GetTireObject(Me.tireIndex)
        End If
        Dim currentPressureTire As TA_Tire = Nothing
        If Not Me.pressureFixed Then
            currentPressureTire = parentGraph.CommonDataObject.GetTire(Me.tireIndex)
        Else
            If tireobj IsNot Nothing Then
                currentPressureTire = tireobj.Items(Me.i_pressure)
            End If
        End If

        Dim tstr As String = name

        If Not inTireMode Then
            ' In vehicle mode tires 0 and 2 show the negated camber. This matches the sign flip
            ' CalculateYPoints applies to those tires on a camber X axis, so change both together.
            If Me.tireIndex = 0 Or Me.tireIndex = 2 Then
                tstr = tstr.Replace("\cam", (-deltaCamber).ToString)
            Else
                tstr = tstr.Replace("\cam", deltaCamber.ToString)
            End If
        Else
            tstr = tstr.Replace("\cam", deltaCamber.ToString)
        End If

        tstr = tstr.Replace("\fz", deltaLoad.ToString)
        tstr = tstr.Replace("\angle", deltaSlipAngle.ToString)
        tstr = tstr.Replace("\ratio", deltaSlipRatio.ToString)
        ' Order matters. The ": \default" form is replaced first, or the plain replacement below
        ' would swallow it. Both insert \dnum, which is only filled in further down, so these
        ' lines must stay above the \dnum replacement. Example: in vehicle mode, tire 0 with graph
        ' format \default gives "LF: \default", then "LF Tire 1 \dnum", then the tire's DNumber
        ' string.
        tstr = tstr.Replace(": \default", " Tire " & (1 + Me.tireIndex).ToString & " \dnum")
        tstr = tstr.Replace("\default", "Tire " & (1 + Me.tireIndex).ToString & ": \dnum")
        If tireobj IsNot Nothing Then
            tstr = tstr.Replace("\year", tireobj.YearValue.ToString)
            tstr = tstr.Replace("\dnum", tireobj.DNumberString)
        Else
            tstr = tstr.Replace("\year", "")
            tstr = tstr.Replace("\dnum", "")
        End If

        If currentPressureTire IsNot Nothing Then
            tstr = tstr.Replace("\psi", CType(currentPressureTire, QUASATOR_Tire_Model.QUASATOR_Tire).Inflation.ToString)
        Else
            tstr = tstr.Replace("\psi", "")
        End If

        GetLegendName = tstr
    End Function

    ' Constructor - sets default values (0) for all indexes
    Public Sub New()
        parentGraph = Nothing
    End Sub

    ' Constructor - Generate a new TireLine with the specified values
    Public Sub New(ByRef parent As TireGraph,
                   ByVal t As Integer,
                   ByVal state As Integer,
                   ByVal camber As Integer,
                   ByVal load As Integer,
                   ByVal slipAngle As Integer,
                   ByVal slipRatio As Integer)
        Me.parentGraph = parent
        ' Negative indexes are clamped to 0, and a state source below -1 is clamped to -1.
        If t < 0 Then t = 0
        tireIndex = t

        If state < -1 Then state = -1
        stateSource = state

        If camber < 0 Then camber = 0
        camberIndex = camber

        If load < 0 Then load = 0
        loadIndex = load

        If slipAngle < 0 Then slipAngle = 0
        slipAngleIndex = slipAngle

        If slipRatio < 0 Then slipRatio = 0
        slipRatioIndex = slipRatio

        ' parent must not be Nothing, because its common data and vehicle mode set up the
        ' appearance. The color follows the tire index.
        _appearance = New Tireopt_LineAppearance(parent.CommonDataObject, parent.vehicleMode)
        _appearance.MarkerIndex = Singletons.SettingsInstance().veh_stateMarker
        _appearance.isVehicleMode = parentGraph.vehicleMode
        _appearance.ColorIndex = tireIndex
    End Sub

    ' Copy constructor -
    ' NOTE: This does not create a new common data object!
    ' Just create the line with the existing common data object
    Public Sub New(ByVal from As TireLine)
        ' lastHash is not copied, so the copy compares its own hash with 0 and normally
        ' recalculates on first use.
        Me.parentGraph = from.parentGraph
        Me.name = from.name

        Me.tireIndex = from.tireIndex
        Me.stateSource = from.stateSource
        Me.camberIndex = from.camberIndex
        Me.loadIndex = from.loadIndex
        Me.slipAngleIndex = from.slipAngleIndex
        Me.slipRatioIndex = from.slipRatioIndex

        Me._appearance = CType(from._appearance.Clone, Tireopt_LineAppearance)

        Me.camberFixed = from.camberFixed
        Me.d_camber = from.d_camber
        Me.angleFixed = from.angleFixed
        Me.d_angle = from.d_angle
        Me.ratioFixed = from.ratioFixed
        Me.d_ratio = from.d_ratio
        Me.loadFixed = from.loadFixed
        Me.d_load = from.d_load

        Me._active = from._active
        ' Copying through the property keeps the pressure flag, because -1 from the getter clears
        ' it on the copy.
        Me.SpecificPressureIndex = from.SpecificPressureIndex
        If from.points IsNot Nothing Then
            CopyPoints(Me.points, from.points)
        End If

        ' In Visual Basic a Nothing string compares equal to an empty one, so an empty format is
        ' not copied. The copy then falls back to the graph's format.
        If from._legendFormat <> Nothing Then
            Me._legendFormat = from._legendFormat
        End If

        If from.markers IsNot Nothing Then
            Me.markers = CType(from.markers.Clone, LineMarkerPoint())
        End If
    End Sub

    ''' <summary>
    ''' ToPts is ByRef because it is replaced by a new array of the same length. A Nothing source
    ''' makes the target Nothing.
    ''' </summary>
    Public Shared Sub CopyPoints(ByRef ToPts() As PointDouble, ByRef FromPts() As PointDouble)
        If FromPts Is Nothing Then
            ToPts = Nothing
            Exit Sub
        End If

        ToPts = New PointDouble(UBound(FromPts)) {}
        For i = 0 To UBound(FromPts)
            ToPts(i).x = FromPts(i).x
            ToPts(i).y = FromPts(i).y
        Next
    End Sub

    ' Return the specific pressure index
    ' Returns: -1 if no specific pressure index has been assigned
    '          A valid pressure index if one exists
    Public Property SpecificPressureIndex() As Integer
        Get
            If pressureFixed Then
                Return i_pressure
            End If
            Return -1
        End Get
        Set(value As Integer)
            ' Any negative value turns the specific pressure off, and the getter then reports -1.
            ' A value of 0 or more selects that pressure of the tire object.
            i_pressure = value
            If value < 0 Then
                pressureFixed = False
            Else
                pressureFixed = True
            End If
        End Set
    End Property

    ' Return true if points need to be recalculated
    '
    Public Overridable Function IsDirty() As Boolean Implements QUASATOR_DataProviderInterface.IsDirty
        ' Nothing or an empty point array is always dirty, which is how ClearPoints forces a
        ' recalculation. Otherwise the line stays clean only while the hash matches the one stored
        ' at the last calculation.
        If Not IsNothing(points) AndAlso points.Length <> 0 AndAlso lastHash = Me.GetHash Then
            Return False
        Else
            Return True
        End If
    End Function

    ' Causes the line to recalulate the points on the next pass
    Public Sub ClearPoints()
        points = New PointDouble() {}
    End Sub

    ' Gets marked points for the TireLine in terms of X and Y
    Public Overridable Function GetMarkers() As PointDouble() Implements QUASATOR_DataProviderInterface.GetMarkers
        ' With no markers the whole curve is returned in their place.
        If markers Is Nothing OrElse markers.Length = 0 Then
            Return GetPoints()
        End If
        If extraPoint Then

            ' Get the X value of each marker
            Dim Xmarkers(markers.Length - 1) As Double
            For i = 0 To markers.Length - 1
                Xmarkers(i) = markers(i).Value(Me)
            Next
            'Now recalculate yvals
            Dim YVals() As Double = CalculateYPoints(Xmarkers)
            If YVals Is Nothing Then Return Nothing

            Is_Infin_NaN(YVals)

            'Gets aleady calculated placed points for the Line
            Dim OldPoints() As PointDouble = GetPoints()
            'Defines an array of PointDoubles with the new size of two plus the old size
            Dim NewPoints(YVals.Length + GetPoints.Length - 1) As PointDouble
            'Adds the already calculated YVals to the newPoints array
            'This way new points replace zeros
            For i As Integer = 0 To OldPoints.Length - 1
                NewPoints(i).x = OldPoints(i).x
                NewPoints(i).y = OldPoints(i).y
            Next

            'Sets the last element on the point array to the extra x and y vals
            NewPoints(NewPoints.Length - 1).x = Xmarkers(0)
            If YVals.Length > 0 Then NewPoints(NewPoints.Length - 1).y = YVals(0) * parentGraph.Y_Multiplier

            Return NewPoints
        Else

            ' Get the X value of each marker
            Dim Xmarkers(markers.Length - 1) As Double
            For i As Integer = 0 To markers.Length - 1
                Xmarkers(i) = markers(i).Value(Me)
            Next
            'Now recalculate yvals
            Dim YVals() As Double = CalculateYPoints(Xmarkers)
            If YVals Is Nothing Then Return Nothing

            Is_Infin_NaN(YVals)

            'Defines a new array of PointDoubles
            Dim NewPoints(YVals.Length - 1) As PointDouble
            ' Places X and Y values for the specific markers' in the new array
            ' Adjust the Y values based on the multiplier
            For i As Integer = 0 To YVals.Length - 1
                NewPoints(i).x = Xmarkers(i)
                NewPoints(i).y = YVals(i) * parentGraph.Y_Multiplier
            Next

            Return NewPoints
        End If
    End Function

    Public Function GetMarkerNames() As String() Implements QUASATOR_DataProviderInterface.GetMarkerNames
        If markers Is Nothing OrElse markers.Length = 0 Then Return Nothing
        Dim NewPoints(markers.Length - 1) As String
        For i = 0 To markers.Length - 1
            NewPoints(i) = markers(i).name
        Next
        Return NewPoints
    End Function

    ' Return the name for a specific marker, or nothing if it is not available
    Public Function GetMarkerName(ByVal index As Integer) As String
        If markers Is Nothing OrElse markers.Length = 0 Then Return Nothing
        If index < markers.Length Then
            Return markers(index).name
        Else
            Return Nothing
        End If
    End Function

    Public Sub AddMarkerAtX_Indexed(ByVal idx As Integer, Optional ByVal name As String = "")
        Dim newmarker As New LineMarkerPoint
        newmarker.Index = idx
        newmarker.name = name

        If markers Is Nothing Then
            ' Each add grows the array by one and appends. Duplicate names or positions are kept.
            ReDim Preserve markers(0)
        Else
            ReDim Preserve markers(markers.Length)
        End If

        markers(markers.Length - 1) = newmarker
    End Sub

    Public Sub AddMarkerAtX_Value(ByVal x As Double, ByVal name As String)
        Dim newmarker As New LineMarkerPoint
        newmarker.Value = x
        newmarker.name = name

        If markers Is Nothing Then
            ReDim Preserve markers(0)
        Else
            ReDim Preserve markers(markers.Length)
        End If

        markers(markers.Length - 1) = newmarker
    End Sub

    ' Gets the X points for the TireLine
    Public Overridable Function GetXPoints() As Double()
        Dim xpts() As Double = Nothing
        Dim dSpecial As Double
        Dim domain As QUASATOR_Range
        Dim npoints As Integer
        If parentGraph Is Nothing Then Return Nothing

        Select Case parentGraph.XAxisType
            Case QUASATOR_XAxisType.SlipAngle, QUASATOR_XAxisType.SlipRatio, QUASATOR_XAxisType.VerticalLoad, QUASATOR_XAxisType.Speed, QUASATOR_XAxisType.Numbers

                domain = parentGraph.XDomain(QUASATOR_XAxisType.Undefined) 'Gets the X domain (Min, Max, and Delta)
                ' A reversed range is swapped so the sweep always rises from Min by Delta.
                If domain.Min > domain.Max Then
                    dSpecial = domain.Max
                    domain.Max = domain.Min
                    domain.Min = dSpecial
                End If

                'Checks to see if the delta value is 0 or if the min and max are the same or if the delta > min and max
                'If any are true returns nothing and ends the function
                If domain.Delta = 0 Or domain.Min = domain.Max Or domain.Max - domain.Min < domain.Delta Then
                    npoints = 0
                    Return Nothing
                End If

                ' Example: Min -10, Max 10, Delta 2.5 gives Floor(20 / 2.5) + 1 = 9 points from
                ' -10 to 10. Max is reached only when the span is a whole number of steps. With
                ' Delta 3 there are 7 points, the last at 8.
                npoints = Math.Floor((domain.Max - domain.Min) / domain.Delta) + 1 '# of X data points
                ReDim xpts(npoints - 1)
                For i As Integer = 0 To npoints - 1
                    xpts(i) = domain.Min + (i * domain.Delta)
                Next

            Case QUASATOR_XAxisType.CamberAngle

                domain = parentGraph.XDomain(QUASATOR_XAxisType.Undefined) 'Gets the X domain (Min, Max, and Delta)
                If domain.Min > domain.Max Then
                    dSpecial = domain.Max
                    domain.Max = domain.Min
                    domain.Min = dSpecial
                End If

                'Checks to see if the delta value is 0 or if the min and max are the same or if the delta > min and max
                'If any are true returns nothing and ends the function
                If domain.Delta = 0 Or domain.Min = domain.Max Or domain.Max - domain.Min < domain.Delta Then
                    npoints = 0
                    Return Nothing
                End If

                npoints = Math.Floor((domain.Max - domain.Min) / domain.Delta) + 1 '# of X data points
                ReDim xpts(npoints - 1)
                For i As Integer = 0 To npoints - 1
                    xpts(i) = domain.Min + (i * domain.Delta)
                Next

            Case QUASATOR_XAxisType.Inflation
                Dim obj As TireObject = parentGraph.CommonDataObject.GetTireObject(tireIndex)
                If obj Is Nothing Then Return Nothing
                ' A tire object with no pressures gives an empty array, not Nothing, because ReDim
                ' with upper bound -1 makes a zero-length array.
                Dim tc As Integer = obj.PressuresCount
                ReDim xpts(tc - 1)
                For x As Integer = 0 To tc - 1
                    xpts(x) = obj(x)
                Next

            Case QUASATOR_XAxisType.LongitudinalForce

                Dim tfunc As TA_Tire.TireCalculation
                ' The X values are longitudinal forces computed over the slip-ratio domain, at the
                ' line's own load, slip angle, camber and speed, with combined on.
                domain = parentGraph.XDomain(QUASATOR_XAxisType.SlipRatio)

                If domain.Min > domain.Max Then
                    dSpecial = domain.Max
                    domain.Max = domain.Min
                    domain.Min = dSpecial
                End If

                If domain.Delta = 0 Then
                    npoints = 5
                    Return Nothing
                End If
                npoints = Math.Floor((domain.Max - domain.Min) / domain.Delta) + 1 '# of X data points
                ReDim xpts(npoints - 1)

                If Me.pressureFixed = False Then
                    If parentGraph.CommonDataObject.GetTire(tireIndex) IsNot Nothing Then
                        tfunc = parentGraph.CommonDataObject.GetTire(tireIndex).GetTireCalculationFunction(QUASATOR_YAxisType.Longitudinal)
                    Else
                        tfunc = Nothing
                    End If
                Else
                    Dim to2 As TireObject = parentGraph.CommonDataObject.GetTireObject(tireIndex)
                    ' A specific pressure index outside the tire object's pressures yields no
                    ' points at all.
                    If to2 IsNot Nothing AndAlso i_pressure >= 0 AndAlso i_pressure < to2.PressuresCount() Then
                        tfunc = to2.Items(i_pressure).GetTireCalculationFunction(QUASATOR_YAxisType.Longitudinal)
                    Else
                        Return Nothing
                    End If
                End If

                Dim mu As Double = parentGraph.CommonDataObject.GlobalMu(tireIndex)
                Dim sr As Double = domain.Min
                With Me.StateVariables
                    For i As Integer = 0 To npoints - 1
                        ' Without a calculation function the X value stays 0 and the slip ratio is
                        ' not advanced.
                        If tfunc IsNot Nothing Then
                            xpts(i) = tfunc(.load(Me.loadIndex), .slipAngle(Me.slipAngleIndex), sr, .camber(Me.camberIndex), .speed, parentGraph.deltaFz, mu, True)
                            sr += domain.Delta
                        End If
                        Is_Infin_NaN(xpts(i))
                    Next
                End With
        End Select
        GetXPoints = xpts
    End Function

    ' Gets the X points for the TireLine
    Public Overridable Function GetXIndex(ByVal index As Integer) As Double
        Dim ndx As Double
        Dim vars As StateVariables_Double = Me.StateVariables
        If vars Is Nothing Then
            GetXIndex = 0
            Exit Function
        End If
        If index < 0 Then
            GetXIndex = 0
            Exit Function
        End If

        Select Case parentGraph.XAxisType
            Case QUASATOR_XAxisType.CamberAngle
                ' An index past the end of the array returns 0, as a negative index does.
                If index < vars.camber.Length Then
                    ndx = vars.camber(index)
                Else

                End If

            Case QUASATOR_XAxisType.Inflation
                ' The index only bounds the check. The value returned is always the inflation of
                ' this line's own tire.
                If index < parentGraph.CommonDataObject.TireCount Then
                    ndx = CType(parentGraph.CommonDataObject.GetTire(tireIndex), QUASATOR_Tire_Model.QUASATOR_Tire).Inflation
                Else

                End If

            Case QUASATOR_XAxisType.LongitudinalForce
                ' A longitudinal-force axis has no state-variable value, so 0 is returned.
                ndx = 0

            Case QUASATOR_XAxisType.SlipAngle
                If index < vars.slipAngle.Length Then
                    ndx = vars.slipAngle(index)
                Else

                End If

            Case QUASATOR_XAxisType.SlipRatio
                If index < vars.slipRatio.Length Then
                    ndx = vars.slipRatio(index)
                Else

                End If

            Case QUASATOR_XAxisType.Speed
                ' Speed is a single value, so the index is ignored.
                ndx = vars.speed
            Case QUASATOR_XAxisType.VerticalLoad
                If index < vars.load.Length Then
                    ndx = vars.load(index)
                Else

                End If

        End Select

        GetXIndex = ndx
    End Function

    ' Gets the Y points for the TireLine
    Public Overridable Function CalculateYPoints(ByVal xdata() As Double) As Double()
        If parentGraph Is Nothing Or xdata Is Nothing Then Return Nothing

        Dim ypts(xdata.GetLength(0) - 1) As Double
        Dim common As CommonData = parentGraph.CommonDataObject

        If common Is Nothing Then Return Nothing

        Dim xc As Integer
        Dim tobj As TA_Tire = Nothing
        Dim tfunc As TA_Tire.TireCalculation
        Dim mu As Double

        If Me.pressureFixed = False Then
            tobj = common.GetTire(Me.tireIndex)
        Else
            Dim to2 As TireObject = common.GetTireObject(tireIndex)
            If to2 IsNot Nothing Then
                If i_pressure >= 0 AndAlso i_pressure < to2.PressuresCount() Then
                    tobj = to2.Items(i_pressure)
                End If
            End If
        End If

        Dim sVars As StateVariables_Double = Me.StateVariables

        If tobj Is Nothing Or sVars Is Nothing Then Return Nothing

        Dim y_ax As QUASATOR_YAxisType = parentGraph.YAxisType

        tfunc = tobj.GetTireCalculationFunction(y_ax)
        If tfunc Is Nothing Then Return Nothing
        mu = common.GlobalMu(tireIndex)

        With sVars

            'Variable Declarations
            Dim camber As Double
            Dim load As Double
            Dim sa As Double
            Dim sr As Double
            Dim speed As Double

            Dim fzDelta As Double = parentGraph.deltaFz

            Dim comb As Boolean = parentGraph.combined

            Dim len As Integer = xdata.GetLength(0) - 1

            Dim xp(len) As Double
            ' On a longitudinal-force X axis the X values are forces, not slip ratios, so the
            ' slip-ratio sweep is rebuilt here with the same domain, swap and Delta as GetXPoints.
            ' Point p then uses the slip ratio that produced X value p. If one sweep changes, the
            ' other must change with it.
            If parentGraph.XAxisType = QUASATOR_XAxisType.LongitudinalForce Then
                Dim range As QUASATOR_Range = parentGraph.XDomain(QUASATOR_XAxisType.SlipRatio)
                If range.Min > range.Max Then
                    Dim re As Double = range.Max
                    range.Max = range.Min
                    range.Min = re
                End If
                Dim v As Double = range.Min
                For p As Integer = 0 To len
                    xp(p) = v
                    v += range.Delta
                Next
            End If

            Dim y As Double

            Try
                For xc = 0 To len 'Checks to see if any intervals have been passed or if there are any intervals
                    'Sets slip ratio to min; so that first step can be added to bring it into correct interval range
                    camber = .camber(Me.camberIndex)
                    load = .load(Me.loadIndex)
                    sa = .slipAngle(Me.slipAngleIndex)
                    sr = .slipRatio(Me.slipRatioIndex)
                    speed = .speed
                    If xc >= xdata.Length Then
                        Exit For
                    End If
                    Select Case parentGraph.XAxisType
                        Case QUASATOR_XAxisType.CamberAngle
                            ' Outside tire mode, tires 0 and 2 are evaluated with the negated X
                            ' camber. GetLegendName shows their camber with the same flip.
                            If Not inTireMode And tireIndex = 0 Then
                                camber = -xdata(xc)
                            ElseIf Not inTireMode And tireIndex = 2 Then
                                camber = -xdata(xc)
                            Else
                                camber = xdata(xc)
                            End If

                        Case QUASATOR_XAxisType.LongitudinalForce
                            sr = xp(xc)
                            ' Combined is forced on to match the True passed when GetXPoints
                            ' computed the X forces.
                            comb = True

                        ' The tire model is picked per point by exact Double equality between its
                        ' inflation and the X value. A match needs the X values to be exactly
                        ' those inflations. A value with no match leaves the previous point's
                        ' function in use, since tfunc is not reset between passes.
                        Case QUASATOR_XAxisType.Inflation
                            Dim obj As TireObject = common.GetTireObject(tireIndex)
                            For pc As Integer = 0 To obj.PressuresCount - 1
                                If xc < xdata.Length Then
                                    If CType(obj.Items(pc), QUASATOR_Tire_Model.QUASATOR_Tire).Inflation = xdata(xc) Then
                                        tfunc = obj.Items(pc).GetTireCalculationFunction(y_ax)
                                        Exit For
                                    End If
                                End If
                            Next
                            mu = common.GlobalMu(tireIndex)
                        Case QUASATOR_XAxisType.SlipAngle
                            sa = xdata(xc)
                        Case QUASATOR_XAxisType.SlipRatio
                            sr = xdata(xc)
                        Case QUASATOR_XAxisType.Speed
                            speed = xdata(xc)
                        Case QUASATOR_XAxisType.VerticalLoad
                            load = xdata(xc)
                    End Select
                    If tfunc Is Nothing Then Return Nothing

                    y = tfunc(load, sa, sr, camber, speed, fzDelta, mu, comb)
                    If y_ax = QUASATOR_YAxisType.CorneringLocal Or y_ax = QUASATOR_YAxisType.CorneringStiffness Then
                        y = -y
                    End If
                    Is_Infin_NaN(y)
                    ypts(xc) = y
                Next
            Catch ex As Exception
                ' On any exception the error is shown and the partly filled array is still
                ' returned. Points not reached stay 0.
                ShowError("TireLine.CalculateYPoints", ex)
            End Try
        End With
        CalculateYPoints = ypts
    End Function

    ' Gets the X-Y points for the TireLine
    ' NOTE: calculates X, Y points and markers
    Public Overridable Function GetPoints() As PointDouble() Implements QUASATOR_DataProviderInterface.GetPoints
        Dim xpts() As Double
        Dim ypts() As Double
        Dim sx, sy As Double
        Dim msg As String

        If parentGraph Is Nothing Then
            sx = 1
            sy = 1
        Else
            sx = parentGraph.X_Multiplier
            sy = parentGraph.Y_Multiplier
        End If
        insufficientData = False
        If Me.IsDirty Then
            If TypeOf parentGraph Is ToeGraph Then
                msg = Nothing
            End If
            xpts = GetXPoints()
            If Is_Infin_NaN(xpts, Nothing, 0) Then insufficientData = True
            If xpts IsNot Nothing Then
                ReDim points(xpts.GetLength(0) - 1)      '# of X data points
                ypts = CalculateYPoints(xpts) 'Calculates the Y values for every X data point

                If ypts Is Nothing Then
                    lastHash = GetHash()
                    Return Nothing
                Else
                    Is_Infin_NaN(ypts, Nothing, 0)
                    ReDim points(xpts.GetLength(0) - 1)
                    For i As Integer = 0 To ypts.GetLength(0) - 1
                        ' Stored points carry the graph multipliers, so the extremes from
                        ' CalculateMinMax are in scaled units.
                        points(i).x = xpts(i) * sx 'Adds X and Y values to one dimensional point array
                        points(i).y = ypts(i) * sy
                    Next

                    lastHash = GetHash() 'Calculates last hash for line
                    CalculateMinMax() 'Calculates minimum and maximum values of points
                    Return points
                End If
            Else
                lastHash = GetHash() ' Calculates last hash for line
                Return Nothing
            End If
        Else
            Return points 'Return last calculated values
        End If
    End Function

    ' Returns an integer representing the state of this line
    '
    ' The integer returned is calculated from the index values used to navigate
    ' one or more arrays and a reference value from a specific slot in each array.
    ' Since this uses the index, the values can come from any array with some help
    ' from a common data object.
    ' The graph data, if any, is also used to calculate the HashCode.
    Public Overridable Function GetHash() As Integer
        ' The key joins the inputs that change the curve into one string. An input left out here
        ' will not trigger a recalculation when it changes.
        Dim key As String = ""
        Dim od As Integer

        'First determine hash code on line properties
        key &= tireIndex & ","
        key &= SpecificPressureIndex & ","

        ' Then perform it on graph data, first the scales of both axis...
        If Not parentGraph Is Nothing Then
            ' The multipliers are in the key because stored points are already scaled by them.
            key &= parentGraph.X_Multiplier & ","
            key &= parentGraph.Y_Multiplier & ","

            ' Get tire based on index,
            Dim tobj As TireObject = parentGraph.CommonDataObject.GetTireObject(tireIndex)
            If Not tobj Is Nothing Then  ' If found
                key &= tobj.DNumberString & ","  ' add DNumber
                key &= CType(parentGraph.CommonDataObject.GetTire(tireIndex), QUASATOR_Tire_Model.QUASATOR_Tire).Inflation & "," ' Add Inflation
                key &= parentGraph.CommonDataObject.GlobalMu(tireIndex) & "," ' Add Road Friction
                key &= tobj.YearValue     ' Add model year
                key &= parentGraph.CommonDataObject.universalMu & "," & Parent.CommonDataObject.universalMu ' Add universal Road Friction
            End If
        End If

        'Then perform it on the created MarkerPoints
        ' Add them in...
        If Not markers Is Nothing Then
            ' Marker positions are part of the key, so moving a marker makes the line dirty.
            For Each m As LineMarkerPoint In markers
                key &= m.Value(Me) & ","
            Next
        End If

        'Then perform it on state variables
        ' get our state vars...
        Dim vars As StateVariables_Double = StateVariables
        If vars Is Nothing Then
            Return key.GetHashCode
        End If
        ' Add the parent graph settings (the x axis). if it exists
        If Not parentGraph Is Nothing Then
            With parentGraph.XDomain(QUASATOR_XAxisType.Undefined) ' gets all values if not specified yet (undefined)
                key &= .Min & "," & .Max & "," & .Delta & ","
            End With

            ' Find out which variables are required...
            ' Add them in...
            od = parentGraph.GetStateVariablesRequired
            If od And QUASATOR_StateVarFlag.Need_Camber Then
                key &= vars.camber(Me.camberIndex) & ","
            End If
            If od And QUASATOR_StateVarFlag.Need_Fz Then
                key &= vars.load(Me.loadIndex) & ","
            End If
            If od And QUASATOR_StateVarFlag.Need_SlipAngle Then
                key &= vars.slipAngle(Me.slipAngleIndex) & ","
            End If
            If od And QUASATOR_StateVarFlag.Need_SlipRatio Then
                key &= vars.slipRatio(Me.slipRatioIndex) & ","
            End If
            If od And QUASATOR_StateVarFlag.Need_Speed Then
                key &= vars.speed & ","
            End If
            If od And QUASATOR_StateVarFlag.Need_Delta_Fz Then
                key &= parentGraph.deltaFz.GetHashCode & ","
            End If
            ' last is combined as a bool
            key &= parentGraph.combined
        End If
        Return key.GetHashCode
    End Function

    'Calculates and sets values for Maximum X value (xHigh), Min x value (xLow),
    'Maximum y value (yHigh), Minimum Y value (yLow), Index of the point with the highest
    'Y value (yMaxIndex), and Index of the point with the lowest Y value
    'NOTE: all mins and maxs are calculated relative to the line data, not the graph data
    Public Sub CalculateMinMax()
        ' With no points the previous extremes are kept.
        If points Is Nothing OrElse points.Length = 0 Then
            Exit Sub
        End If
        Me.yMaxIndex = 0
        Me.yMinIndex = 0

        xHigh = points(0).x
        xLow = points(0).x
        yHigh = points(0).y
        yLow = points(0).y

        For i = 1 To points.Length - 1
            If points(i).x > xHigh Then xHigh = points(i).x
            If points(i).x < xLow Then xLow = points(i).x
            ' Strict comparisons keep the first point on ties, so yMaxIndex and yMinIndex refer to
            ' the earliest extreme.
            If points(i).y > yHigh Then
                yHigh = points(i).y
                yMaxIndex = i
            End If
            If points(i).y < yLow Then
                yLow = points(i).y
                yMinIndex = i
            End If
        Next
    End Sub

    ' returns the minimum X value of the points created for the line
    ReadOnly Property XMin() As Double Implements QUASATOR_DataProviderInterface.XMin
        Get
            ' Reading any extreme first recalculates the points when the line is dirty.
            If IsDirty() Then GetPoints()
            Return xLow
        End Get
    End Property

    ' returns the maximum X value of the points created for the line
    ReadOnly Property XMax() As Double Implements QUASATOR_DataProviderInterface.XMax
        Get
            If IsDirty() Then GetPoints()
            Return xHigh
        End Get
    End Property

    ' returns the minimum Y value of the points created for the line
    ReadOnly Property YMin() As Double Implements QUASATOR_DataProviderInterface.YMin
        Get
            If IsDirty() Then GetPoints()
            Return yLow
        End Get
    End Property

    ' returns the maximum Y value of the points created for the line
    ReadOnly Property YMax() As Double Implements QUASATOR_DataProviderInterface.YMax
        Get
            If IsDirty() Then GetPoints()
            Return yHigh
        End Get
    End Property

    Public Overridable Property IsActive() As Boolean Implements QUASATOR_DataProviderInterface.IsActive
        Get
            Dim Common As CommonData = Nothing
            If parentGraph Is Nothing Then
                Return False
            End If
            Common = parentGraph.CommonDataObject()
            If Common Is Nothing Then
                Return False
            ElseIf Not inTireMode And Singletons.If_PressureBuild_Analysis Then  ' Currently a Bug with the Multi-graph
                ' all lines are tire line 0.   So all lines get hide if the 
                '(tireIndex Mod 4) does Not Return a tire Object.
                Return Not IsNothing(Common.GetTireObject(tireIndex Mod 4))
            Else
                Dim tobj2 As TireObject = Nothing
                Dim tf As Boolean = False
                ' Outside that case a line is active only when its flag is set and the tire it
                ' draws from exists. With a specific pressure, that index must lie within the tire
                ' object's pressures.
                If Not pressureFixed Then
                    If Common.GetTire(tireIndex) IsNot Nothing Then tf = True
                Else
                    tobj2 = Common.GetTireObject(tireIndex)
                    If tobj2 IsNot Nothing Then
                        If i_pressure >= 0 And i_pressure < tobj2.PressuresCount Then tf = True
                    End If
                End If
                Return _active And tf
            End If
        End Get
        Set(ByVal bvalue As Boolean)
            _active = bvalue
        End Set
    End Property

    ' Returns the X value of the maximum Y point
    ' NOTE: If only 1 pt exists, its the max
    ReadOnly Property XValueOfMaxY() As Double
        Get
            ' yMaxIndex comes from the last CalculateMinMax, so it matches the current points only
            ' after a successful recalculation.
            If IsDirty() Then GetPoints()
            Return points(yMaxIndex).x
        End Get
    End Property

    ' Returns the X value of the minimum Y point
    ' NOTE: If only 1 pt exists, its the min
    ReadOnly Property XValueOfMinY() As Double
        Get
            If IsDirty() Then GetPoints()
            Return points(yMinIndex).x
        End Get
    End Property

    Public Overridable Function Clone() As Object Implements System.ICloneable.Clone
        Dim retval As Object
        'Call default constructor for type with a TireGraph
        Try
            ' Passing Me makes Activator pick a constructor of the runtime type that takes this
            ' line. A type without one has its exception shown, and Nothing is returned.
            retval = Activator.CreateInstance(Me.GetType(), New Object() {Me})
        Catch ex As Exception
            ShowError("TireGraph.Clone exception Name: " + Me.GetType.Name, ex)
            Return Nothing
        End Try

        'return
        Return retval
    End Function

    ' The parent graph for this line
    Property Parent() As TireGraph
        Get
            Return parentGraph
        End Get
        Set(ByVal value As TireGraph)
            parentGraph = value
        End Set
    End Property

    ' Holds a fixed value for myLine.State.camber[i]
    WriteOnly Property FixedCamber() As Double
        Set(ByVal value As Double)
            ' Setting a fixed value also sets its flag. No member here clears it, apart from
            ' ReadBinary restoring a saved flag.
            camberFixed = True
            d_camber = value
        End Set
    End Property

    ' Holds a fixed value for myLine.State.slipAngle[i]
    WriteOnly Property FixedAngle() As Double
        Set(ByVal value As Double)
            angleFixed = True
            d_angle = value
        End Set
    End Property

    ' Holds a fixed value for myLine.State.SlipRatio[i]
    WriteOnly Property FixedRatio() As Double
        Set(ByVal value As Double)
            ratioFixed = True
            d_ratio = value
        End Set
    End Property

    ' Holds a fixed value for myLine.State.load[i]
    WriteOnly Property FixedLoad() As Double
        Set(ByVal value As Double)
            loadFixed = True
            d_load = value
        End Set
    End Property

    ' Returns state variables for this line
    ReadOnly Property StateVariables() As StateVariables_Double
        Get
            If parentGraph Is Nothing Then
                Return Nothing
            End If
            Dim v1 As StateVariables_Double = parentGraph.CommonDataObject.GetState(Me.stateSource)
            If v1 Is Nothing Then
                Return Nothing
            Else
                Dim v2 As StateVariables_Double = CType(v1.Clone(), StateVariables_Double)
                ' If specific state variables have been assigned
                ' then do not use that index from that set; actually set
                ' it to the fixed value, and use that value.
                If Me.camberFixed Then
                    v2.camber(Me.camberIndex) = d_camber
                End If
                If Me.angleFixed Then
                    v2.slipAngle(Me.slipAngleIndex) = d_angle
                End If
                If Me.ratioFixed Then
                    v2.slipRatio(Me.slipRatioIndex) = d_ratio
                End If
                If Me.loadFixed Then
                    v2.load(Me.loadIndex) = d_load
                End If
                Return v2
            End If
        End Get
    End Property

    ' Convenience function to extract the X multiplier
    ReadOnly Property X_Multiplier() As Double
        Get
            Return parentGraph.X_Multiplier
        End Get
    End Property

    ' Convenience function to extract the Y multiplier
    ReadOnly Property Y_Multiplier() As Double
        Get
            Return parentGraph.Y_Multiplier
        End Get
    End Property

    '=============================================================================
    Public Sub WriteBinary(ByRef sw As BinaryWriter)
        ' The field order written here must match ReadBinary exactly. The specific pressure index,
        ' active flag and points are not written, so a loaded line uses the current pressure, is
        ' active and recalculates.
        sw.Write(name)
        sw.Write(tireIndex)
        sw.Write(stateSource)
        sw.Write(camberIndex)
        sw.Write(loadIndex)
        sw.Write(slipAngleIndex)
        sw.Write(slipRatioIndex)

        sw.Write(d_camber)
        sw.Write(d_angle)
        sw.Write(d_ratio)
        sw.Write(d_load)

        sw.Write(camberFixed)
        sw.Write(angleFixed)
        sw.Write(ratioFixed)
        sw.Write(loadFixed)

        _appearance.WriteBinary(sw)

        ' Write a count of markers, then write each marker...
        If markers Is Nothing Then
            ' A count of 0 stands for no markers. ReadBinary then leaves markers as Nothing, which
            ' the rest of the class treats like an empty array.
            sw.Write(0)
        Else
            sw.Write(markers.Length)
            For i As Integer = 0 To markers.Length - 1
                markers(i).WriteBinary(sw)
            Next
        End If

        ' The flag keeps a missing format apart from a stored one, so a reloaded line without one
        ' still falls back to the graph's format.
        If _legendFormat IsNot Nothing Then
            sw.Write(True)
            sw.Write(_legendFormat)
        Else
            sw.Write(False)
        End If
    End Sub

    '=============================================================================
    Public Shared Function ReadBinary(ByRef sr As BinaryReader, ByRef parent As TireGraph) As TireLine
        Dim newline As TireLine = New TireLine
        newline.Parent = parent

        newline.name = sr.ReadString()              ' TireLine
        newline.tireIndex = sr.ReadInt32()            ' Index of the tire for this line
        newline.stateSource = sr.ReadInt32()          ' State vars holding most all args for this line
        newline.camberIndex = sr.ReadInt32()          ' Camber
        newline.loadIndex = sr.ReadInt32()            ' Load
        newline.slipAngleIndex = sr.ReadInt32()
        newline.slipRatioIndex = sr.ReadInt32()

        newline.d_camber = sr.ReadDouble()
        newline.d_angle = sr.ReadDouble()
        newline.d_ratio = sr.ReadDouble()
        newline.d_load = sr.ReadDouble()

        newline.camberFixed = sr.ReadBoolean()
        newline.angleFixed = sr.ReadBoolean()
        newline.ratioFixed = sr.ReadBoolean()
        newline.loadFixed = sr.ReadBoolean()

        ' parent must not be Nothing, because the appearance is read against its common data.
        newline._appearance = Tireopt_LineAppearance.ReadBinary(sr, newline.Parent.CommonDataObject)

        ' Read the number of markers, then each marker.
        Dim c As Integer = sr.ReadInt32()               ' count
        If c > 0 Then ReDim newline.markers(c - 1)
        For i As Integer = 0 To c - 1
            newline.markers(i) = LineMarkerPoint.ReadBinary(sr) ' read new marker
        Next

        Dim bHaveLegendFormat As Boolean = sr.ReadBoolean
        If bHaveLegendFormat Then
            newline._legendFormat = sr.ReadString
        Else
            newline._legendFormat = Nothing
        End If

        ' Points are not stored, so the loaded line is dirty and recalculates on first use.
        newline.lastHash = 0                        ' recalculate later

        ReadBinary = newline
    End Function

    Public Property LegendFormat() As String
        Get
            If _legendFormat Is Nothing Then
                ' Generate string based on parent's format and our specifics
                If parentGraph Is Nothing Then
                    Return "\{Line must be added to a graph}"
                End If
                ' In vehicle mode the corner abbreviation for tireIndex Mod 4 prefixes the graph
                ' format.
                If parentGraph.vehicleMode Then
                    Return tireAbbreviations(tireIndex Mod 4) & ": " & parentGraph.LegendFormat
                Else
                    Dim tstr As String = parentGraph.LegendFormat
                    If "\default" = tstr Then
                        tstr = "Tire " & (1 + tireIndex).ToString & ": \dnum"
                    End If
                    Return tstr
                End If
            Else
                Return _legendFormat
            End If
        End Get
        Set(ByVal Value As String)
            _legendFormat = Value
        End Set
    End Property

    Private ReadOnly Property LineAppearance() As QUASATOR_LineAppearanceInterface Implements QUASATOR_DataProviderInterface.Appearance
        Get
            Return _appearance
        End Get
    End Property

    Public Property Appearance() As Tireopt_LineAppearance
        Get
            Return _appearance
        End Get
        Set(ByVal value As Tireopt_LineAppearance)
            _appearance = value
        End Set
    End Property

    Private ReadOnly Property QUASATOR_DataProviderInterface_Appearance() As QUASATOR_LineAppearanceInterface
        Get
            Return _appearance
        End Get
    End Property

    Public Function getMaxPoint() As PointDouble

        ' The first point seeds the search, and the strict comparison keeps the earliest maximum.
        ' There must be at least one point.
        getMaxPoint = Me.GetPoints()(0)
        For Each Pt As PointDouble In Me.GetPoints
            If Pt.y > getMaxPoint.y Then
                getMaxPoint = Pt
            End If
        Next

    End Function
End Class
