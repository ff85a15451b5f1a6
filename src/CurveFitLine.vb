' Fits a least-squares polynomial to points taken from another tire line and draws it as a line of
' its own. CurveFit.Linest builds the normal equations from the chosen x/y pairs and solves them
' with GaussJ, a Gauss-Jordan elimination, leaving the coefficients in a 1-based array.
' CurveFitLine.CalculateYPoints gathers the enabled points of correspondingLine, fills pPoints and
' evaluates the polynomial at the x samples from GetXPoints, with signs set by the graph's Y axis
' type. GetLegendName prints the equation from pPoints, so it shows the last fit only after
' CalculateYPoints has run. DemoLine returns a fixed table of y = x^3/100 samples.
Option Explicit On
Imports System.Math

Public Class CurveFit

    ''' <summary>
    ''' Solves A·X = b in place by Gauss-Jordan elimination with full pivoting, using 1-based
    ''' indices 1..N (index 0 is never read). On success A holds its inverse, b its M solution
    ''' columns, and the result is False. True means failure: a pivot column chosen twice, a zero
    ''' pivot, or any runtime error caught by the handler, since the result is set to True before
    ''' anything else.
    ''' </summary>
    Private Function GaussJ(ByRef A As Double(,), ByVal N As Integer, ByRef b As Double(,), ByVal M As Integer) As Boolean
        Dim icol As Integer, irow As Integer, ldiag As Integer, lrow As Integer, k As Integer, l As Integer
        Dim bmax As Double, RecipDia As Double, savex As Double
        Dim ipiv(N) As Integer, indxr(N) As Integer, indxc(N) As Integer

        GaussJ = True
        On Error GoTo GaussJ_Error

        For k = 1 To N : ipiv(k) = 0 : Next
        ' Each pass picks the largest remaining element among rows and columns not yet pivoted;
        ' ipiv counts how often each column has served as pivot.
        For lrow = 1 To N
            ' find biggest non-zero element in matrix
            bmax = 0
            For k = 1 To N
                If ipiv(k) <> 1 Then
                    For l = 1 To N
                        If ipiv(l) = 0 Then
                            ' Uses >= with bmax starting at 0, so a pivot is chosen even when
                            ' every candidate is zero; the zero-pivot test further down catches
                            ' that case.
                            If Abs(A(k, l)) >= bmax Then
                                bmax = Abs(A(k, l))
                                irow = k
                                icol = l
                            End If
                        ElseIf ipiv(l) > 1 Then
                            MsgBox("Singular Matrix #1", MsgBoxStyle.Critical)
                            GaussJ = True
                            Exit Function
                        End If
                    Next l
                End If
            Next k
            ipiv(icol) = ipiv(icol) + 1

            ' swap rows to get icol/icol as non-zero
            If irow <> icol Then
                For l = 1 To N
                    savex = A(irow, l)
                    A(irow, l) = A(icol, l) ' swap rows
                    A(icol, l) = savex
                Next l
                For l = 1 To M
                    savex = b(irow, l)
                    b(irow, l) = b(icol, l)
                    b(icol, l) = savex
                Next l
            End If

            ' Records the row/column pair of this pass so the final loop can undo the column
            ' interchanges.
            indxr(lrow) = irow
            indxc(lrow) = icol

            ' divide row 'icol' by the pivot element
            If A(icol, icol) = 0 Then
                GaussJ = True
                Exit Function
            End If
            RecipDia = 1 / A(icol, icol)
            ' Setting the diagonal to 1 before scaling leaves RecipDia there afterwards, which is
            ' how the inverse builds up in place of A.
            A(icol, icol) = 1
            For l = 1 To N
                A(icol, l) = A(icol, l) * RecipDia
            Next l
            For l = 1 To M
                b(icol, l) = b(icol, l) * RecipDia
            Next l

            ' reduce the rows into identity
            For ldiag = 1 To N
                If ldiag <> icol Then
                    savex = A(ldiag, icol) ' store element value
                    ' Zeroing the pivot-column entry before the subtraction leaves -savex*RecipDia
                    ' in that slot, the matching inverse entry, rather than a plain 0.
                    A(ldiag, icol) = 0 ' replace with 0
                    For l = 1 To N
                        A(ldiag, l) = A(ldiag, l) - A(icol, l) * savex ' subtract value from row
                    Next l
                    For l = 1 To M ' do the same for the B-array
                        b(ldiag, l) = b(ldiag, l) - b(icol, l) * savex
                    Next l
                End If
            Next ldiag

        Next lrow

        ' Undoes the column interchanges in reverse order of the passes; b needs no unscrambling
        ' because only A's columns were permuted.
        For l = N To 1 Step -1
            If indxr(l) <> indxc(l) Then
                For k = 1 To N
                    savex = A(k, indxr(l))
                    A(k, indxr(l)) = A(k, indxc(l))
                    A(k, indxc(l)) = savex
                Next k
            End If
        Next l

        GaussJ = False
        Exit Function
GaussJ_Error:
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Fits a polynomial of degree D to N points, with Y and X 0-based. P comes back 1-based: P(1)
    ''' is the constant and P(D+1) the x^D coefficient, so P needs an upper bound of at least D+1.
    ''' Returns True on a failed solve, in which case P(1..D+1) are zeroed. Example: points (0,1),
    ''' (1,3), (2,5) with D=1 give C = [[3,3],[3,5]] and V = [9,13], so P(1)=1 and P(2)=2.
    ''' </summary>
    Public Function Linest(ByVal Y As Double(), ByVal X As Double(), ByRef P As Double(), ByVal N As Integer, ByVal D As Integer) As Boolean

        Dim i As Integer, j As Integer, Dp1 As Integer
        Dim A(N, D + 1) As Double
        Dim C(D + 1, D + 1 + 1) As Double
        Dim V(D + 1) As Double
        Dim R(D + 1, 1) As Double
        Dim Fail As Boolean

        Dp1 = D + 1
        ' Design matrix row i is 1, x, x^2, ..., x^D, each power built from the one before it.
        For i = 1 To N
            A(i, 1) = 1
            For j = 2 To Dp1
                A(i, j) = A(i, j - 1) * X(i - 1)
            Next j
        Next i
        ' C = AᵀA, the normal-equation matrix, size (D+1)×(D+1).
        For i = 1 To Dp1
            For j = 1 To Dp1
                C(i, j) = 0
                For k As Integer = 1 To N
                    C(i, j) = C(i, j) + A(k, i) * A(k, j)
                Next k
            Next j
        Next i
        ' V = AᵀY, the right-hand side of the normal equations.
        For i = 1 To Dp1
            V(i) = 0
            For j = 1 To N
                V(i) = V(i) + A(j, i) * Y(j - 1)
            Next j
        Next i
        For i = 1 To Dp1
            C(i, Dp1 + 1) = V(i)
        Next i
        For i = 1 To Dp1
            R(i, 1) = V(i)
        Next i
        ' GaussJ overwrites C with its inverse and R with the solution, which becomes the
        ' coefficients.
        Fail = GaussJ(C, Dp1, R, 1)

        If Fail Then
            For i = 1 To Dp1
                P(i) = 0
            Next i
        Else
            For i = 1 To Dp1
                P(i) = R(i, 1)
            Next i
        End If

        Return Fail
    End Function

End Class

Public Class CurveFitLine
    Inherits TireLine


    ''' <summary>
    ''' Fit coefficients, 1-based as written by Linest (index 0 unused); five slots hold up to a
    ''' cubic.
    ''' </summary>
    Public pPoints(4) As Double
    Public xPoints() As Double  'independent axis points for the curvefit (slipratio in this case)
    Public yPoints() As Double 'values for the dependent axis (Y coefficients)
    Public correspondingLine As TireLine   'the line that the curve fit is based off
    Public order As Integer
    Public type As Integer
    Public pointsOn As Boolean()
    Private _active As Boolean = True
    Public Shared FitMethodFlag As Boolean = False
    Public Shared Y_CurveFitTypes As Integer() = {4, 5}
    Public Shared Y_X_CurveFitTypes As Integer() = {5, 35, 5, 38, 4, 35, 4, 36, 4, 38, 13, 41, 0, 35, 3, 35}

    ''' <summary>
    ''' Copy constructor: the appearance is cloned and the pointsOn selection array is rebuilt
    ''' element by element, while correspondingLine stays the same shared object.
    ''' </summary>
    Public Sub New(from As CurveFitLine)
        parentGraph = from.parentGraph
        tireIndex = from.tireIndex
        stateSource = from.stateSource
        camberIndex = from.camberIndex
        loadIndex = from.loadIndex
        slipAngleIndex = from.slipAngleIndex
        slipRatioIndex = from.slipRatioIndex

        _appearance = from._appearance.Clone

        Arr.Copy(pPoints, from.pPoints)
        Arr.Copy(xPoints, from.xPoints)
        Arr.Copy(yPoints, from.yPoints)

        correspondingLine = from.correspondingLine
        order = from.order
        type = from.type

        _active = from._active

        If IsNothing(from.pointsOn) Then
            pointsOn = Nothing
        Else
            ReDim pointsOn(UBound(from.pointsOn))
            For i = 0 To UBound(from.pointsOn)
                pointsOn(i) = from.pointsOn(i)
            Next
        End If

        If from.points IsNot Nothing Then CopyPoints(points, from.points)
        If from.markers IsNot Nothing Then markers = from.markers.Clone
    End Sub

    ''' <summary>
    ''' A curve fit is always reported as active on a graph whose Y axis type is Numbers, whatever
    ''' _active holds.
    ''' </summary>
    Public Overrides Property IsActive As Boolean
        Get
            Return _active Or parentGraph.YAxisType = QUASATOR_YAxisType.Numbers
        End Get
        Set(value As Boolean)
            _active = value
        End Set
    End Property

    ''' <summary>
    ''' Negative indices are clamped to 0, except state, which is clamped to -1. The line colour
    ''' follows the tire index.
    ''' </summary>
    Public Sub New(ByRef parent As TireGraph, tire As Integer, state As Integer, camber As Integer, load As Integer, slipAngle As Integer, slipRatio As Integer, line As TireLine, fitOrder As Integer, Optional checkP As Boolean() = Nothing, Optional ByVal t As Integer = 0)
        parentGraph = parent
        correspondingLine = line
        pointsOn = checkP
        order = fitOrder

        If tire < 0 Then tire = 0
        tireIndex = tire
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

        _appearance = New Tireopt_LineAppearance(parent.CommonDataObject, parent.vehicleMode)
        _appearance.MarkerIndex = Singletons.SettingsInstance.veh_stateMarker
        _appearance.isVehicleMode = parentGraph.vehicleMode
        _appearance.ColorIndex = tireIndex
        type = t

    End Sub

    ''' <summary>
    ''' Builds the fit and evaluates it at xdata. Returns Nothing when no points are selected or any
    ''' exception occurs. pPoints, xPoints and yPoints are overwritten on each call.
    ''' </summary>
    Public Overrides Function CalculateYPoints(ByVal xdata() As Double) As Double()
        Try
            Dim target As PointDouble() = Nothing
            Dim targetCount As Integer = 0

            ' Caches the source line's points so the selection loop below can index them.
            If correspondingLine.points Is Nothing Then
                correspondingLine.points = CType(correspondingLine.GetPoints.Clone, PointDouble())
            End If

            If pointsOn Is Nothing Then
                Try
                    target = CType(correspondingLine.GetPoints.Clone, PointDouble())
                Catch ex As Exception
                    Util.ShowError("CurveFitLine.CalculateYPoints", ex)
                End Try
            Else
                ' When the selection no longer matches the source point count, the selection is
                ' reset to all points enabled.
                If Not pointsOn.Length = correspondingLine.points.Length Then
                    ReDim pointsOn(correspondingLine.points.Length - 1)
                    For i As Integer = 0 To pointsOn.Length - 1
                        pointsOn(i) = True
                    Next
                End If

                For i = 0 To correspondingLine.points.Length - 1
                    If i > pointsOn.Length Then
                        ReDim Preserve pointsOn(pointsOn.Length)
                        pointsOn(pointsOn.Length - 1) = True
                    End If

                    ' Target grows by one slot per enabled point, so it keeps the source order and
                    ' holds only the chosen points.
                    If pointsOn(i) Then
                        If target Is Nothing Then
                            ReDim target(0)
                        Else
                            ReDim Preserve target(target.Length)
                        End If
                        target(targetCount) = correspondingLine.points(i)
                        targetCount += 1
                    End If
                Next i
            End If

            If target Is Nothing Then Return Nothing

            'Actual math starts here =========================================================================================================================
            'getting points
            Dim fitter As New CurveFit

            ReDim yPoints(UBound(target))
            ReDim xPoints(UBound(target))

            For i As Integer = 0 To UBound(target)
                yPoints(i) = target(i).y
                xPoints(i) = target(i).x
            Next

            ' The return value is ignored; on a failed solve Linest zeroes the coefficients, so
            ' the curve evaluates to all zeros.
            fitter.Linest(yPoints, xPoints, pPoints, yPoints.Length, order)

            ' Clears coefficients 1 through order whose magnitude is below 1e-6, which keeps them
            ' out of the legend as tiny nonzero values.
            For i As Integer = 1 To order
                If Abs(pPoints(i)) < 0.000001 Then pPoints(i) = 0
            Next

            Dim yArray(UBound(xdata)) As Double

            'making the different poles from the points choosen
            If FitMethodFlag Then
                Dim YScale As Double = -1
                If Not Singletons.inTireMode Then
                    YScale = 1
                ElseIf parentGraph.YAxisType = QUASATOR_YAxisType.LoadedRadius Or parentGraph.YAxisType = QUASATOR_YAxisType.SpringRate Then
                    YScale = 1
                End If
                yArray = YValues(xdata, pPoints, order + 1, YScale)
            Else

                For a = 0 To UBound(xdata)
                    Dim x As Double = xdata(a)
                    ' Explicit forms for quadratic and cubic, negated; any other order falls back
                    ' to the straight line p1 + p2·x.
                    If order = 2 Then
                        yArray(a) = -(x ^ 2 * pPoints(3) + x * pPoints(2) + pPoints(1))
                    ElseIf order = 3 Then
                        yArray(a) = -(x ^ 3 * pPoints(4) + x ^ 2 * pPoints(3) + x * pPoints(2) + pPoints(1))
                    Else
                        yArray(a) = -(x * pPoints(2) + pPoints(1))
                    End If
                Next
            End If

            ' Undoes the negation for these axis types. Example: order 1, p=(1,2), x=3 gives
            ' -(3·2+1) = -7 above, then 7 here on a Numbers axis.
            If parentGraph.YAxisType = QUASATOR_YAxisType.Numbers Or parentGraph.YAxisType = QUASATOR_YAxisType.Longitudinal Or
               (Singletons.inTireMode And parentGraph.YAxisType = QUASATOR_YAxisType.LoadedRadius) Or
               parentGraph.YAxisType = QUASATOR_YAxisType.SpringRate Then
                For i As Integer = 0 To xdata.Length - 1
                    yArray(i) *= -1
                Next
            End If

            Return yArray
            'End of calculations =============================================================================================================================

        Catch ex As Exception
            Util.ShowError("CurveFitLine.CalculateYPoints", ex)
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Picks x samples for the curve. A Numbers axis uses the source points' own x values. (Tire
    ''' mode and LoadedRadius) or SpringRate, since And binds before Or, uses 2n+1 evenly spaced
    ''' samples across the source range. Every other case uses 21 samples between entries 0 and
    ''' PressuresCount-1 of the tire object. Returns Nothing when the tire object is missing.
    ''' </summary>
    Public Overrides Function GetXPoints() As Double()
        Dim tempXdoubles() As Double
        Dim tempXCount As Integer
        Dim X1 As Double
        Dim X2 As Double
        Dim deltaX As Double

        Dim tireInfo As TireObject = parentGraph.CommonDataObject.GetTireObject(tireIndex)

        If tireInfo Is Nothing Then Return Nothing

        If parentGraph.YAxisType = QUASATOR_YAxisType.Numbers Then
            ReDim tempXdoubles(UBound(correspondingLine.points))
            For i As Integer = 0 To UBound(tempXdoubles)
                tempXdoubles(i) = correspondingLine.points(i).x
            Next
        ElseIf Singletons.inTireMode And parentGraph.YAxisType = QUASATOR_YAxisType.LoadedRadius Or
            parentGraph.YAxisType = QUASATOR_YAxisType.SpringRate Then
            X1 = correspondingLine.points(0).x
            X2 = correspondingLine.points(correspondingLine.points.Length - 1).x
            ' Step is the span over 2n, so the last of the 2n+1 samples lands exactly on X2.
            ' Example: 5 points from 0 to 10 give step 1 and samples 0..10.
            deltaX = (X2 - X1) / (correspondingLine.points.Length * 2)
            ReDim tempXdoubles((correspondingLine.points.Length * 2))
            For i As Integer = 0 To tempXdoubles.Length - 1
                tempXdoubles(i) = X1 + i * deltaX
            Next
        Else
            X1 = tireInfo(0)
            X2 = tireInfo(tireInfo.PressuresCount - 1)
            deltaX = (X2 - X1) / 20
            tempXCount = tireInfo.PressuresCount

            ReDim tempXdoubles(20)
            For i As Integer = 0 To 20
                tempXdoubles(i) = X1 + i * deltaX
            Next
            ' Type 1 replaces the range with 141 fixed samples from -7.0 to 7.0 in steps of 0.1.
            If type = 1 Then
                ReDim tempXdoubles(140)
                For i = 0 To 140
                    tempXdoubles(i) = -7.0 + 0.1 * i
                Next
            End If

        End If

        Return tempXdoubles
    End Function

    ''' <summary>
    ''' Evaluates sum of Coefs(j)·x^(j-1) for j = 1..Order, building powers by repeated
    ''' multiplication, then scales by YScale. Coefs is 1-based and Order counts coefficients.
    ''' Example: Coefs(1)=1, Coefs(2)=2, Order 2, x=3 gives 7·YScale.
    ''' </summary>
    Public Shared Function YValues(ByRef XValues() As Double, ByVal Coefs() As Double, ByVal Order As Integer, ByVal YScale As Double) As Double()
        Dim i As Integer
        Dim YV(UBound(XValues)) As Double
        Dim x2 As Double, y2 As Double, xn As Double

        For i = 0 To UBound(XValues)
            x2 = XValues(i)
            y2 = Coefs(1)
            xn = 1
            For j = 2 To Order
                xn = xn * x2
                y2 = y2 + Coefs(j) * xn
            Next j
            YV(i) = y2 * YScale
        Next i

        YValues = YV
    End Function

    ''' <summary>
    ''' Concatenates the inputs that shape this curve into a string and returns its string hash.
    ''' Changing the tire, multipliers, marker values, X domain, required state variables or fit
    ''' order changes the string.
    ''' </summary>
    Public Overrides Function GetHash() As Integer
        Dim returnstring As String = ""

        returnstring += CStr(tireIndex) + ","

        If parentGraph Is Nothing = False Then
            returnstring += CStr(parentGraph.X_Multiplier) + ","
            returnstring += CStr(parentGraph.Y_Multiplier) + ","
            ' Only the point count and the first point's coordinates enter here, as their product.
            If Not (IsNothing(correspondingLine.points) OrElse correspondingLine.points.Length = 0) Then returnstring += CStr(correspondingLine.points.Length * correspondingLine.points(0).y * correspondingLine.points(0).x)
            Dim tempTire As TireObject = parentGraph.CommonDataObject.GetTireObject(tireIndex)
            If Not tempTire Is Nothing Then
                returnstring += tempTire.DNumberString + ","
                returnstring += CStr(CType(parentGraph.CommonDataObject.GetTire(tireIndex), QUASATOR_Tire_Model.QUASATOR_Tire).Inflation) + ","
                returnstring += CStr(parentGraph.CommonDataObject.GlobalMu(tireIndex)) + ","
            End If
        End If

        If markers IsNot Nothing Then
            For Each m In markers
                returnstring += CStr(m.Value(Me)) + ","
            Next
        End If

        Dim currentState = StateVariables
        ' Without state variables, the hash stops here and leaves out the domain, state values and
        ' order.
        If currentState Is Nothing Then Return returnstring.GetHashCode

        If parentGraph Is Nothing = False Then
            Dim range As QUASATOR_Range = parentGraph.XDomain(QUASATOR_XAxisType.Undefined)
            returnstring += CStr(range.Min) + "," + CStr(range.Max) + "," + CStr(range.Delta) + ","

            Dim svrequired As QUASATOR_StateVarFlag = parentGraph.GetStateVariablesRequired(False)
            If (svrequired And QUASATOR_StateVarFlag.Need_Camber) Then returnstring += CStr(currentState.camber(camberIndex)) + ","
            If (svrequired And QUASATOR_StateVarFlag.Need_Fz) Then returnstring += CStr(currentState.load(loadIndex)) + ","
            If (svrequired And QUASATOR_StateVarFlag.Need_SlipAngle) Then returnstring += CStr(currentState.slipAngle(slipAngleIndex)) + ","
            If (svrequired And QUASATOR_StateVarFlag.Need_SlipRatio) Then returnstring += CStr(currentState.slipRatio(slipRatioIndex)) + ","
            If (svrequired And QUASATOR_StateVarFlag.Need_Speed) Then returnstring += CStr(currentState.speed) + ","
            If (svrequired And QUASATOR_StateVarFlag.Need_Delta_Fz) Then returnstring += CStr(parentGraph.deltaFz.GetHashCode) + ","

            returnstring += CStr(parentGraph.combined)
        End If

        returnstring += CStr(order)
        Return returnstring.GetHashCode
    End Function

    ''' <summary>
    ''' In tire mode, unless Always_Show_CurveFits is set or the Y type is one of Y_CurveFitTypes,
    ''' only "&lt;source name&gt; Curve" is shown. Otherwise the equation is written from the
    ''' highest power down.
    ''' </summary>
    Public Overrides Function GetLegendName() As String
        Dim Ytype As Integer = parentGraph.YAxisType
        Dim returnstring As String = correspondingLine.GetLegendName()
        Dim nextOperator As String
        Dim negflag As Boolean = False
        Dim resultString As String = " y = "
        If Singletons.Always_Show_CurveFits = False And (Singletons.inTireMode And Array.IndexOf(Y_CurveFitTypes, Ytype) < 0) Then
            Return returnstring + " Curve"
        Else
            For i As Integer = order + 1 To 2 Step -1

                nextOperator = " + "
                ' The operator after each term takes the sign of the next lower coefficient. The
                ' leading term keeps its own sign, and later terms are printed as absolute values.
                ' Example: p=(1,-2,3), order 2 gives " y = 3x^2 - 2x + 1", apart from dFormat's
                ' number formatting.
                If pPoints(i - 1) < 0 Then nextOperator = " - "
                Dim temp As Double = pPoints(i)
                If negflag Then
                    temp = Abs(pPoints(i))
                End If
                resultString += Util.dFormat(temp, 5, 0.0000000001)
                If i > 1 Then resultString += "x"
                If i > 2 Then resultString += "^" + CStr(i - 1)
                resultString += nextOperator
                negflag = True
            Next
            ' The constant term comes last, as an absolute value because its sign is already in
            ' the preceding operator.
            resultString += Util.dFormat(Abs(pPoints(1)), 5, 0.0000000001)
            Return returnstring + resultString
        End If
    End Function
