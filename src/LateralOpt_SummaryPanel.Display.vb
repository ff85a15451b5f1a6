' Fills a printable panel with a per-wheel tire summary for the current vehicle state held by a
' CommonData object, and redraws it whenever that object raises its data-changed event. Assigning
' CommonDataObject moves the event subscription and triggers UpdateDisplay. UpdateDisplay reads
' the current state, runs each wheel's tire calculation functions, and writes per-wheel values,
' front and rear totals, and vehicle figures such as understeer, yaw moment, steer response and
' stability factor into labels. SetupLists must run before the first UpdateDisplay, because it
' binds the label grids that the update indexes by wheel (0 and 1 front, 2 and 3 rear) and by
' column. The pure/combined and local radio buttons store their mode on the panel, on CommonData
' and on Singletons, push it to registered TireGraph objects and redraw.
Imports QUASATOR_Tire_Model

Partial Public Class LateralOpt_SummaryPanel
    Inherits QUASATOR_PrintableControl

    ''' <summary>
    ''' Getting returns the backing field. Setting always calls UpdateDisplay; with Nothing that
    ''' call returns at once and no handler is attached.
    ''' </summary>
    Public Property CommonDataObject() As CommonData
        Get
            Return common
        End Get
        Set(ByVal value As CommonData)
            ' The handler on the previous object is removed before the new one is attached, so
            ' each event runs UpdateDisplay once.
            If common IsNot Nothing Then
                RemoveHandler common.events.DataChangedEvent, AddressOf UpdateHandler
            End If
            common = value
            ' The redraw comes before subscribing, so the panel shows the new object's state even
            ' if that object never raises a change.
            UpdateDisplay()
            If common IsNot Nothing Then
                AddHandler common.events.DataChangedEvent, AddressOf UpdateHandler
            End If
        End Set
    End Property

    ''' <summary>
    ''' Jagged grid of input labels: the row is the wheel index 0 to 3 and the column matches
    ''' variableType. The declared size gives five rows, but SetupLists fills and UpdateDisplay
    ''' reads only rows 0 to 3.
    ''' </summary>
    Dim variableDisplay(4)() As Label
    ''' <summary>
    ''' Column order (load, slip angle, camber, slip ratio) must match the columns SetupLists fills
    ''' in variableDisplay. UpdateDisplay picks the value by this type and writes it to the label at
    ''' the same index.
    ''' </summary>
    Dim variableType() As QUASATOR_RangeType = {QUASATOR_RangeType.VerticalLoad, QUASATOR_RangeType.SlipAngle, QUASATOR_RangeType.Camber, QUASATOR_RangeType.SlipRatio}
    Dim calculationDisplay(4)() As Label
    ''' <summary>
    ''' Column order (Fy, Fx, cornering stiffness, spring rate) must match the columns SetupLists
    ''' fills in calculationDisplay.
    ''' </summary>
    Dim calculationType() As QUASATOR_YAxisType = {QUASATOR_YAxisType.Lateral, QUASATOR_YAxisType.Longitudinal, QUASATOR_YAxisType.CorneringStiffness, QUASATOR_YAxisType.SpringRate}
    ''' <summary>
    ''' Pure/combined flag passed to the tire functions. It starts False and follows rbut_Combined
    ''' after that button changes.
    ''' </summary>
    Dim combined As Boolean = False
    ''' <summary>
    ''' Passed as the deltaFz argument to the tire calculations in UpdateDisplay.
    ''' </summary>
    Dim deltaFz As Double = 10.0
    ''' <summary>
    ''' True while UpdateDisplay runs. It is reset on the early return when there is no current
    ''' state and again at the normal end.
    ''' </summary>
    Dim suspendUpdating As Boolean = False
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' With no data object, nothing is subscribed, and the panel shows only the zeros from
        ' SetupLists until CommonDataObject is set.
        common = Nothing
        SetupLists()
    End Sub
    Public Sub New(ByVal cdata As CommonData)
        MyBase.new()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        SetupLists()
        ' SetupLists has to come before this assignment, because the setter calls UpdateDisplay,
        ' which writes through the label grids.
        CommonDataObject = cdata
    End Sub
    ''' <summary>
    ''' Grows the panel by four times sizeIncrease and shifts or stretches children by multiples of
    ''' it, choosing the rule from each control's Text, type and Tag. With sizeIncrease 10, the
    ''' panel gains 40 pixels, an ordinary control moves 30 right and gains 10 in width, and a
    ''' PictureBox moves 25.
    ''' </summary>
    Public Sub resizeMyself(ByVal sizeIncrease As Integer)
        Me.Size = New Size(Me.Size.Width + (sizeIncrease * 4), Me.Size.Height)

        For Each c As Control In Me.Controls
            ' Controls titled Type or Calc Type, and their children, are left untouched.
            If c.Text <> "Type" And c.Text <> "Calc Type" Then
                ' Controls whose title contains Left, the totals groups, Chassis Inputs, Responses
                ' and picture boxes are handled by the branches below instead of this
                ' move-and-stretch rule.
                If c.Text.IndexOf("Left") = -1 And c.Text <> "Front Totals" And c.Text <> "Rear Totals" And c.Text <> "Chassis Inputs" And c.Text <> "Responses" And Not (TypeOf c Is PictureBox) Then
                    c.Location = New Point(c.Location.X + (sizeIncrease * 3), c.Location.Y)
                    c.Size = New Size(c.Width + sizeIncrease, c.Height)
                ElseIf TypeOf c Is PictureBox Then
                    ' The Double product is rounded when converted to the Integer coordinate, so
                    ' with an odd sizeIncrease a half-pixel position goes to the even neighbour.
                    c.Location = New Point(c.Location.X + (sizeIncrease * 2.5), c.Location.Y)
                ElseIf c.Text = "Responses" Then
                    c.Location = New Point(c.Location.X + (2 * sizeIncrease), c.Location.Y)
                    c.Size = New Size(c.Width + (sizeIncrease * 2), c.Height)
                Else
                    ' Left groups, the totals groups and Chassis Inputs stay in place and widen by
                    ' twice sizeIncrease.
                    c.Size = New Size(c.Width + (sizeIncrease * 2), c.Height)
                End If

                ' The totals groups already took the twice-width step above, so they widen by four
                ' times sizeIncrease in all; with sizeIncrease 10 that is 40.
                If c.Text = "Front Totals" Or c.Text = "Rear Totals" Then
                    c.Size = New Size(c.Width + (sizeIncrease * 2), c.Height)
                End If
                If TypeOf c Is GroupBox Then
                    For Each c2 As Control In c.Controls
                        ' Children tagged leftlabel keep their width here; every other child of a
                        ' group widens by sizeIncrease.
                        If c2.Tag IsNot "leftlabel" Then
                            c2.Size = New Size(c2.Width + sizeIncrease, c2.Height)
                        End If
                        If TypeOf c2 Is Label Or TypeOf c2 Is QUASATOR_FilteredTextBox Then
                            ' White or window-colored labels and text boxes inside the left,
                            ' totals and Chassis Inputs groups shift right by sizeIncrease. Those
                            ' tagged right shift by twice that.
                            If (c2.BackColor.ToString = Color.White.ToString Or c2.BackColor.ToString = SystemColors.Window.ToString) And (c.Text.IndexOf("Left") <> -1 Or c.Text = "Front Totals" Or c.Text = "Rear Totals" Or c.Text = "Chassis Inputs") Then
                                If c2.Tag Is "right" Then
                                    c2.Location = New Point(c2.Location.X + (sizeIncrease * 2), c2.Location.Y)
                                Else
                                    c2.Location = New Point(c2.Location.X + (sizeIncrease), c2.Location.Y)
                                End If

                            End If
                            ' Children tagged farright move a further three times sizeIncrease, in
                            ' any group.
                            If c2.Tag Is "farright" Then
                                c2.Location = New Point(c2.Location.X + (sizeIncrease * 3), c2.Location.Y)
                            End If
                            ' In Responses, children not tagged leftlabel shift by sizeIncrease.
                            ' Children tagged leftlabel, which skipped the first widening, widen
                            ' by it here instead.
                            If c.Text = "Responses" And c2.Tag IsNot "leftlabel" Then
                                c2.Location = New Point(c2.Location.X + sizeIncrease, c2.Location.Y)
                            ElseIf c.Text = "Responses" And c2.Tag Is "leftlabel" Then
                                c2.Size = New Size(c2.Width + sizeIncrease, c2.Height)
                            End If
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Binds the designer's labels into the two grids by wheel and column and sets each calculation
    ''' label to 0. The column order must stay in step with calculationType and variableType, and
    ''' each row is allocated before it is filled.
    ''' </summary>
    Private Sub SetupLists()
        Dim count As Integer
        For count = 0 To 3
            ' Each row gets five slots, of which columns 0 to 3 are filled.
            ReDim calculationDisplay(count)(4)
        Next
        calculationDisplay(0)(0) = FyDisplay1
        calculationDisplay(0)(1) = FxDisplay1
        calculationDisplay(0)(2) = CSDisplay1
        calculationDisplay(0)(3) = SRdisplay1
        calculationDisplay(1)(0) = FyDisplay2
        calculationDisplay(1)(1) = FxDisplay2
        calculationDisplay(1)(2) = CSDisplay2
        calculationDisplay(1)(3) = SRdisplay2
        calculationDisplay(2)(0) = FyDisplay3
        calculationDisplay(2)(1) = FxDisplay3
        calculationDisplay(2)(2) = CSDisplay3
        calculationDisplay(2)(3) = SRdisplay3
        calculationDisplay(3)(0) = FyDisplay4
        calculationDisplay(3)(1) = FxDisplay4
        calculationDisplay(3)(2) = CSDisplay4
        calculationDisplay(3)(3) = SRdisplay4
        For count = 0 To 3
            Dim count2 As Integer
            For count2 = 0 To 3
                calculationDisplay(count)(count2).Text = "0"
            Next
        Next
        ' and those are all of the calculation displays.

        ' Now we need to setup the existing states for the variable labels
        ' that exist on this panel to display variables.
        For count = 0 To 3
            ' Four slots per row, one for each variable column.
            ReDim variableDisplay(count)(3)
        Next
        variableDisplay(0)(0) = VLDisplay1
        variableDisplay(0)(1) = SADisplay1
        variableDisplay(0)(2) = CamDisplay1
        variableDisplay(0)(3) = SlipRDisplay1
        variableDisplay(1)(0) = VLDisplay2
        variableDisplay(1)(1) = SADisplay2
        variableDisplay(1)(2) = CamDisplay2
        variableDisplay(1)(3) = SlipRDisplay2
        variableDisplay(2)(0) = VLDisplay3
        variableDisplay(2)(1) = SADisplay3
        variableDisplay(2)(2) = CamDisplay3
        variableDisplay(2)(3) = SlipRDisplay3
        variableDisplay(3)(0) = VLDisplay4
        variableDisplay(3)(1) = SADisplay4
        variableDisplay(3)(2) = CamDisplay4
        variableDisplay(3)(3) = SlipRDisplay4

    End Sub
    ''' <summary>
    ''' Formats with up to two decimals and drops trailing zeros: 12.5 gives 12.5 and 3.0 gives 3.
    ''' NaN is returned as the fixed text NaN.
    ''' </summary>
    Private Function FormatString(v As Double) As String
        If [Double].IsNaN(v) Then
            Return "NaN"
        Else
            Return (v.ToString("0.##"))
        End If
    End Function

    ''' <summary>
    ''' Recomputes every figure on the panel from common's current state in three passes over wheels
    ''' 0 to 3. The first pass fills the inputs, tire outputs and axle totals. The second fills the
    ''' per-wheel reserve, usage and optimum values that feed the vehicle figures. The third fills
    ''' the load sensitivity of lateral force.
    ''' </summary>
    Public Sub UpdateDisplay()

        If common Is Nothing Then Return
        suspendUpdating = True
        Dim cs As StateVariables_Double = common.GetCurrentState
        If cs Is Nothing Then suspendUpdating = False : Return

        Dim tempValue As Double
        Dim tempTire As TA_Tire
        Dim tireCalc As TA_Tire.TireCalculation
        Dim fyTotal_Front As Double
        Dim fyTotal_Rear As Double
        Dim fxTotal_Front As Double
        Dim fxTotal_Rear As Double
        Dim csTotal_Front As Double
        Dim csTotal_Rear As Double
        Dim measureText As String = ""

        ' Lets get started filling in the variables        
        Dim j As Integer
        Dim i As Integer

        For j = 0 To 3
            For i = 0 To variableType.Length - 1
                ' Get the variableType that we need
                Select Case variableType(i)
                    Case QUASATOR_RangeType.VerticalLoad
                        tempValue = cs.load(j)
                        measureText = " Lbs"
                    Case QUASATOR_RangeType.SlipAngle
                        tempValue = cs.slipAngle(j)
                        measureText = " (Deg)"
                    Case QUASATOR_RangeType.SlipRatio
                        tempValue = cs.slipRatio(j)
                        measureText = " (%)"
                    Case QUASATOR_RangeType.Camber
                        tempValue = cs.camber(j)
                        measureText = " (Deg)"
                End Select
                If [Double].IsNaN(tempValue) Then
                    variableDisplay(j)(i).Text = "NaN"
                Else

                    variableDisplay(j)(i).Text = tempValue.ToString("0.00")
                    ' Camber for wheels 0 and 2 is shown with its sign flipped. The rounded text
                    ' is parsed back, so the shown value is the negated two-decimal figure; for
                    ' example, 1.234 shows as -1.23.
                    If j = 0 And i = 2 Then
                        Dim shownCamber As Double = CDbl(variableDisplay(j)(i).Text)
                        shownCamber *= -1
                        variableDisplay(j)(i).Text = shownCamber.ToString("0.00")
                    End If
                    If j = 2 And i = 2 Then
                        Dim shownCamber As Double = CDbl(variableDisplay(j)(i).Text)
                        shownCamber *= -1
                        variableDisplay(j)(i).Text = shownCamber.ToString("0.00")
                    End If

                    ' Load is shown as a whole number. The # format turns 1234.56 into 1235 and
                    ' writes nothing at all for 0.
                    If i = 0 Then variableDisplay(j)(i).Text = Double.Parse(variableDisplay(j)(i).Text).ToString("#")
                End If
            Next

            ' Each wheel's friction value from common goes into every tire function for that
            ' wheel. A wheel without a tire keeps the earlier text in its calculation labels and
            ' adds nothing to the totals.
            Dim gMu = common.GlobalMu(j)
            tempTire = common.GetTire(j)
            If tempTire IsNot Nothing Then
                Dim k As Integer
                For k = 0 To calculationType.Length - 1
                    ' Set the tireCalc variable
                    If calculationType(k) = QUASATOR_YAxisType.SpringRate Then
                        If Me.rbut_Local.Checked = True Then
                            tireCalc = tempTire.GetTireCalculationFunction(QUASATOR_YAxisType.SpringRate)
                        Else
                            tireCalc = tempTire.GetTireCalculationFunction(calculationType(k))
                        End If
                    ElseIf calculationType(k) = QUASATOR_YAxisType.CorneringStiffness Then
                        If Me.rbut_Local.Checked = True Then
                            tireCalc = tempTire.GetTireCalculationFunction(QUASATOR_YAxisType.CorneringLocal)
                        Else
                            tireCalc = tempTire.GetTireCalculationFunction(calculationType(k))
                        End If
                    Else
                        tireCalc = tempTire.GetTireCalculationFunction(calculationType(k))
                    End If
                    Dim counterj As Integer = j
                    If counterj > 3 Then
                        Exit For
                    End If
                    ' Every tire function takes the wheel's load, slip angle, slip ratio and
                    ' camber, plus vehicle speed, deltaFz, friction and the combined flag.
                    tempValue = tireCalc(cs.load(counterj), cs.slipAngle(counterj), _
                                         cs.slipRatio(counterj), cs.camber(counterj), cs.speed, deltaFz, gMu, combined)
                    Util.Is_Infin_NaN(tempValue, Nothing, 0)

                    If calculationType(k) = QUASATOR_YAxisType.CorneringStiffness Then ' needs to be negative.
                        ' The negated value is both shown and summed into the cornering stiffness
                        ' totals.
                        tempValue = -tempValue
                    End If
                    If [Double].IsNaN(tempValue) Then
                        calculationDisplay(counterj)(k).Text = "NaN"
                    Else

                        calculationDisplay(counterj)(k).Text = tempValue.ToString("0.00")
                    End If
                    ' Wheels 0 and 1 add to the front totals and wheels 2 and 3 to the rear.
                    ' Spring rate is shown but not totalled.
                    Select Case calculationType(k)
                        Case QUASATOR_YAxisType.Lateral
                            If counterj > 1 Then
                                fyTotal_Rear += tempValue
                            Else
                                fyTotal_Front += tempValue
                            End If
                        Case QUASATOR_YAxisType.Longitudinal
                            If counterj > 1 Then
                                fxTotal_Rear += tempValue
                            Else
                                fxTotal_Front += tempValue
                            End If

                        Case QUASATOR_YAxisType.CorneringStiffness
                            If counterj > 1 Then
                                csTotal_Rear += tempValue
                            Else
                                csTotal_Front += tempValue
                            End If

                    End Select
                Next
            End If
            ' Next loop if there is one; otherwise, we're done
        Next

        FrontTotal_Fy.Text = fyTotal_Front.ToString("0.00")
        FrontTotal_Fx.Text = fxTotal_Front.ToString("0.00")
        FrontTotal_CS.Text = csTotal_Front.ToString("0.00")
        RearTotal_Fy.Text = fyTotal_Rear.ToString("0.00")
        RearTotal_Fx.Text = fxTotal_Rear.ToString("0.00")
        RearTotal_CS.Text = csTotal_Rear.ToString("0.00")
        ' Front share of total cornering stiffness: front 300 and rear 200 give 300 / 500 * 100 =
        ' 60.00% front and 40.00% rear. If both totals are zero, the division is 0 / 0, which is
        ' NaN.
        tempValue = csTotal_Front / (csTotal_Front + csTotal_Rear) * 100
        Util.Is_Infin_NaN(tempValue, Nothing, 0)
        FrontTotalCSPercent.Text = tempValue.ToString("0.00") & "%"
        RearTotalCSPercent.Text = (100 - tempValue).ToString("0.00") & "%"

        ' Same front/rear split, applied to lateral force.
        tempValue = fyTotal_Front / (fyTotal_Front + fyTotal_Rear) * 100
        Util.Is_Infin_NaN(tempValue, Nothing, 0)
        FrontTotalFL.Text = tempValue.ToString("0.00") & "%"
        RearTotalRL.Text = (100 - tempValue).ToString("0.00") & "%"
        LocationLabel1.Text = "Location: " & cs.turnLocationName

        ' Default vehicle values when none are set
        If common.vehicleInfo.agc = 0 Then common.vehicleInfo.agc = 52
        If common.vehicleInfo.rearTrack = 0 Then common.vehicleInfo.rearTrack = 65
        If common.vehicleInfo.vehicleWeight = 0 Then common.vehicleInfo.vehicleWeight = 3600
        If common.vehicleInfo.wheelbase = 0 Then common.vehicleInfo.wheelbase = 110
        ' The handlers are detached while the stored values are written into the boxes, so filling
        ' them does not run the ValueChanged handlers; they are attached again afterwards.
        RemoveHandler txt_agc.ValueChanged, AddressOf txt_agc_ValueChanged
        RemoveHandler txt_rearTrack.ValueChanged, AddressOf txt_rearTrack_ValueChanged
        RemoveHandler txt_vehicleWeight.ValueChanged, AddressOf txt_vehicleWeight_ValueChanged
        RemoveHandler txt_wheelbase.ValueChanged, AddressOf txt_wheelbase_ValueChanged
        txt_agc.Text = common.vehicleInfo.agc.ToString
        txt_rearTrack.Text = common.vehicleInfo.rearTrack.ToString
        txt_vehicleWeight.Text = common.vehicleInfo.vehicleWeight.ToString
        txt_wheelbase.Text = common.vehicleInfo.wheelbase.ToString
        AddHandler txt_agc.ValueChanged, AddressOf txt_agc_ValueChanged
        AddHandler txt_rearTrack.ValueChanged, AddressOf txt_rearTrack_ValueChanged
        AddHandler txt_vehicleWeight.ValueChanged, AddressOf txt_vehicleWeight_ValueChanged
        AddHandler txt_wheelbase.ValueChanged, AddressOf txt_wheelbase_ValueChanged


        ' At this point we have the forces (well dammit we probably don't have the forces)
        ' Fy for each tire.  We still need other important variables though.
        ' Cornerng Stiffness --> Already computed but stored in the csTotals... perhaps
        ' we should make a local variable (size 4 array)
        '
        ' Lateral Acc --> In state
        ' Vehicle Speed --> in State
        ' Wheelbase of Vehicle --> Not in state perhaps in Chamber
        ' of COmmonData but really should be in the tire... simply compute it
        ' from the optimum Slip ANgle Distance.
        ' Aerodynamic Center to COG --> Not in state
        ' Understeer Coeff Already Calculated
        ' Yaw Moment Reserve --> can be derived
        ' Steer Response --> can be derived
        ' Front Suspension Adjustability --> Requires three lines of compare
        ' locations --> Can put togoether but BAH !
        ' Lateral Force Balance (good candidate for FX Wheel and FY Wheels
        ' Optimum slip Angle for each tire.
        ' Lateral Frc Reserve
        ' Slip Angle Sat.
        '
        Dim tempValues() As Double = New Double(4) {}
        ' Per-wheel arrays for the second pass. Entries for a wheel without a tire stay 0, and the
        ' vehicle figures below use those zeros.
        Dim FZWheels() As Double = New Double(4) {}
        Dim FXWheels() As Double = New Double(4) {}
        Dim FYWheels() As Double = New Double(4) {}
        Dim yawM As Double = 0
        Dim CamberThrust() As Double = New Double(4) {}
        Dim LateralUsage() As Double = New Double(4) {}
        Dim LFR() As Double = New Double(4) {}
        Dim OptimumSlipAng() As Double = New Double(4) {}
        Dim OptCamber() As Double = New Double(4) {}
        Dim SAD() As Double = New Double(1) {}
        Dim SASP() As Double = New Double(1) {}
        Dim DfyDfzMinus() As Double = New Double(4) {}
        Dim DfyDfzPlus() As Double = New Double(4) {}
        Dim SATP() As Double = New Double(4) {}
        ' Grabs the variables
        For j = 0 To 3

            ' Get the variableType that we need
            ' Set the tireCalc variable

            tempTire = common.GetTire(j)
            Dim tempMu = common.GlobalMu(j)

            If tempTire Is Nothing Then
                ' then we have no vehicle then the
                ' tempValues = array should already be set to zeros.  add a stub in.
                tempValues(j) = 0
                FXWheels(j) = 0
                FYWheels(j) = 0
            Else
                ' Local cornering stiffness, converted to degrees below, feeds the steer response
                ' and stability factor.
                tireCalc = tempTire.GetTireCalculationFunction(QUASATOR_YAxisType.CorneringLocal)
                Dim counterJ As Integer = j


                If counterJ > 3 Then
                    Exit For
                End If
                tempValue = tireCalc(cs.load(counterJ), cs.slipAngle(counterJ), _
                                     cs.slipRatio(counterJ), cs.camber(counterJ), cs.speed, deltaFz, tempMu, combined)
                ' Conversion from rad to Degress -- not necessary for application
                Util.Is_Infin_NaN(tempValue, Nothing, 0)
                tempValues(counterJ) = 57.29577951308232 * tempValue
                tireCalc = tempTire.GetTireCalculationFunction(QUASATOR_YAxisType.Longitudinal)
                FXWheels(counterJ) = tireCalc(cs.load(counterJ), cs.slipAngle(counterJ), _
                                     cs.slipRatio(counterJ), cs.camber(counterJ), cs.speed, deltaFz, tempMu, combined)
                Util.Is_Infin_NaN(FXWheels(counterJ), Nothing, 0)
                tireCalc = tempTire.GetTireCalculationFunction(QUASATOR_YAxisType.Lateral)
                FYWheels(counterJ) = tireCalc(cs.load(counterJ), cs.slipAngle(counterJ), _
                                     cs.slipRatio(counterJ), cs.camber(counterJ), cs.speed, deltaFz, tempMu, combined)
                DfyDfzMinus(counterJ) = tireCalc(cs.load(counterJ) - 10, cs.slipAngle(counterJ), _
                                     cs.slipRatio(counterJ), cs.camber(counterJ), cs.speed, deltaFz, tempMu, combined)
                DfyDfzPlus(counterJ) = tireCalc(cs.load(counterJ) + 10, cs.slipAngle(counterJ), _
                                     cs.slipRatio(counterJ), cs.camber(counterJ), cs.speed, deltaFz, tempMu, combined)
                If counterJ = 0 Then
                    FYWheels(counterJ) = tireCalc(cs.load(counterJ), cs.slipAngle(counterJ), _
                                cs.slipRatio(counterJ), cs.camber(counterJ), cs.speed, deltaFz, tempMu, combined)
                End If
                Util.Is_Infin_NaN(FYWheels(counterJ), Nothing, 0)
                Util.Is_Infin_NaN(DfyDfzMinus(counterJ), Nothing, 0)
                Util.Is_Infin_NaN(DfyDfzPlus(counterJ), Nothing, 0)

                ' LATERAL FORCE BALANCE
                ' Computes the value of the Camber Thrust
                ' at this wheel... -- just uses one DFY/DCam
                ' calculation.
                If rbut_Combined.Checked = True Then
                    ' Camber thrust reads the Combined button directly and passes 0 for both speed
                    ' and deltaFz.
                    CamberThrust(counterJ) = CType(tempTire, QUASATOR_Tire).DFy_DCam(cs.load(counterJ), cs.slipAngle(counterJ), _
                                               cs.slipRatio(counterJ), cs.camber(counterJ), 0, 0, tempMu, True)
                Else

                    CamberThrust(counterJ) = CType(tempTire, QUASATOR_Tire).DFy_DCam(cs.load(counterJ), cs.slipAngle(counterJ), _
                                               cs.slipRatio(counterJ), cs.camber(counterJ), 0, 0, tempMu, False)
                End If


                ' LATERAL FORCE USAGE
                tireCalc = tempTire.GetOptimumFunction(QUASATOR_YAxisExtended.LateralUsage)
                Util.Is_Infin_NaN(CamberThrust(counterJ), Nothing, 0)
                tireCalc = tempTire.GetOptimumFunction(QUASATOR_YAxisExtended.LateralUsage)
                LateralUsage(counterJ) = tireCalc(cs.load(counterJ), cs.slipAngle(counterJ), cs.slipRatio(counterJ), _
                                        cs.camber(counterJ), cs.speed, deltaFz, tempMu, combined)
                Util.Is_Infin_NaN(LateralUsage(counterJ), Nothing, 0)

                ' LATERAL FORCE RESERVE
                ' WE ALREADY HAVE ALL OF THE VALUES EXCEPT THE OPTIMUM SLIP ANGLE...
                tempValue = CType(tempTire, QUASATOR_Tire).Max_Lateral(cs.load(counterJ), cs.slipAngle(counterJ), cs.slipRatio(counterJ), _
                cs.camber(counterJ), tempMu)
                Util.Is_Infin_NaN(tempValue, Nothing, 0)
                ' Reserve is the wheel's lateral force minus the tire's Max_Lateral at the same
                ' inputs; for example, 800 minus 950 gives -150.
                LFR(counterJ) = FYWheels(counterJ) - tempValue
                Util.Is_Infin_NaN(LFR(counterJ), Nothing, 0)


                ' BIG-ISH ONE -- STARTING OTHER VALUES NOT ALREADY COMPUTED
                ' ACTIVE SLIP ANGLE
                tireCalc = tempTire.GetOptimumFunction(QUASATOR_YAxisExtended.OptimumCamber)
                ' The optimum camber bounds are set on the tire on each pass, before the optimum
                ' function is called.
                CType(tempTire, QUASATOR_Tire).OptCamberMin = -11.0
                CType(tempTire, QUASATOR_Tire).OptCamberMax = 11.0
                ' Wheels 0 and 2 get the same sign flip applied to their displayed camber.
                If counterJ = 0 Or counterJ = 2 Then

                    OptCamber(counterJ) = -tireCalc(cs.load(counterJ), cs.slipAngle(counterJ), cs.slipRatio(counterJ), _
                                    cs.camber(counterJ), cs.speed, deltaFz, tempMu, combined)
                Else
                    OptCamber(counterJ) = +tireCalc(cs.load(counterJ), cs.slipAngle(counterJ), cs.slipRatio(counterJ), _
                        cs.camber(counterJ), cs.speed, deltaFz, tempMu, combined)
                End If

                ' The optimum slip angle feeds the saturation percentage. A slip angle of 3
                ' against an optimum of 6 gives 3 / 6 * 100 = 50%, and an optimum of 0 makes that
                ' a division by zero.
                tireCalc = tempTire.GetOptimumFunction(QUASATOR_YAxisExtended.OptimumSlipAngle)
                OptimumSlipAng(counterJ) = tireCalc(cs.load(counterJ), cs.slipAngle(counterJ), cs.slipRatio(counterJ), _
                        cs.camber(counterJ), cs.speed, deltaFz, tempMu, combined)


                ' OPTIMUM SLIP ANGLE
                Util.Is_Infin_NaN(OptCamber(counterJ), Nothing, 0)
                Util.Is_Infin_NaN(OptimumSlipAng(counterJ), Nothing, 0)



                ' SLIP ANGLE SATURATION
                SATP(counterJ) = cs.slipAngle(counterJ) / OptimumSlipAng(counterJ) * 100
                Util.Is_Infin_NaN(SATP(counterJ), Nothing, 0)

            End If


            ' Next loop if there is one; otherwise, we're done
        Next

        ' AHHH BUT WE ARE NOT DONE.  WE NOW HAVE TO COMPUTE ALL OF THE 
        ' OTHER VALUES THAT ARE INDIVIDUAL BELONGING TO THE VEHICLE AND
        ' NOT TO THE TIRE ... [[DAMMIT]] !!!!

        ' Understeer Coeff
        Dim understeerCoeffValue As Double
        Dim distCGCAE As Double
        Dim WheelBase As Double
        ' agc and wheelbase are parsed back from the boxes just filled from vehicleInfo, so they
        ' carry the stored values, including the defaults above.
        distCGCAE = Double.Parse(CType(Me.txt_agc, TextBox).Text)
        WheelBase = Double.Parse(CType(Me.txt_wheelbase, TextBox).Text)
        ' Front average slip angle minus rear average, divided by lateral acceleration, with the
        ' sign then flipped. Fronts 4 and 4 and rears 3 and 3 at 1.0 give (4 - 3) / 1 = 1, shown
        ' as -1.00. Zero lateral acceleration makes this a division by zero.
        understeerCoeffValue = ((cs.slipAngle(0) + cs.slipAngle(1)) / 2 - (cs.slipAngle(2) + cs.slipAngle(3)) / 2) / cs.lateralAcceleration
        understeerCoeffValue = -1 * understeerCoeffValue
        Util.Is_Infin_NaN(understeerCoeffValue, Nothing, 0)

        ' Yaw Moment Reserve
        yawM = ((LFR(2) + LFR(3)) * (WheelBase - distCGCAE) - (LFR(0) + LFR(1)) * (distCGCAE))
        ' Rear reserve is weighted by wheelbase minus agc and front reserve by agc. With wheelbase
        ' 110 and agc 52 the arms are 58 and 52, and dividing by 12 gives feet.
        yawM = yawM / 12 'inchToFeet

        ' Display All of the Calculated Fields
        UndersteerCoeff.Text = understeerCoeffValue.ToString("0.00")
        YawMomentReserve.Text = yawM.ToString("0.00")


        ' Difference in slip angle saturation between the two wheels of each axle; for example,
        ' 50% against 25% gives 25.00%.
        SASP(0) = cs.slipAngle(0) / OptimumSlipAng(0) * 100 - cs.slipAngle(1) / OptimumSlipAng(1) * 100
        SASP(1) = cs.slipAngle(2) / OptimumSlipAng(2) * 100 - cs.slipAngle(3) / OptimumSlipAng(3) * 100
        Util.Is_Infin_NaN(SASP, Nothing, 0)

        ' Slip angle difference across each axle, in the same units as the state.
        SAD(0) = cs.slipAngle(0) - cs.slipAngle(1)
        SAD(1) = cs.slipAngle(2) - cs.slipAngle(3)

        FrontSADelta.Text = SAD(0).ToString("0.00")
        RearTotalSAD.Text = SAD(1).ToString("0.00")


        FrontPerSASat.Text = SASP(0).ToString("0.00") & "%"
        RearPerSASat.Text = SASP(1).ToString("0.00") & "%"

        CTDisplay1.Text = CamberThrust(0).ToString("0.00")
        CTDisplay2.Text = CamberThrust(1).ToString("0.00")
        CTDisplay3.Text = CamberThrust(2).ToString("0.00")
        CTDisplay4.Text = CamberThrust(3).ToString("0.00")

        LUDisplay1.Text = LateralUsage(0).ToString("0.00") & "%"
        LUDisplay2.Text = LateralUsage(1).ToString("0.00") & "%"
        LUDisplay3.Text = LateralUsage(2).ToString("0.00") & "%"
        LUDisplay4.Text = LateralUsage(3).ToString("0.00") & "%"

        LFRDisplay1.Text = LFR(0).ToString("0.00")
        LFRDisplay2.Text = LFR(1).ToString("0.00")
        LFRDisplay3.Text = LFR(2).ToString("0.00")
        LFRDisplay4.Text = LFR(3).ToString("0.00")

        OSADisplay1.Text = OptimumSlipAng(0).ToString("0.00")
        OSADisplay2.Text = OptimumSlipAng(1).ToString("0.00")
        OSADisplay3.Text = OptimumSlipAng(2).ToString("0.00")
        OSADisplay4.Text = OptimumSlipAng(3).ToString("0.00")

        OCADisplay1.Text = OptCamber(0).ToString("0.00")
        OCADisplay2.Text = OptCamber(1).ToString("0.00")
        OCADisplay3.Text = OptCamber(2).ToString("0.00")
        OCADisplay4.Text = OptCamber(3).ToString("0.00")

        SASDisplay1.Text = SATP(0).ToString("0.00") & "%"
        SASDisplay2.Text = SATP(1).ToString("0.00") & "%"
        SASDisplay3.Text = SATP(2).ToString("0.00") & "%"
        SASDisplay4.Text = SATP(3).ToString("0.00") & "%"

        FrontLatReserve.Text = (LFR(0) + LFR(1)).ToString("0.00")
        RearTotalLR.Text = (LFR(2) + LFR(3)).ToString("0.00")

        Dim bracePtA As Double = 0
        Dim bracePtB As Double = 0
        Dim fxLocXWesh As Double = 0

        ' bracePtA is the negated sum of all four wheels' degree values. bracePtB is the sum for
        ' the front pair.
        bracePtA = -tempValues(0) - tempValues(1) - tempValues(2) - tempValues(3)
        bracePtB = -1 * (-tempValues(0) - tempValues(1))

        ' fxLocXWesh is that front sum multiplied by agc in feet.
        fxLocXWesh = -1 * (common.vehicleInfo.agc / 12) * (-tempValues(0) - tempValues(1))

        ' Final Value for first brace
        Dim bracePtA1 As Double = common.vehicleInfo.agc / 12 * (-tempValues(0) - tempValues(1)) - (common.vehicleInfo.wheelbase - common.vehicleInfo.agc) / 12 * (-tempValues(2) - tempValues(3))
        ' Steer response and stability factor use the per-degree values from the loop above, with
        ' wheelbase and agc divided by 12 to turn inches into feet. With no tires, every
        ' tempValues entry is 0, so bracePtA is 0 and these quotients, NaN or infinity, are shown
        ' as 0.
        Dim firstBrace As Double = -1 / (common.vehicleInfo.wheelbase / 12) * ((common.vehicleInfo.agc / 12 * (-tempValues(0) - tempValues(1)) - (common.vehicleInfo.wheelbase - common.vehicleInfo.agc) / 12 * (-tempValues(2) - tempValues(3))) / bracePtA)
        Dim secondBrace As Double = common.vehicleInfo.vehicleWeight / 32.174 / (common.vehicleInfo.wheelbase / 12) * (bracePtA1 / (-1 * bracePtA) / (fxLocXWesh - bracePtA1 / bracePtA * bracePtB))
        Util.Is_Infin_NaN(firstBrace, Nothing, 0)
        Util.Is_Infin_NaN(secondBrace, Nothing, 0)

        StabilityFactor.Text = Util.dFormat(secondBrace, 3, 0)
        SteerResponse.Text = firstBrace.ToString("0.00")
        ' Front lateral force times agc in feet, minus rear lateral force times wheelbase minus
        ' agc in feet. Then add longitudinal force on wheels 0 and 2 and subtract it on wheels 1
        ' and 3, each times rearTrack / 24, which is half of rearTrack / 12. With the defaults the
        ' arms are about 4.33, 4.83 and 2.71 feet.
        YawMoment.Text = FormatString((FYWheels(0) + FYWheels(1)) * common.vehicleInfo.agc / 12 - _
                                      (FYWheels(2) + FYWheels(3)) * (common.vehicleInfo.wheelbase - common.vehicleInfo.agc) / 12 + _
                                      (FXWheels(0) + FXWheels(2)) * common.vehicleInfo.rearTrack / 24 - (FXWheels(1) + FXWheels(3)) * common.vehicleInfo.rearTrack / 24)

        ' Now I have one last set of values to compute... ==> The
        ' Change of Lateral Force over Normal Force over a certain amount
        ' of Normal Force
        Dim tempDFX_DFZ As Double()
        tempDFX_DFZ = New Double(4) {}
        For j = 0 To 3
            ' Get the variableType that we need
            ' Set the tireCalc variable
            Try

                tempTire = common.GetTire(j)
                Dim tempMu = common.GlobalMu(j)
                ' For a wheel with no tire, requesting its function throws, and the Catch shows 0
                ' for that wheel.
                tireCalc = tempTire.GetTireCalculationFunction(QUASATOR_YAxisType.Lateral)
                Dim val1 As Double = tireCalc(cs.load(j) - 10, cs.slipAngle(j), cs.slipRatio(j), cs.camber(j), cs.speed, deltaFz, tempMu, combined)
                Dim val2 As Double = tireCalc(cs.load(j) + 10, cs.slipAngle(j), cs.slipRatio(j), cs.camber(j), cs.speed, deltaFz, tempMu, combined)

                Util.Is_Infin_NaN(val1, Nothing, 0)
                Util.Is_Infin_NaN(val2, Nothing, 0)
                ' The slope is |Fy at load - 10 minus Fy at load + 10| / 20; for example, 900 and
                ' 920 give 1.00.
                tempDFX_DFZ(j) = Math.Abs((val1 - val2) / 20)
            Catch ex As Exception
                tempDFX_DFZ(j) = 0
            End Try
        Next

        DfyDfz1.Text = tempDFX_DFZ(0).ToString("0.00")
        DfyDfz2.Text = tempDFX_DFZ(1).ToString("0.00")
        DfyDfz3.Text = tempDFX_DFZ(2).ToString("0.00")
        DfyDfz4.Text = tempDFX_DFZ(3).ToString("0.00")

        ' Cleared only at the normal end, after which the panel is repainted.
        suspendUpdating = False
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Matches the CommonData data-changed event, which passes the source object, and redraws the
    ''' whole panel.
    ''' </summary>
    Public Sub UpdateHandler(ByVal sender As CommonData)
        UpdateDisplay()
    End Sub

    ''' <summary>
    ''' Detaching stops common from calling back into a disposed panel.
    ''' </summary>
    Private Sub LateralOpt_SummaryPanel_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If common IsNot Nothing Then
            RemoveHandler common.events.DataChangedEvent, AddressOf UpdateHandler
        End If
    End Sub

    ''' <summary>
    ''' Creates the list on first use and skips a graph already in it, so each graph is redrawn once
    ''' per mode change.
    ''' </summary>
    Public Sub AddControlledGraph(graph As TireGraph)
        If controlledGraphs Is Nothing Then
            controlledGraphs = New ArrayList
        End If
        If controlledGraphs.Contains(graph) = False Then
            Me.controlledGraphs.Add(graph)
        End If
    End Sub

    Private Sub rbut_Pure_CheckedChanged(sender As Object, e As EventArgs) Handles rbut_Pure.CheckedChanged
    End Sub

    Private Sub rbut_Combined_CheckedChanged(sender As Object, e As EventArgs) Handles rbut_Combined.CheckedChanged
        ' Keeps the Pure button opposite to Combined. The mode is stored on the panel, Singletons
        ' and common before the change is raised and before the graphs redraw, so all of them see
        ' the new mode; the panel then redraws itself.
        Me.rbut_Pure.Checked = Not (Me.rbut_Combined.Checked)
        combined = Me.rbut_Combined.Checked
        Singletons.isPure = Not (combined)
        If common IsNot Nothing Then
            common.isPure = Not (combined)
            common.RaiseDataChanged()
        End If
        If Me.controlledGraphs IsNot Nothing Then
            For Each graph As TireGraph In controlledGraphs
                graph.combined = combined
                graph.RaiseRedrawGraphEvent()
            Next
        End If

        UpdateDisplay()
    End Sub

    Private Sub rbut_Local_CheckedChanged(sender As Object, e As EventArgs) Handles rbut_Local.CheckedChanged
        ' Graphs are redrawn with the current combined flag. The Local choice reaches
        ' common.isLocal and Singletons.isLocal before the change is raised, and UpdateDisplay
        ' reads the button directly.
        If Me.controlledGraphs IsNot Nothing Then
            For Each graph As TireGraph In controlledGraphs
                graph.combined = combined
                graph.RaiseRedrawGraphEvent()
            Next
        End If
        If common IsNot Nothing Then
            common.isLocal = Me.rbut_Local.Checked
            Singletons.isLocal = common.isLocal
            common.RaiseDataChanged()
        End If
        UpdateDisplay()
    End Sub
End Class
