' Fills a printable vehicle-summary panel from the shared common object: the current state's
' per-tire inputs, the values the tire-model functions return for them, front and rear totals, and
' vehicle-level figures built from wheelbase, agc, rear track and weight. UpdateDisplay does all
' of the reading, computing and writing in one pass over tires 0–3, where tires 0 and 1 form the
' front pair and tires 2 and 3 the rear pair. The radio-button handlers set the pure/combined and
' local/SAE flags on common and on any registered TireGraph, then either raise common's
' DataChanged or call UpdateDisplay directly. The four vehicle text boxes write their values into
' common.vehicleInfo. UpdateDisplay sets the shared suspendUpdating flag while it runs, and those
' text-box handlers check it to skip raising DataChanged. CustomPrintDraw prints only the checked
' mode buttons.
Partial Public Class LateralOpt_SummaryPanel_wide : Inherits QUASATOR_PrintableControl


#Region "Common Data Updating"

    ''' <summary>
    ''' Rebuilds every label from common.GetCurrentState and common.GetTire(i). Each tire function
    ''' is called with the same argument order: load, slip angle, slip ratio and camber for tire i,
    ''' then speed, deltaFz, the tire's GlobalMu and the combined flag. An early Return leaves
    ''' labels that have already been written with their new text and the rest with their old text.
    ''' </summary>
    Public Sub UpdateDisplay()
        ' With no common object, nothing is written and suspendUpdating is left unchanged.
        If (common Is Nothing) Then Return

        ' The text-box ValueChanged handlers check this flag, so edits made while the panel
        ' refreshes do not raise DataChanged.
        suspendUpdating = True

        Dim current As StateVariables_Double = common.GetCurrentState
        ' Both early exits clear the flag before returning, so later user edits still raise
        ' DataChanged.
        If (current Is Nothing) Then suspendUpdating = False : Return

        updateTireDisplay()

        Dim Value As Double, displayPattern As String = ""
        Dim i As Integer, o As Integer = 0
        Dim currentTire As TA_Tire
        Dim tireCalcFunc As TA_Tire.TireCalculation

        Dim totalLat As Double
        Dim totalRL As Double
        Dim totalLong As Double
        Dim totalRR As Double
        Dim totalFz As Double
        Dim totalRz As Double

        ' Outer loop over tires 0–3. The inner loop fills one label per entry of variableType, and
        ' the label's column index o matches the entry's position in that array.
        For i = 0 To 3
            For o = 0 To variableType.Length - 1
                Select Case variableType(o)
                    Case QUASATOR_RangeType.VerticalLoad
                        Value = current.load(i)
                        displayPattern = " Lbs"
                    Case QUASATOR_RangeType.SlipAngle
                        Value = current.slipAngle(i)
                        displayPattern = " (Deg)"
                    Case QUASATOR_RangeType.SlipRatio
                        Value = current.slipRatio(i)
                        displayPattern = " (%)"
                    Case QUASATOR_RangeType.Camber
                        Value = current.camber(i)
                        displayPattern = " (Deg)"
                End Select

                ' Is_Infin_NaN is not called on these input values, so NaN is tested for here
                ' directly.
                If (Double.IsNaN(Value)) Then
                    variableDisplay(i)(o).Text = "NaN"
                Else
                    variableDisplay(i)(o).Text = Value.ToString("0.00")
                    ' For tires 0 and 2 only, column 2 is negated after formatting. The text is
                    ' parsed back with CDbl and written with plain ToString, so 1.50 becomes
                    ' "-1.5", without the two-decimal pattern.
                    If ((i = 0) And (o = 2)) Then
                        Dim shownCamber As Double = CDbl(variableDisplay(i)(o).Text)
                        shownCamber = shownCamber * -1
                        variableDisplay(i)(o).Text = shownCamber.ToString
                    End If
                    If ((i = 2) And (o = 2)) Then
                        Dim shownCamber As Double = CDbl(variableDisplay(i)(o).Text)
                        shownCamber = shownCamber * -1
                        variableDisplay(i)(o).Text = shownCamber.ToString
                    End If
                End If
            Next

            ' A missing tire ends the refresh here, after its input columns have been written but
            ' before any calculated column or total.
            Dim mu As Double = common.GlobalMu(i)
            currentTire = common.GetTire(i)
            If currentTire Is Nothing Then suspendUpdating = False : Return
            For o = 0 To calculationType.Length - 1

                ' In local mode, the cornering-stiffness column uses the CorneringLocal function
                ' instead. Both SpringRate branches ask for the same function.
                If (calculationType(o) = QUASATOR_YAxisType.SpringRate) Then
                    If rbut_Local.Checked Then
                        tireCalcFunc = currentTire.GetTireCalculationFunction(QUASATOR_YAxisType.SpringRate)
                    Else
                        tireCalcFunc = currentTire.GetTireCalculationFunction(calculationType(o))
                    End If
                ElseIf (calculationType(o) = QUASATOR_YAxisType.CorneringStiffness) Then
                    If rbut_Local.Checked Then
                        tireCalcFunc = currentTire.GetTireCalculationFunction(QUASATOR_YAxisType.CorneringLocal)
                    Else
                        tireCalcFunc = currentTire.GetTireCalculationFunction(calculationType(o))
                    End If
                Else
                    tireCalcFunc = currentTire.GetTireCalculationFunction(calculationType(o))
                End If

                Value = tireCalcFunc(current.load(i), current.slipAngle(i), current.slipRatio(i), current.camber(i), current.speed, deltaFz, mu, combined)

                Is_Infin_NaN(Value)

                ' Negation is keyed on the column type, so it applies in both local and SAE mode.
                If (calculationType(o) = QUASATOR_YAxisType.CorneringStiffness) Then
                    Value = -Value
                End If

                If (Double.IsNaN(Value)) Then
                    calculationDisplay(i)(o).Text = "NaN"
                Else
                    calculationDisplay(i)(o).Text = Value.ToString("0.00")
                End If

                ' Tires 2 and 3 add to the rear sums and tires 0 and 1 to the front sums. totalRL
                ' and totalRR hold the rear lateral and longitudinal sums, while totalFz and
                ' totalRz hold the front and rear cornering-stiffness sums. The value added is the
                ' one just shown, including the stiffness negation.
                Select Case calculationType(o)
                    Case QUASATOR_YAxisType.Lateral
                        If (i > 1) Then
                            totalRL += Value
                        Else
                            totalLat += Value
                        End If

                    Case QUASATOR_YAxisType.Longitudinal
                        If (i > 1) Then
                            totalRR += Value
                        Else
                            totalLong += Value
                        End If

                    Case QUASATOR_YAxisType.CorneringStiffness
                        If (i > 1) Then
                            totalRz += Value
                        Else
                            totalFz += Value
                        End If
                End Select
            Next
        Next

        ' Rows are tires 0–3. Columns 0, 1 and 2 hold the Aligning, Overturning and LoadedRadius
        ' results.
        Dim aligning_overturning_LR(3, 2) As Double

        For i = 0 To 3
            Dim mu As Double = common.GlobalMu(i)
            currentTire = common.GetTire(i)
            tireCalcFunc = currentTire.GetTireCalculationFunction(QUASATOR_YAxisType.Aligning)
            aligning_overturning_LR(i, 0) = tireCalcFunc(current.load(i), current.slipAngle(i), current.slipRatio(i), current.camber(i), current.speed, deltaFz, mu, combined)
            tireCalcFunc = currentTire.GetTireCalculationFunction(QUASATOR_YAxisType.Overturning)
            aligning_overturning_LR(i, 1) = tireCalcFunc(current.load(i), current.slipAngle(i), current.slipRatio(i), current.camber(i), current.speed, deltaFz, mu, combined)
            tireCalcFunc = currentTire.GetTireCalculationFunction(QUASATOR_YAxisType.LoadedRadius)
            aligning_overturning_LR(i, 2) = tireCalcFunc(current.load(i), current.slipAngle(i), current.slipRatio(i), current.camber(i), current.speed, deltaFz, mu, combined)

            Is_Infin_NaN(aligning_overturning_LR(i, 0))
            Is_Infin_NaN(aligning_overturning_LR(i, 1))
            Is_Infin_NaN(aligning_overturning_LR(i, 2))
        Next

        ATdisplay1.Text = aligning_overturning_LR(0, 0).ToString("0.00")
        OMdisplay1.Text = aligning_overturning_LR(0, 1).ToString("0.00")
        LRdisplay1.Text = aligning_overturning_LR(0, 2).ToString("0.00")

        ATdisplay2.Text = aligning_overturning_LR(1, 0).ToString("0.00")
        OMdisplay2.Text = aligning_overturning_LR(1, 1).ToString("0.00")
        LRdisplay2.Text = aligning_overturning_LR(1, 2).ToString("0.00")

        ATdisplay3.Text = aligning_overturning_LR(2, 0).ToString("0.00")
        OMdisplay3.Text = aligning_overturning_LR(2, 1).ToString("0.00")
        LRdisplay3.Text = aligning_overturning_LR(2, 2).ToString("0.00")

        ATdisplay4.Text = aligning_overturning_LR(3, 0).ToString("0.00")
        OMdisplay4.Text = aligning_overturning_LR(3, 1).ToString("0.00")
        LRdisplay4.Text = aligning_overturning_LR(3, 2).ToString("0.00")

        FrontTotal_Fy.Text = totalLat.ToString("0.00")
        FrontTotal_Fx.Text = totalLong.ToString("0.00")
        FrontTotal_CS.Text = totalFz.ToString("0.00")

        RearTotal_Fy.Text = totalRL.ToString("0.00")
        RearTotal_Fx.Text = totalRR.ToString("0.00")
        RearTotal_CS.Text = totalRz.ToString("0.00")

        ' Front share of the summed cornering stiffness. For example, totalFz = 300 and totalRz =
        ' 200 give 60.00% front and 40.00% rear. If both sums are 0, 0/0 gives NaN before
        ' Is_Infin_NaN.
        Value = (totalFz / (totalFz + totalRz)) * 100
        Is_Infin_NaN(Value)
        FrontTotalCSPercent.Text = Value.ToString("0.00") & "%"
        RearTotalCSPercent.Text = (100 - Value).ToString("0.00") & "%"

        ' Same split for lateral force: totalLat = 800 and totalRL = 200 give 80.00% front and
        ' 20.00% rear.
        Value = (totalLat / (totalLat + totalRL)) * 100
        Is_Infin_NaN(Value)
        FrontTotalFL.Text = Value.ToString("0.00") & "%"
        RearTotalRL.Text = (100 - Value).ToString("0.00") & "%"

        LocationLabel.Text = "Location: " & current.turnLocationName

        ' Default vehicle values when none are set, as in LateralOpt_SummaryPanel
        If common.vehicleInfo.agc = 0 Then common.vehicleInfo.agc = 52
        If common.vehicleInfo.rearTrack = 0 Then common.vehicleInfo.rearTrack = 65
        If common.vehicleInfo.vehicleWeight = 0 Then common.vehicleInfo.vehicleWeight = 3600
        If common.vehicleInfo.wheelbase = 0 Then common.vehicleInfo.wheelbase = 110
        ' The handlers are detached while the boxes are filled from vehicleInfo, so setting Text
        ' cannot write back into vehicleInfo or raise DataChanged. They are reattached straight
        ' afterwards.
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

        ' Each of these per-tire arrays is indexed 0–3. Total_SAD and SA_USAGE_SUM hold one front
        ' entry (index 0) and one rear entry (index 1).
        Dim lfrF(3) As Double
        Dim latF(3) As Double
        Dim longF(3) As Double
        Dim lfrZ(3) As Double
        Dim optimumFactor(3) As Double
        Dim optimumCamber(3) As Double
        Dim optimumSlipAngle(3) As Double
        Dim slipAngleUsage(3) As Double
        Dim Total_SAD(1) As Double
        Dim SA_USAGE_SUM(1) As Double
        Dim totalSASUSAGE(3) As Double

        For i = 0 To 3

            currentTire = common.GetTire(i)
            Dim mu As Double = common.GlobalMu(i)

            ' A missing tire leaves zeros in lfrF, latF and longF, and leaves the other arrays at
            ' their default of 0.
            If currentTire Is Nothing Then
                lfrF(i) = 0
                latF(i) = 0
                longF(i) = 0
            Else
                tireCalcFunc = currentTire.GetTireCalculationFunction(QUASATOR_YAxisType.CorneringLocal)
                Value = tireCalcFunc(current.load(i), current.slipAngle(i), current.slipRatio(i), current.camber(i), current.speed, deltaFz, mu, combined)
                Is_Infin_NaN(Value)
                ' Multiplying by 57.29577951308232, which is 180/π, scales a per-radian
                ' CorneringLocal value to per-degree. lfrF is used only in the weight-transfer
                ' block further down.
                lfrF(i) = 57.29577951308232 * Value

                tireCalcFunc = currentTire.GetTireCalculationFunction(QUASATOR_YAxisType.Longitudinal)
                longF(i) = tireCalcFunc(current.load(i), current.slipAngle(i), current.slipRatio(i), current.camber(i), current.speed, deltaFz, mu, combined)
                Is_Infin_NaN(longF(i))
                tireCalcFunc = currentTire.GetTireCalculationFunction(QUASATOR_YAxisType.Lateral)
                latF(i) = tireCalcFunc(current.load(i), current.slipAngle(i), current.slipRatio(i), current.camber(i), current.speed, deltaFz, mu, combined)
                If (i = 0) Then
                    latF(i) = tireCalcFunc(current.load(i), current.slipAngle(i), current.slipRatio(i), current.camber(i), current.speed, deltaFz, mu, combined)
                End If
                Is_Infin_NaN(latF(i))

                ' CType throws InvalidCastException unless the tire is an QUASATOR_Tire. This call
                ' passes 0 for speed and deltaFz, and takes combined from the radio button.
                optimumFactor(i) = CType(currentTire, QUASATOR_Tire_Model.QUASATOR_Tire).DFy_DCam(current.load(i), current.slipAngle(i), current.slipRatio(i), current.camber(i), 0, 0, mu, Me.rbut_Combined.Checked)
                Is_Infin_NaN(optimumFactor(i))

                ' LateralUsage comes from GetOptimumFunction, not GetTireCalculationFunction, and
                ' is shown with a % suffix.
                tireCalcFunc = currentTire.GetOptimumFunction(QUASATOR_YAxisExtended.LateralUsage)
                slipAngleUsage(i) = tireCalcFunc(current.load(i), current.slipAngle(i), current.slipRatio(i), current.camber(i), current.speed, deltaFz, mu, combined)
                Is_Infin_NaN(slipAngleUsage(i))

                Value = CType(currentTire, QUASATOR_Tire_Model.QUASATOR_Tire).Max_Lateral(current.load(i), current.slipAngle(i), current.slipRatio(i), current.camber(i), mu)
                Is_Infin_NaN(Value)

                ' The lateral reserve is the lateral force minus Max_Lateral at the same inputs.
                ' It feeds the LFR labels, the front and rear reserve sums, and ZM.
                lfrZ(i) = latF(i) - Value

                Is_Infin_NaN(slipAngleUsage(i))
                Is_Infin_NaN(lfrZ(i))

                tireCalcFunc = currentTire.GetOptimumFunction(QUASATOR_YAxisExtended.OptimumCamber)
                ' The camber search bounds are set to ±15 on the tire object itself before the
                ' optimum-camber function is called, and they stay set on that tire afterwards.
                CType(currentTire, QUASATOR_Tire_Model.QUASATOR_Tire).OptCamberMin = -15.0
                CType(currentTire, QUASATOR_Tire_Model.QUASATOR_Tire).OptCamberMax = 15.0
                ' Tires 0 and 2 are negated, the same tires whose column-2 input was negated for
                ' display above.
                If ((i = 0) Or (i = 2)) Then
                    optimumCamber(i) = -tireCalcFunc(current.load(i), current.slipAngle(i), current.slipRatio(i), current.camber(i), current.speed, deltaFz, mu, combined)
                Else
                    optimumCamber(i) = tireCalcFunc(current.load(i), current.slipAngle(i), current.slipRatio(i), current.camber(i), current.speed, deltaFz, mu, combined)
                End If
                Is_Infin_NaN(optimumCamber(i))

                tireCalcFunc = currentTire.GetOptimumFunction(QUASATOR_YAxisExtended.OptimumSlipAngle)
                optimumSlipAngle(i) = tireCalcFunc(current.load(i), current.slipAngle(i), current.slipRatio(i), current.camber(i), current.speed, deltaFz, mu, combined)
                Is_Infin_NaN(optimumSlipAngle(i))
                ' Slip angle as a percentage of the optimum slip angle. For example, 3 against an
                ' optimum of 6 gives 50. An optimum of 0 gives infinity or NaN before Is_Infin_NaN
                ' is called on the whole array.
                totalSASUSAGE(i) = (current.slipAngle(i) / optimumSlipAngle(i)) * 100
            End If

        Next
        Is_Infin_NaN(totalSASUSAGE)

        ' Double.Parse uses the current culture, so it reads back the ToString text written just
        ' above.
        Dim agc As Double = Double.Parse(txt_agc.Text)
        Dim wheelbase As Double = Double.Parse(txt_wheelbase.Text)
        'COMPUTE UG
        Dim UG As Double = (((current.slipAngle(0) + current.slipAngle(1)) / 2) - ((current.slipAngle(2) + current.slipAngle(3)) / 2)) / current.lateralAcceleration

        ' UG is the average front slip angle minus the average rear slip angle, divided by
        ' lateralAcceleration, then negated. For example, front angles 4 and 2 and rear angles 2
        ' and 1 give 3 − 1.5 = 1.5. With a lateral acceleration of 1.5 that gives 1, shown as
        ' -1.00.
        UG = -1 * UG

        Is_Infin_NaN(UG)

        'COMPUTE ZM
        Dim ZM As Double = (lfrZ(2) + lfrZ(3)) * (wheelbase - agc) - (lfrZ(0) + lfrZ(1)) * agc
        ZM = ZM / 12

        UndersteerCoeff.Text = UG.ToString("0.00")
        YawMomentReserve.Text = ZM.ToString("0.00")
        ' Left-minus-right difference of the slip-usage percentages within each axle pair: tire 0
        ' minus tire 1 at the front, and tire 2 minus tire 3 at the rear.
        SA_USAGE_SUM(0) = ((current.slipAngle(0) / optimumSlipAngle(0)) * 100) - ((current.slipAngle(1) / optimumSlipAngle(1)) * 100)
        SA_USAGE_SUM(1) = ((current.slipAngle(2) / optimumSlipAngle(2)) * 100) - ((current.slipAngle(3) / optimumSlipAngle(3)) * 100)
        Is_Infin_NaN(SA_USAGE_SUM)
        Total_SAD(0) = current.slipAngle(0) - current.slipAngle(1)
        Total_SAD(1) = current.slipAngle(2) - current.slipAngle(3)
        FrontSADelta.Text = Total_SAD(0).ToString("0.00")
        RearTotalSAD.Text = Total_SAD(1).ToString("0.00")
        FrontPerSASat.Text = SA_USAGE_SUM(0).ToString("0.00") & "%"
        RearPerSASat.Text = SA_USAGE_SUM(1).ToString("0.00") & "%"

        CTDisplay1.Text = optimumFactor(0).ToString("0.00")
        CTDisplay2.Text = optimumFactor(1).ToString("0.00")
        CTDisplay3.Text = optimumFactor(2).ToString("0.00")
        CTDisplay4.Text = optimumFactor(3).ToString("0.00")

        LUDisplay1.Text = slipAngleUsage(0).ToString("0.00") & "%"
        LUDisplay2.Text = slipAngleUsage(1).ToString("0.00") & "%"
        LUDisplay3.Text = slipAngleUsage(2).ToString("0.00") & "%"
        LUDisplay4.Text = slipAngleUsage(3).ToString("0.00") & "%"


        LFRDisplay1.Text = lfrZ(0).ToString("0.00")
        LFRDisplay2.Text = lfrZ(1).ToString("0.00")
        LFRDisplay3.Text = lfrZ(2).ToString("0.00")
        LFRDisplay4.Text = lfrZ(3).ToString("0.00")

        OSADisplay1.Text = optimumSlipAngle(0).ToString("0.00")
        OSADisplay2.Text = optimumSlipAngle(1).ToString("0.00")
        OSADisplay3.Text = optimumSlipAngle(2).ToString("0.00")
        OSADisplay4.Text = optimumSlipAngle(3).ToString("0.00")

        OCADisplay1.Text = optimumCamber(0).ToString("0.00")
        OCADisplay2.Text = optimumCamber(1).ToString("0.00")
        OCADisplay3.Text = optimumCamber(2).ToString("0.00")
        OCADisplay4.Text = optimumCamber(3).ToString("0.00")

        SASDisplay1.Text = totalSASUSAGE(0).ToString("0.00") & "%"
        SASDisplay2.Text = totalSASUSAGE(1).ToString("0.00") & "%"
        SASDisplay3.Text = totalSASUSAGE(2).ToString("0.00") & "%"
        SASDisplay4.Text = totalSASUSAGE(3).ToString("0.00") & "%"

        ' Axle reserves are plain sums of the per-tire lfrZ values shown in the LFR labels.
        FrontLatReserve.Text = (lfrZ(0) + lfrZ(1)).ToString("0.00")
        RearTotalLR.Text = (lfrZ(2) + lfrZ(3)).ToString("0.00")

        'Declaration tobe used in the stability factor, weight transfer
        Dim i_tire As Integer

        Dim B As Double = 0
        Dim A As Double
        Dim C As Double
        Dim D As Double
        Dim G As Double
        Dim K As Double

        'Weight transfer calculation
        B = -lfrF(0) - lfrF(1) - lfrF(2) - lfrF(3)
        ' B is the negated sum of all four lfrF values, and A is the front pair's sum. D scales
        ' the front sum by agc/12. C combines the front term at agc/12 with the rear term at
        ' (wheelbase − agc)/12. These read common.vehicleInfo directly and not the parsed text
        ' boxes.
        A = -1 * (-lfrF(0) - lfrF(1))
        D = -1 * (common.vehicleInfo.agc / 12) * (-lfrF(0) - lfrF(1))
        C = ((common.vehicleInfo.agc / 12) * (-lfrF(0) - lfrF(1))) - ((((common.vehicleInfo.wheelbase - common.vehicleInfo.agc) / 12) * (-lfrF(2) - lfrF(3))))

        ' G is −C / B divided by wheelbase/12. When every lfrF is 0, for example when all tires
        ' are missing, B is 0 and Double division yields NaN or infinity here.
        G = -1 / (common.vehicleInfo.wheelbase / 12) * (((common.vehicleInfo.agc / 12) * (-lfrF(0) - lfrF(1)) - (((common.vehicleInfo.wheelbase - common.vehicleInfo.agc) / 12) * (-lfrF(2) - lfrF(3)))) / B)
        ' K is vehicleWeight / 32.174 / (wheelbase/12), times C / (−B), divided by (D − C·A / B).
        ' K is formatted to 3 decimals and G to 4 decimals.
        K = common.vehicleInfo.vehicleWeight / 32.174 / (common.vehicleInfo.wheelbase / 12) * (C / (-1 * B) / (D - (C / B * A)))
        '|||||||||||||STABILITY FACTOR||||||||||||||||||||||||||||||||||||||||||||||||'
        Dim YawMoment_Sum As Double = ((latF(0) + latF(1)) * common.vehicleInfo.agc / 12) - ((latF(2) + latF(3)) * (common.vehicleInfo.wheelbase - common.vehicleInfo.agc) / 12) + ((longF(0) + longF(2)) * common.vehicleInfo.rearTrack / 24) - ((longF(1) + longF(3)) * common.vehicleInfo.rearTrack / 24)
        StabilityFactor.Text = dFormat(K, 3)
        SteerResponse.Text = dFormat(G, 4)

        ' The yaw-moment sum is front lateral force times agc/12, minus rear lateral force times
        ' (wheelbase − agc)/12. To that it adds tires 0 and 2's longitudinal force times
        ' rearTrack/24 and subtracts tires 1 and 3's, where rearTrack/24 is half the track divided
        ' by 12.
        YawMoment.Text = FormatString(YawMoment_Sum)

        Dim DFy_DFz(4) As Double

        ' The array has five slots, but only indices 0–3 are filled and shown.
        For i_tire = 0 To 3
            Try
                currentTire = common.GetTire(i_tire)
                Dim mu22 As Double = common.GlobalMu(i_tire)

                tireCalcFunc = currentTire.GetTireCalculationFunction(QUASATOR_YAxisType.Lateral)

                Dim tfo As Double = tireCalcFunc(current.load(i_tire) - 10, current.slipAngle(i_tire), current.slipRatio(i_tire), current.camber(i_tire), current.speed, deltaFz, mu22, combined)
                Dim tff As Double = tireCalcFunc(current.load(i_tire) + 10, current.slipAngle(i_tire), current.slipRatio(i_tire), current.camber(i_tire), current.speed, deltaFz, mu22, combined)

                Is_Infin_NaN(tfo)
                Is_Infin_NaN(tff)

                ' A central difference over a 20-unit load step. Lateral force at load − 10 of 500
                ' and at load + 10 of 520 gives |−20 / 20| = 1.00.
                DFy_DFz(i_tire) = Math.Abs((tfo - tff) / 20)
            Catch ex As Exception
                ' Any exception for one tire, such as a missing tire, shows 0 for that tire and
                ' does not stop the other tires.
                DFy_DFz(i_tire) = 0
            End Try
        Next
        DfyDfz1.Text = DFy_DFz(0).ToString("0.00")
        DfyDfz2.Text = DFy_DFz(1).ToString("0.00")
        DfyDfz3.Text = DFy_DFz(2).ToString("0.00")
        DfyDfz4.Text = DFy_DFz(3).ToString("0.00")

        ' The flag is cleared only on this path and the two early returns above. An exception
        ' thrown earlier in the method would leave it set.
        suspendUpdating = False
    End Sub

    ''' <summary>
    ''' The signature takes a CommonData sender, which is ignored. Every call does a full refresh.
    ''' </summary>
    Public Sub UpdateHandler(ByVal sender As CommonData)
        UpdateDisplay()

    End Sub

    ''' <summary>
    ''' The graph list is created on first use. Graphs registered here have their combined flag
    ''' pushed to them and are redrawn by the mode handlers.
    ''' </summary>
    Public Sub AddControlledGraph(ByVal graph As TireGraph)
        If controlledGraphs Is Nothing Then controlledGraphs = New ArrayList
        ' ArrayList.Contains compares with Equals, so the same graph is never listed twice.
        If controlledGraphs.Contains(graph) Then Return
        controlledGraphs.Add(graph)
    End Sub

    ''' <summary>
    ''' Pure and combined are kept as opposites by hand. Setting rbut_Combined here runs its handler
    ''' first, which refreshes the graphs and the display. After that, this handler raises
    ''' DataChanged.
    ''' </summary>
    Private Sub rbut_Pure_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbut_Pure.CheckedChanged
        rbut_Combined.Checked = Not rbut_Pure.Checked
        combined = rbut_Combined.Checked

        isPure = rbut_Pure.Checked
        If Not common Is Nothing Then
            common.isPure = isPure
            common.RaiseDataChanged()
        End If
    End Sub

    Private Sub rbut_Combined_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbut_Combined.CheckedChanged
        combined = rbut_Combined.Checked
        ' Setting rbut_Pure to the opposite state triggers its handler only when the value
        ' actually changes. When it does, that handler writes back the same combined value, so the
        ' two handlers do not loop.
        rbut_Pure.Checked = Not rbut_Combined.Checked
        If Not controlledGraphs Is Nothing Then
            For Each graph As TireGraph In controlledGraphs
                graph.combined = combined
                graph.RaiseRedrawGraphEvent()
            Next
        End If
        If Not common Is Nothing Then common.isPure = Not combined
        UpdateDisplay()
    End Sub

    ''' <summary>
    ''' Graphs are redrawn with the unchanged combined flag. common.isLocal is then updated and
    ''' DataChanged raised before the panel refreshes itself. Without common, only the graphs and
    ''' the display are refreshed.
    ''' </summary>
    Private Sub rbut_Local_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbut_Local.CheckedChanged
        If Not controlledGraphs Is Nothing Then
            For Each graph As TireGraph In controlledGraphs
                graph.combined = combined
                graph.RaiseRedrawGraphEvent()
            Next
        End If
        If Not common Is Nothing Then
            common.isLocal = rbut_Local.Checked
            isLocal = common.isLocal
            common.RaiseDataChanged()
        End If
        UpdateDisplay()
    End Sub

    ''' <summary>
    ''' Mirror of the local handler: common.isLocal becomes the opposite of the SAE button's state.
    ''' </summary>
    Private Sub rbut_SAE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbut_SAE.CheckedChanged
        If Not controlledGraphs Is Nothing Then
            For Each graph As TireGraph In controlledGraphs
                graph.combined = combined
                graph.RaiseRedrawGraphEvent()
            Next
        End If
        If Not common Is Nothing Then
            common.isLocal = Not rbut_SAE.Checked
            isLocal = common.isLocal
            common.RaiseDataChanged()
        End If
        UpdateDisplay()
    End Sub

    ''' <summary>
    ''' When printing, each of the four mode radio buttons is drawn as its caption text only, and
    ''' only if it is checked. Every other control is drawn by the base class.
    ''' </summary>
    Protected Overrides Function CustomPrintDraw(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal c As System.Windows.Forms.Control) As Boolean
        If (c Is rbut_Combined Or c Is rbut_Pure Or c Is rbut_Local Or c Is rbut_SAE) Then
            If CType(c, RadioButton).Checked Then g.DrawString(c.Text, c.Font, Brushes.Black, bounds.X, bounds.Y)
            ' True is returned for these buttons even when nothing was drawn.
            Return True
        End If

        Return MyBase.CustomPrintDraw(g, bounds, c)
    End Function

    ''' <summary>
    ''' vehicleInfo is updated even while suspendUpdating is set. Only the DataChanged event is
    ''' skipped then. The same pattern repeats in the three handlers below.
    ''' </summary>
    Private Sub txt_vehicleWeight_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_vehicleWeight.ValueChanged
        If Not common Is Nothing Then
            common.vehicleInfo.vehicleWeight = CDbl(CType(sender, QUASATOR_FilteredTextBox).Value)
            If suspendUpdating Then Return
            common.RaiseDataChanged()
        End If
    End Sub

    Private Sub txt_rearTrack_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_rearTrack.ValueChanged
        If Not common Is Nothing Then
            common.vehicleInfo.rearTrack = CDbl(CType(sender, QUASATOR_FilteredTextBox).Value)
            If suspendUpdating Then Return
            common.RaiseDataChanged()
        End If
    End Sub

    Private Sub txt_wheelbase_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_wheelbase.ValueChanged
        If Not common Is Nothing Then
            common.vehicleInfo.wheelbase = CDbl(CType(sender, QUASATOR_FilteredTextBox).Value)
            If suspendUpdating Then Return
            common.RaiseDataChanged()
        End If
    End Sub

    Private Sub txt_agc_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_agc.ValueChanged
        If Not common Is Nothing Then
            common.vehicleInfo.agc = CDbl(CType(sender, QUASATOR_FilteredTextBox).Value)
            If suspendUpdating Then Return
            common.RaiseDataChanged()
        End If
    End Sub

#End Region

End Class
