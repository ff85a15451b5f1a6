''' <summary>
''' Each x point gets its own copy of the source line with the swept variable fixed to that x. The y
''' value is the x (the tested inflation) of that copy's best-scoring point.
''' </summary>
Public Class PressureOptimizationLine
    Inherits TireLine

    ''' <summary>
    ''' The line being optimised; it is reused unchanged as the centre sweep point, while the other
    ''' points use clones of it.
    ''' </summary>
    Private sourceLine As TireLine
    ''' <summary>
    ''' One line per x point, parallel to xpts; CalculateYPoints reads it by index, so GetXPoints
    ''' must have filled it first.
    ''' </summary>
    Private calculationLines As TireLine()
    Private xpts As Double()

    ''' <summary>
    ''' Takes the tire, state and appearance of source, whose copies are swept, and belongs to graph.
    ''' </summary>
    Public Sub New(graph As PressureOptimizationGraph, source As TireLine)
        MyBase.New(source)
        parentGraph = graph
        sourceLine = source
    End Sub


    ''' <summary>
    ''' Builds 2 × NumDeltaPoints + 1 evenly spaced x values centred on the state's current value of
    ''' the swept variable, and sets up a matching calculation line for each. The work is redone
    ''' only when the line is dirty or nothing is cached; otherwise the cached array is returned.
    ''' With no state for stateSource it returns Nothing.
    ''' </summary>
    Public Overrides Function GetXPoints() As Double()
        Dim centerx As Double = 0.0
        Dim g As PressureOptimizationGraph = parentGraph
        Dim dstate As StateVariables_Double = parentGraph.CommonDataObject.GetState(stateSource)
        If dstate Is Nothing Then Return Nothing

        If Me.IsDirty() Or calculationLines Is Nothing Or xpts Is Nothing Then
            Select Case parentGraph.XAxisType
                Case QUASATOR_XAxisType.CamberAngle
                    ' Outside tire mode, tires 0 and 2 use the negated camber, so their x axis
                    ' runs in the opposite sign; the clones below negate again when they fix the
                    ' camber.
                    If Not Singletons.inTireMode Then
                        If tireIndex = 0 Or tireIndex = 2 Then  'front then rear is assumed
                            centerx = -dstate.camber(camberIndex)
                        Else
                            centerx = dstate.camber(camberIndex)
                        End If
                    Else
                        centerx = dstate.camber(camberIndex)
                    End If

                Case QUASATOR_XAxisType.Inflation
                    ' For Inflation and LongitudinalForce only an error is logged, centerx stays
                    ' 0, and the clones get no fixed value, so every sweep point keeps the source
                    ' line's own settings.
                    Dim errstr As String = "cannot plot Optimimum Inflation vs. Inflation"
                    Call Util.AppendErrorLog(errstr)
                Case QUASATOR_XAxisType.SlipAngle
                    centerx = dstate.slipAngle(slipAngleIndex)

                Case QUASATOR_XAxisType.SlipRatio
                    centerx = dstate.slipRatio(slipRatioIndex)

                Case QUASATOR_XAxisType.VerticalLoad
                    centerx = dstate.load(loadIndex)

                Case QUASATOR_XAxisType.LongitudinalForce
                    Dim errstr As String = "cannot plot Optimimum Inflation vs. Longitudinal Force"
                    Call Util.AppendErrorLog(errstr)
            End Select

            ' Example: NumDeltaPoints 2, DeltaRange 300 and a load of 4000 give 5 points, a step
            ' of 150 and x values 3700, 3850, 4000, 4150 and 4300.
            Dim ptsPerLine As Integer = g.NumDeltaPoints * 2 + 1
            ReDim xpts(0 To ptsPerLine - 1)
            Dim xstep As Double = g.DeltaRange / g.NumDeltaPoints
            Dim currx As Double = centerx - g.DeltaRange

            For i As Integer = 0 To ptsPerLine - 1
                xpts(i) = currx
                currx += xstep
            Next

            ' Index NumDeltaPoints is the centre, whose x equals the state value, so the source
            ' line itself serves there instead of a clone with a fixed value.
            If calculationLines Is Nothing OrElse Not calculationLines.Length = ptsPerLine Then
                ReDim calculationLines(0 To ptsPerLine - 1)
                For i As Integer = 0 To ptsPerLine - 1
                    If i = g.NumDeltaPoints Then
                        calculationLines(i) = sourceLine
                    Else

                        calculationLines(i) = CType(sourceLine.Clone(), TireLine)
                        Select Case parentGraph.XAxisType
                            Case QUASATOR_XAxisType.CamberAngle

                                If (tireIndex = 0 Or tireIndex = 2) And Not Singletons.inTireMode Then  'front then rear is assumed
                                    calculationLines(i).FixedCamber = -xpts(i)

                                Else
                                    calculationLines(i).FixedCamber = xpts(i)

                                End If

                            Case QUASATOR_XAxisType.Inflation
                                Dim errstr As String = "cannot plot Optimimum Inflation vs. Inflation"
                                Call Util.AppendErrorLog(errstr)
                            Case QUASATOR_XAxisType.SlipAngle
                                calculationLines(i).FixedAngle = xpts(i)

                            Case QUASATOR_XAxisType.SlipRatio
                                calculationLines(i).FixedRatio = xpts(i)

                            Case QUASATOR_XAxisType.VerticalLoad
                                calculationLines(i).FixedLoad = xpts(i)

                            Case QUASATOR_XAxisType.LongitudinalForce
                                Dim errstr As String = "cannot plot Optimimum Inflation vs. Longitudinal Force"
                                Call Util.AppendErrorLog(errstr)

                        End Select

                    End If

                Next
            Else
                ' When the array already has the right size, every non-centre entry is still
                ' replaced by a fresh clone, so changes to the source line reach all sweep points.
                For i As Integer = 0 To ptsPerLine - 1
                    If i <> g.NumDeltaPoints Then
                        calculationLines(i) = CType(sourceLine.Clone(), TireLine)

                        Select Case parentGraph.XAxisType
                            Case QUASATOR_XAxisType.CamberAngle

                                If (tireIndex = 0 Or tireIndex = 2) And Not Singletons.inTireMode Then  'front then rear is assumed
                                    calculationLines(i).FixedCamber = -xpts(i)

                                Else
                                    calculationLines(i).FixedCamber = xpts(i)

                                End If

                            Case QUASATOR_XAxisType.Inflation
                                Dim errstr As String = "cannot plot Optimimum Inflation vs. Inflation"
                                Call Util.AppendErrorLog(errstr)
                            Case QUASATOR_XAxisType.SlipAngle
                                calculationLines(i).FixedAngle = xpts(i)

                            Case QUASATOR_XAxisType.SlipRatio
                                calculationLines(i).FixedRatio = xpts(i)

                            Case QUASATOR_XAxisType.VerticalLoad
                                calculationLines(i).FixedLoad = xpts(i)

                            Case QUASATOR_XAxisType.LongitudinalForce
                                Dim errstr As String = "cannot plot Optimimum Inflation vs. Longitudinal Force"
                                Call Util.AppendErrorLog(errstr)

                        End Select
                    End If

                Next


            End If
        End If

        Return xpts
    End Function


    ''' <summary>
    ''' Folds the sweep settings, this tire's GlobalMu and each calculation line's dirty flag into
    ''' the base hash as text, then hashes the string, so a change to any of them gives a different
    ''' value unless the string hashes collide.
    ''' </summary>
    Public Overrides Function GetHash() As Integer
        Dim basehash As Integer = MyBase.GetHash()
        Dim currhash As String = basehash.ToString()
        Dim g As PressureOptimizationGraph = parentGraph
        currhash += g.DeltaRange & ","
        currhash += g.NumDeltaPoints & ","
        currhash += parentGraph.CommonDataObject.GlobalMu(tireIndex) & ","

        If Not calculationLines Is Nothing Then
            For i As Integer = 0 To calculationLines.Length - 1
                currhash += calculationLines(i).IsDirty() & ","
            Next
        End If

        Return (currhash.GetHashCode())

    End Function

    ''' <summary>
    ''' Returns 1 for zero as well as for positive values, so a point at x = 0 keeps its score's
    ''' sign.
    ''' </summary>
    Private Shared Function signFunc(x As Double) As Integer
        If x >= 0 Then Return 1
        Return -1
    End Function

    ''' <summary>
    ''' For each sweep point, scores every point of its calculation line as y × sign(x) × coef and
    ''' keeps the x of the first highest score. ydata(i) stays 0 when that line returns no points.
    ''' xdata is used only for its length, which must not exceed the number of calculation lines.
    ''' </summary>
    Public Overrides Function CalculateYPoints(xdata() As Double) As Double()
        Dim ydata(0 To xdata.Length - 1) As Double
        Dim pts() As PointDouble
        Dim coef As Integer = 1
        ' With the OptimimumInflationPressure y axis that the graph constructors set, no case
        ' matches and coef stays 1.
        Select Case parentGraph.YAxisType
            Case QUASATOR_YAxisType.Lateral
                coef = -1
            Case QUASATOR_YAxisType.Longitudinal
                coef = 1
            Case QUASATOR_YAxisType.Aligning
                coef = 1
        End Select

        For i As Integer = 0 To ydata.Length - 1
            pts = calculationLines(i).GetPoints()
            If Not pts Is Nothing Then
                ' Multiplying by the sign of x lets a negative force at a negative x count as a
                ' gain, so both sides of a symmetric curve score alike; for example, points (-2,
                ' -800) and (2, 750) score 800 and 750, so -2 wins.
                Dim baseval As Double = pts(0).y * signFunc(pts(0).x) * coef
                Dim tempval As Double
                Dim bestx As Double = pts(0).x
                For j As Integer = 0 To pts.Length - 1
                    tempval = pts(j).y * signFunc(pts(j).x) * coef
                    ' The strict comparison keeps the earliest x when scores tie.
                    If tempval > baseval Then
                        baseval = tempval
                        bestx = pts(j).x
                    End If
                Next
                ydata(i) = bestx

            End If
        Next

        Return ydata
    End Function

End Class