End Class

''' <summary>
''' Fixed sample line of y = x^3/100 over x = -10..10; the parent graph argument is not stored.
''' </summary>
Public Class DemoLine
    Inherits TireLine
    Private _active As Boolean
    Public x() As Double = New Double() {-10, -9, -8, -7, -6, -5, -4, -3, -2, -1, 0,
        1, 2, 3, 4, 5, 6, 7, 8, 9, 10}
    Public y() As Double = New Double() {-10, -7.29, -5.12, -3.43, -2.16, -1.25, -0.64, -0.27, -0.08, -0.01, 0,
        0.01, 0.08, 0.27, 0.64, 1.25, 2.16, 3.43, 5.12, 7.29, 10}
    Public Sub New(ByRef parent As QUASATOR_BasicGraph, tire As Integer, state As Integer, camber As Integer, load As Integer, slipAngle As Integer, slipRatio As Integer)

        If tire < 0 Then tire = 0
        tireIndex = tire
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

    End Sub

    Public Overrides Function GetLegendName() As String
        Return "Line"
    End Function

    ''' <summary>
    ''' Ignores xdata and returns the fixed table, so it lines up only with the x values from
    ''' GetXPoints.
    ''' </summary>
    Public Overrides Function CalculateYPoints(ByVal xdata() As Double) As Double()
        Return y
    End Function

    Public Overrides Function GetXPoints() As Double()
        Return x
    End Function

    ''' <summary>
    ''' Always reported active; the setter stores a value the getter never reads.
    ''' </summary>
    Public Overrides Property IsActive As Boolean
        Get
            Return True
        End Get
        Set(value As Boolean)
            _active = value
        End Set
    End Property

End Class
