''' <summary>
''' One bar of a gains Pareto chart: the change in a vehicle quantity per unit change of one input
''' (vertical load, camber or slip angle) at one wheel. Value is computed lazily. The setters and
''' the parent graph mark the point dirty, and the next read runs CalculateValue. It takes the
''' current state from the parent's CommonData, evaluates tire functions with the chosen input
''' lowered and raised by half the configured gain step, and divides the difference by that step.
''' The display name is rebuilt from position, input and the latest value.
''' </summary>
Public Class Gains_PeratoPoint
    Implements QUASATOR_ParetoPoint
    ''' <summary>
    ''' Load-step argument passed to the tire function in the lateral-force cases; the other cases
    ''' use their own local value of 10.
    ''' </summary>
    Dim delta_fz As Double = 10
#Region "Properties"
    ''' <summary>
    ''' Members are converted to integer wheel indexes (LF 0, RF 1, LR 2, RR 3) into the state
    ''' arrays, GlobalMu and GetTire. CalculateValue treats 0 and 1 as the front wheels and 2 and 3
    ''' as the rear.
    ''' </summary>
    Public Enum PositionType
        LF
        RF
        LR
        RR
    End Enum
    Public Enum VariableType
        VerticalLoad
        CamberAngle
        SlipAngle
    End Enum
    Public Property Parent() As Gains_PeratoGraph
        Get
            Return _parent
        End Get
        Set(ByVal value As Gains_PeratoGraph)
            _parent = value
        End Set
    End Property
    Dim _parent As Gains_PeratoGraph
    Public Property Position() As PositionType
        Get
            Return _position
        End Get
        Set(ByVal value As PositionType)
            ' Changing the wheel updates the name at once and forces a recompute on the next Value
            ' read.
            _position = value
            GenerateName()
            _dirty = True
        End Set
    End Property
    Dim _position As PositionType
    Public Property IncrementType() As VariableType
        Get
            Return _incrementType
        End Get
        Set(ByVal value As VariableType)
            _incrementType = value
            GenerateName()
            _dirty = True
        End Set
    End Property
    Dim _incrementType As VariableType
    Public Property Color() As System.Drawing.Color Implements QUASATOR_ParetoPoint.Color
        Get
            Return _clr
        End Get
        Set(ByVal value As System.Drawing.Color)
            _clr = value
        End Set
    End Property
    ''' <summary>
    ''' The parent overwrites this with its palette for every point it creates.
    ''' </summary>
    Dim _clr As System.Drawing.Color = System.Drawing.Color.Red
    ''' <summary>
    ''' Starts True, so the first Value read always computes.
    ''' </summary>
    Dim _dirty As Boolean = True

    Public ReadOnly Property IsDirty As Boolean Implements QUASATOR_ParetoPoint.IsDirty

        Get
            Return _dirty
        End Get

    End Property


    Public Sub SetDirty()
        _dirty = True
    End Sub
    ''' <summary>
    ''' The odd default is a sentinel meaning no value was passed, in which case the cached _value
    ''' is shown; that is 0 until the first computation. CalculateValue passes its fresh result, so
    ''' the name matches the value about to be cached.
    ''' </summary>
    Private Sub GenerateName(Optional value As Double = -6.66E-66)
        Dim v As Double = value
        If -6.66E-66 = value Then
            v = _value
        End If
        Dim myName As String = ""
        Select Case Position
            Case PositionType.LF : myName += "LF "
            Case PositionType.LR : myName += "LR "
            Case PositionType.RF : myName += "RF "
            Case PositionType.RR : myName += "RR "
        End Select
        Select Case IncrementType
            ' The unit in the name follows the varied input, while the number is the computed
            ' gain.
            Case VariableType.VerticalLoad : myName += "Load (lbs) " + Util.dFormat(v, 2, 0.0#)
            Case VariableType.CamberAngle : myName += "Camber (deg) " + Util.dFormat(v, 2, 0.0#)
            Case VariableType.SlipAngle : myName += "Slip (deg) " + Util.dFormat(v, 2, 0.0#)
        End Select

        _name = myName
    End Sub
    Public ReadOnly Property Name() As String Implements QUASATOR_ParetoPoint.Name
        Get
            Return _name
        End Get
    End Property
    Dim _name As String = ""
    Public ReadOnly Property Value() As Double Implements QUASATOR_ParetoPoint.Value
        Get
            ' Lazy cache: CalculateValue runs only when the point is dirty. Its result, which is 0
            ' on any failure, is kept until SetDirty or a setter flags the point again.
            If _dirty Then _value = CalculateValue() : _dirty = False
            Return _value
        End Get
    End Property
#End Region
    Private Function DummyCalc(vertical_load As Double, camber As Double, slip_angle As Double, slip_ratio As Double, speed As Double, delta_fz As Double, combined As Boolean, global_mu As Double) As Double
        Return 0.0#
    End Function
    Dim _value As Double
    ''' <summary>
    ''' Returns 0 in several cases: when the parent, its data or the current state is missing
    ''' (Nothing converts to 0.0 for a Double), for an axis outside the four cases, and when an
    ''' exception reaches the outer handler, since the function then ends without a Return.
    ''' </summary>
    Private Function CalculateValue() As Double


        Try
            If (_parent Is Nothing) Then Return Nothing
            If (_parent.CommonDataObject Is Nothing) Then Return Nothing


            Dim state As StateVariables_Double = _parent.CommonDataObject.GetCurrentState()
            If (state Is Nothing) Then Return Nothing

            ' The parent's axis, not this point, chooses the formula, so the same point layout
            ' gives different numbers under StaticMargin and YawMoment.
            Select Case Parent.Axis

                Case Gains_PeratoGraph.CalculationType.TotalFrontLateral,
                  Gains_PeratoGraph.CalculationType.TotalRearLateral
                    ' Only this point's own tire is evaluated; the other wheels play no part in
                    ' the lateral-force gains.
                    Dim tire As TA_Tire = _parent.CommonDataObject.GetTire(Position)
                    If (tire Is Nothing) Then Return 0.0#
                    Dim func As TA_Tire.TireCalculation = tire.GetTireCalculationFunction(QUASATOR_YAxisType.Lateral)
                    If (func Is Nothing) Then Return 0.0#

                    ' If IncrementType matches no case, the difference is divided by infinity and
                    ' the gain comes out as 0.
                    Dim delta_input As Double = Double.PositiveInfinity

#Region "init variables"
                    Dim fz_1 As Double, fy_1 As Double
                    Dim fz_2 As Double, fy_2 As Double
                    Dim camber_1 As Double, camber_2 As Double
                    Dim slip_angle_1 As Double, slip_angle_2 As Double
                    Dim slip_ratio As Double
                    Dim speed As Double
                    Dim global_mu As Double

                    ' Converting the enum to Integer gives the wheel index used by every per-wheel
                    ' array below.
                    Dim idx As Integer = Position
                    fz_1 = state.load(idx) : fz_2 = fz_1
                    camber_1 = state.camber(idx) : camber_2 = camber_1
                    slip_angle_1 = state.slipAngle(idx) : slip_angle_2 = slip_angle_1
                    slip_ratio = state.slipRatio(idx)
                    speed = state.speed
                    global_mu = _parent.CommonDataObject.GlobalMu(idx)


#End Region
                    If idx <> Position Then
                        Dim msg As String = "Gains_PeratoPoint should not get here"
                        ShowError(msg, Nothing)
                    End If
                    Try

                        ' Central difference: only the chosen input is shifted, by minus and plus
                        ' half the step, so the two evaluations sit exactly one step apart around
                        ' the current state. Example: load 800 with a step of 50 is evaluated at
                        ' 775 and 825.
                        Select Case IncrementType
                            Case Gains_PeratoPoint.VariableType.CamberAngle
                                camber_1 = camber_1 - (_parent.CommonDataObject.optimizationData.gain.camberAngle / 2.0#)
                                camber_2 = camber_2 + (_parent.CommonDataObject.optimizationData.gain.camberAngle / 2.0#)
                                delta_input = _parent.CommonDataObject.optimizationData.gain.camberAngle

                            Case Gains_PeratoPoint.VariableType.VerticalLoad
                                fz_1 = fz_1 - (_parent.CommonDataObject.optimizationData.gain.verticalLoad / 2.0#)
                                fz_2 = fz_2 + (_parent.CommonDataObject.optimizationData.gain.verticalLoad / 2.0#)

                                delta_input = _parent.CommonDataObject.optimizationData.gain.verticalLoad
                            Case Gains_PeratoPoint.VariableType.SlipAngle
                                slip_angle_1 = slip_angle_1 - (_parent.CommonDataObject.optimizationData.gain.slipAngle / 2.0#)
                                slip_angle_2 = slip_angle_2 + (_parent.CommonDataObject.optimizationData.gain.slipAngle / 2.0#)

                                delta_input = _parent.CommonDataObject.optimizationData.gain.slipAngle
                        End Select


                        ' The last argument is the negation of Singletons.isPure. The check after
                        ' each call is given 0 as its fallback value.
                        fy_1 = func(fz_1, slip_angle_1, slip_ratio, camber_1, speed, delta_fz, global_mu, Not Singletons.isPure)
                        Is_Infin_NaN(fy_1, Nothing, 0.0#)
                        fy_2 = func(fz_2, slip_angle_2, slip_ratio, camber_2, speed, delta_fz, global_mu, Not Singletons.isPure)

                        Is_Infin_NaN(fy_2, Nothing, 0.0#)


                    Catch ex As Exception
                        ' A failure here is reported but not rethrown. The gain is still formed
                        ' from whatever forces were computed, with 0 for any call not reached.
                        ShowError("Gains_PeratoPoint.CalculateValue", ex)
                    End Try

                    ' Magnitudes are compared so the sign convention of the tire output does not
                    ' matter. Example: |Fy| of 700 at 775 lbs and 740 at 825 lbs gives (740 - 700)
                    ' / 50 = 0.8.
                    fy_1 = Math.Abs(fy_1)
                    fy_2 = Math.Abs(fy_2)
                    Dim val As Double
                    val = (fy_2 - fy_1) / delta_input

                    ' For camber, the sign is flipped when this wheel's current slip angle is
                    ' positive.
                    If state.slipAngle(idx) > 0 And IncrementType = VariableType.CamberAngle Then val = -val

                    GenerateName(val)
                    Return val
                ' All four tires are evaluated for cornering stiffness in a lowered state (row 0)
                ' and a raised state (row 1). Only this wheel's chosen input differs between the
                ' rows; the other wheels stay at the current state.
                Case Gains_PeratoGraph.CalculationType.StaticMargin
                    Dim tire As TA_Tire = _parent.CommonDataObject.GetTire(Position)
                    If (tire Is Nothing) Then Return 0.0#

                    Dim func As TA_Tire.TireCalculation

                    Dim fz(1) As Double
                    Dim camber(1) As Double
                    Dim slip_angle(1) As Double
                    Dim slip_ratio As Double
                    Dim global_mu As Double
                    Dim delta_input As Double = Double.PositiveInfinity

                    Dim idx As Integer = Position
                    fz(0) = state.load(idx) : fz(1) = fz(0)
                    camber(0) = state.camber(idx) : camber(1) = camber(0)
                    slip_angle(0) = state.slipAngle(idx) : slip_angle(1) = slip_angle(0)
                    slip_ratio = state.slipRatio(idx)
                    global_mu = _parent.CommonDataObject.GlobalMu(idx)

                    ' do we have to adjust the gain value?
                    If idx = CInt(Position) Then
                        ' yes... adjust the gain value
                        Select Case IncrementType
                            Case VariableType.CamberAngle
                                camber(0) -= _parent.CommonDataObject.optimizationData.gain.camberAngle / 2.0
                                camber(1) += _parent.CommonDataObject.optimizationData.gain.camberAngle / 2.0
                                delta_input = _parent.CommonDataObject.optimizationData.gain.camberAngle

                            Case VariableType.VerticalLoad
                                fz(0) -= _parent.CommonDataObject.optimizationData.gain.verticalLoad / 2.0
                                fz(1) += _parent.CommonDataObject.optimizationData.gain.verticalLoad / 2.0
                                delta_input = _parent.CommonDataObject.optimizationData.gain.verticalLoad

                            Case VariableType.SlipAngle
                                slip_angle(0) -= _parent.CommonDataObject.optimizationData.gain.slipAngle / 2.0
                                slip_angle(1) += _parent.CommonDataObject.optimizationData.gain.slipAngle / 2.0
                                delta_input = _parent.CommonDataObject.optimizationData.gain.slipAngle
                        End Select
                    End If

                    ' cyle thru each of the points
                    Dim data(1, 3) As Double
                    Dim common As CommonData = _parent.CommonDataObject
                    Dim t As TA_Tire
                    Dim _delta_fz_ As Double
                    Dim _val_ As Double
                    For i = 0 To 1
                        For j = 0 To 3
                            t = common.GetTire(j)
                            _delta_fz_ = 10.0
                            ' A missing tire adds zero stiffness to both rows instead of stopping
                            ' the calculation.
                            If t Is Nothing Then
                                data(i, j) = 0.0
                                Continue For
                            End If
                            func = t.GetTireCalculationFunction(QUASATOR_YAxisType.CorneringLocal)

                            If j = idx Then
                                ' this is the target point...  (which is constantly changing)
                                _val_ = func(fz(i), slip_angle(i), state.slipRatio(j), camber(i), state.speed, _delta_fz_, global_mu, Not Singletons.isPure)
                            Else
                                ' this is a frozen point
                                _val_ = func(state.load(j), state.slipAngle(j), state.slipRatio(j), state.camber(j), state.speed, _delta_fz_, global_mu, Not Singletons.isPure)
                            End If
                            Is_Infin_NaN(_val_, Nothing, 0.0#)
                            ' Each value is scaled by 180/π, the factor between degree and radian
                            ' measures, before it enters the margin formula.
                            data(i, j) = (180.0 / Math.PI) * _val_
                        Next
                    Next

                    For i = 0 To 1
                        For j = 0 To 3
                            Is_Infin_NaN(data(i, j), Nothing, 0.0#)
                        Next
                    Next

                    ' Each total negates and sums all four tires, front and rear, of its row.
                    Dim front_CF_1 As Double = -data(0, 0) - data(0, 1) - data(0, 2) - data(0, 3)
                    Dim front_CF_2 As Double = -data(1, 0) - data(1, 1) - data(1, 2) - data(1, 3)

                    Dim K_s_1 As Double
                    Dim K_s_2 As Double

                    ' A zero total would divide by zero, so that row's margin is set to 0 instead.
                    If (front_CF_1 = 0.0) Then
                        K_s_1 = 0
                    Else
                        ' All lengths are divided by 12 to turn inches into feet, with a = agc and
                        ' b = wheelbase - agc. Then K = -(a·Cf - b·Cr) / (L·Ctotal), where Cf is
                        ' the negated LF+RF sum and Cr the negated LR+RR sum. Example: L = 120 and
                        ' agc = 48 give a = 4 ft and b = 6 ft; with Cf = 300 and Cr = 400, K =
                        ' -(1200 - 2400) / (10·700) ≈ 0.171.
                        K_s_1 = (-1 / (common.vehicleInfo.wheelbase / 12.0)) * (((common.vehicleInfo.agc / 12.0) * (-data(0, 0) - data(0, 1)) - ((common.vehicleInfo.wheelbase - common.vehicleInfo.agc) / 12.0) * (-data(0, 2) - data(0, 3))) / front_CF_1)
                    End If

                    If (front_CF_2 = 0.0) Then
                        K_s_2 = 0
                    Else
                        K_s_2 = (-1 / (common.vehicleInfo.wheelbase / 12.0)) * (((common.vehicleInfo.agc / 12.0) * (-data(1, 0) - data(1, 1)) - ((common.vehicleInfo.wheelbase - common.vehicleInfo.agc) / 12.0) * (-data(1, 2) - data(1, 3))) / front_CF_2)
                    End If

                    ' Row 0 is the lowered input and row 1 the raised one, so this gives (|K at
                    ' minus half step| - |K at plus half step|) divided by the step. This order is
                    ' the reverse of the lateral cases.
                    Dim result As Double = (Math.Abs(K_s_1) - Math.Abs(K_s_2)) / delta_input

                    GenerateName(result)

                    Return result


                ' Uses the same lowered and raised rows as static margin, but takes lateral and
                ' longitudinal forces from every tire. Unlike the other cases, no tire is required
                ' for this wheel before the loop.
                Case Gains_PeratoGraph.CalculationType.YawMoment

                    Dim func As TA_Tire.TireCalculation

                    Dim fz(1) As Double
                    Dim camber(1) As Double
                    Dim slip_angle(1) As Double
                    Dim slip_ratio As Double
                    Dim global_mu As Double
                    Dim delta_input As Double = Double.PositiveInfinity

                    Dim idx As Integer = Position
                    fz(0) = state.load(idx) : fz(1) = fz(0)
                    camber(0) = state.camber(idx) : camber(1) = camber(0)
                    slip_angle(0) = state.slipAngle(idx) : slip_angle(1) = slip_angle(0)
                    slip_ratio = state.slipRatio(idx)
                    global_mu = _parent.CommonDataObject.GlobalMu(idx)

                    ' do we have to adjust the gain value?
                    If idx = CInt(Position) Then
                        ' yes... adjust the gain value
                        Select Case IncrementType
                            Case VariableType.CamberAngle
                                camber(0) -= _parent.CommonDataObject.optimizationData.gain.camberAngle / 2.0
                                camber(1) += _parent.CommonDataObject.optimizationData.gain.camberAngle / 2.0
                                delta_input = _parent.CommonDataObject.optimizationData.gain.camberAngle

                            Case VariableType.VerticalLoad
                                fz(0) -= _parent.CommonDataObject.optimizationData.gain.verticalLoad / 2.0
                                fz(1) += _parent.CommonDataObject.optimizationData.gain.verticalLoad / 2.0
                                delta_input = _parent.CommonDataObject.optimizationData.gain.verticalLoad

                            Case VariableType.SlipAngle
                                slip_angle(0) -= _parent.CommonDataObject.optimizationData.gain.slipAngle / 2.0
                                slip_angle(1) += _parent.CommonDataObject.optimizationData.gain.slipAngle / 2.0
                                delta_input = _parent.CommonDataObject.optimizationData.gain.slipAngle
                        End Select
                    End If

                    ' cyle thru each of the points
                    Dim common As CommonData = _parent.CommonDataObject
                    Dim data_long(1, 3) As Double
                    Dim data_lat(1, 3) As Double
                    Dim t As TA_Tire
                    Dim _delta_fz_ As Double
                    For i = 0 To 1
                        For j = 0 To 3
                            t = _parent.CommonDataObject.GetTire(j)
                            _delta_fz_ = 10.0
                            ' A missing tire is skipped, leaving its entries at the array default
                            ' of 0.
                            If t Is Nothing Then
                                Continue For
                            End If
                            func = t.GetTireCalculationFunction(QUASATOR_YAxisType.Lateral)

                            If j = idx Then
                                ' this is the target point...  (which is constantly changing)
                                data_lat(i, j) = func(fz(i), slip_angle(i), state.slipRatio(j),
                                                      camber(i), state.speed, _delta_fz_, global_mu, Not Singletons.isPure)
                            Else
                                ' this is a frozen point
                                data_lat(i, j) = func(state.load(j), state.slipAngle(j), state.slipRatio(j),
                                                      state.camber(j), state.speed, _delta_fz_, global_mu, Not Singletons.isPure)

                            End If
                            func = t.GetTireCalculationFunction(QUASATOR_YAxisType.Longitudinal)

                            If j = idx Then
                                ' this is the target point...  (which is constantly changing)
                                data_long(i, j) = func(fz(i), slip_angle(i), state.slipRatio(j),
                                                       camber(i), state.speed, _delta_fz_, global_mu, Not Singletons.isPure)
                            Else
                                ' this is a frozen point
                                data_long(i, j) = func(state.load(j), state.slipAngle(j), state.slipRatio(j),
                                                      state.camber(j), state.speed, _delta_fz_, global_mu, Not Singletons.isPure)

                            End If
                        Next
                    Next

                    For i = 0 To 1
                        For j = 0 To 3
                            Is_Infin_NaN(data_lat(i, j), Nothing, 0.0#)
                            Is_Infin_NaN(data_long(i, j), Nothing, 0.0#)
                        Next
                    Next

                    ' Moment in ft-lbs: front lateral force times agc, minus rear lateral force
                    ' times (wheelbase - agc), both divided by 12. Add LF+LR longitudinal force
                    ' minus RF+RR longitudinal force, times half the rear track (divided by 24).
                    ' Example: agc 48 and wheelbase 120 with 1000 lbs front and 800 lbs rear
                    ' lateral force give 4000 - 4800 = -800 before the longitudinal terms.
                    Dim CmzLeft As Double = (data_lat(0, 0) + data_lat(0, 1)) * common.vehicleInfo.agc / 12.0 -
                        (data_lat(0, 2) + data_lat(0, 3)) * (common.vehicleInfo.wheelbase - common.vehicleInfo.agc) / 12.0 +
                        (data_long(0, 0) + data_long(0, 2)) * common.vehicleInfo.rearTrack / 24.0 -
                        (data_long(0, 1) + data_long(0, 3)) * common.vehicleInfo.rearTrack / 24.0
                    ' The same moment, built from row 1, the raised input.
                    Dim CmzRight As Double = (data_lat(1, 0) + data_lat(1, 1)) * common.vehicleInfo.agc / 12.0 -
                        (data_lat(1, 2) + data_lat(1, 3)) * (common.vehicleInfo.wheelbase - common.vehicleInfo.agc) / 12.0 +
                        (data_long(1, 0) + data_long(1, 2)) * common.vehicleInfo.rearTrack / 24.0 -
                        (data_long(1, 1) + data_long(1, 3)) * common.vehicleInfo.rearTrack / 24.0

                    ' As in static margin, this is the lowered-row magnitude minus the raised-row
                    ' magnitude, divided by the step.
                    Dim result As Double = (Math.Abs(CmzLeft) - Math.Abs(CmzRight)) / delta_input

                    GenerateName(result)

                    Return result


                ' Any other axis value falls through, and the function returns 0.
                Case Else

            End Select
        Catch ex As Exception
            ' Errors are reported and swallowed; the function then ends with its default of 0,
            ' which Value caches as the result.
            ShowError("Gains_PeratoPoint.CalculateValue", ex)
        End Try

    End Function

    ''' <summary>
    ''' Position and IncrementType are set through their properties so the initial name is built,
    ''' and the point starts out dirty.
    ''' </summary>
    Public Sub New(ByVal parent As Gains_PeratoGraph, ByVal position As PositionType, ByVal increment As VariableType)
        Me.Parent = parent
        Me.Position = position
        Me.IncrementType = increment
    End Sub

End Class
