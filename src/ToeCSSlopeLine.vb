' Builds one toe setting's curve of cornering stiffness against lateral force from a matching
' ToeLine. X values are that line's Y values at points 1 to 79. Y values are the central
' differences around each of those points. Toe numbers 1 to 5 choose the legend text.
' FindSlipAngleForForce uses the same numbering to add a fixed front slip angle offset.
' FindSlipAngleForForce searches the tire models directly for the slip angle that gives a target
' force and shows the result and the local slope in a message box.
Imports System.Security.Permissions

Public Class ToeCSSlopeLine
    Inherits TireLine
    ''' <summary>
    ''' Source of all plotted data; it must have at least 81 points for both point methods.
    ''' </summary>
    Public correspondingLine As ToeLine
    Public sourceGraph As TireGraph
    Public toeNumber As Integer
    Public temprange As QUASATOR_Range

    ''' <summary>
    ''' Returns 79 values, taken from correspondingLine points 1 through 79. Point 0 and point 80
    ''' are skipped because CalculateYPoints needs a neighbor on each side. Any exception is shown
    ''' and Nothing is returned.
    ''' </summary>
    Public Overrides Function GetXPoints() As Double()
        Try
            Dim ypoints(78) As Double
            Dim i As Integer = 0
            Do Until i > 78
                ypoints(i) = correspondingLine.points(i + 1).y
                i = i + 1
            Loop
            Return ypoints
        Catch ex As Exception
            Dim message As String = ""
            Util.ShowError(message, ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Output i uses points i and i+2, which sit on either side of the point behind X value i. For
    ''' example, Y values 100 and 110 give (110 - 100) / 0.1 = 100. Indexes 0 to 78 are written, so
    ''' xdata must hold at least 79 entries. Otherwise the error is shown and Nothing is returned.
    ''' </summary>
    Overrides Function CalculateYPoints(ByVal xdata() As Double) As Double()
        Try
            Dim ypoints(xdata.Length - 1) As Double
            Dim cs1 As Double
            Dim cs2 As Double
            Dim i As Integer = 0
            Do Until i > 78
                cs1 = correspondingLine.points(i).y
                cs2 = correspondingLine.points(i + 2).y
                ypoints(i) = (cs2 - cs1) / 0.1
                i = i + 1
            Loop
            Return ypoints
        Catch ex As Exception
            Dim message As String = ""
            Util.ShowError(message, ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Steps the slip angle diff by 0.0001 until the summed lateral force, held in lateralForce, is
    ''' within 0.1 of pounds. The search stops once diff goes past 4. The toe settings add fixed
    ''' offsets to diff.
    ''' </summary>
    Sub FindSlipAngleForForce(pounds As Double, toe As Integer)
        ' Starting at 1 rather than 0 sets the direction of the first step: diff goes down when
        ' pounds is below 1, and up otherwise.
        Dim lateralForce As Double = 1
        Dim diff As Double = 0

        ' Loads, slip ratios, cambers, speed and mu all come from the current state and stay fixed
        ' during the search. Only diff changes.
        Dim backLoad As Double = sourceGraph.CommonDataObject.GetCurrentState().load(CommonData._Rear)
        Dim backSa As Double = sourceGraph.CommonDataObject.GetCurrentState().slipAngle(CommonData._Rear)
        Dim backSr As Double = sourceGraph.CommonDataObject.GetCurrentState().slipRatio(CommonData._Rear)
        Dim backC As Double = sourceGraph.CommonDataObject.GetCurrentState().camber(CommonData._Rear)

        Dim frontLoad As Double = sourceGraph.CommonDataObject.GetCurrentState().load(CommonData._Front)
        Dim frontSa As Double = sourceGraph.CommonDataObject.GetCurrentState().slipAngle(CommonData._Front)
        Dim frontSr As Double = sourceGraph.CommonDataObject.GetCurrentState().slipRatio(CommonData._Front)
        Dim frontC As Double = sourceGraph.CommonDataObject.GetCurrentState().camber(CommonData._Front)

        Dim v As Double = sourceGraph.CommonDataObject.GetCurrentState().speed
        Dim omega As Double = 0
        Dim backMu As Double = sourceGraph.CommonDataObject.GlobalMu(CommonData._Rear)
        Dim backTire As TA_Tire = Parent.CommonDataObject.GetTire(CommonData._Rear)
        Dim backFunc As TA_Tire.TireCalculation = backTire.GetTireCalculationFunction(QUASATOR_YAxisType.Lateral)
        Dim frontMu As Double = sourceGraph.CommonDataObject.GlobalMu(CommonData._Front)
        Dim frontTire As TA_Tire = Parent.CommonDataObject.GetTire(CommonData._Front)
        Dim frontFunc As TA_Tire.TireCalculation = frontTire.GetTireCalculationFunction(QUASATOR_YAxisType.Lateral)

        Do Until Math.Abs(pounds - lateralForce) <= 0.1
            If pounds - lateralForce < 0 Then
                diff = diff - 0.0001
            Else
                diff = diff + 0.0001
            End If
            If diff > 4 Then
                Exit Do
            End If

            ' Toe 1 uses diff as the front slip angle. Toes 2 and 3 add 0.264 and 0.561, and toes
            ' 4 and 5 subtract them. The rear term is the same on every pass. Any other toe leaves
            ' the loop after one step.
            Select Case toe
                Case 1
                    lateralForce = (frontFunc(frontLoad, diff, frontSr, frontC, v, omega, frontMu, True) + backFunc(backLoad, frontSa, backSr, backC, v, omega, backMu, True))
                    Exit Select
                Case 2
                    lateralForce = (frontFunc(frontLoad, diff + 0.264, frontSr, frontC, v, omega, frontMu, True) + backFunc(backLoad, frontSa, backSr, backC, v, omega, backMu, True))
                    Exit Select
                Case 3
                    lateralForce = (frontFunc(frontLoad, diff + 0.561, frontSr, frontC, v, omega, frontMu, True) + backFunc(backLoad, frontSa, backSr, backC, v, omega, backMu, True))
                    Exit Select
                Case 4
                    lateralForce = (frontFunc(frontLoad, diff - 0.264, frontSr, frontC, v, omega, frontMu, True) + backFunc(backLoad, frontSa, backSr, backC, v, omega, backMu, True))
                    Exit Select
                Case 5
                    lateralForce = (frontFunc(frontLoad, diff - 0.561, frontSr, frontC, v, omega, frontMu, True) + backFunc(backLoad, frontSa, backSr, backC, v, omega, backMu, True))
                    Exit Select
                Case Else
                    Exit Do
            End Select
            Util.Is_Infin_NaN(lateralForce, Nothing, 0)
        Loop

        Dim csLower As Double
        Dim csHigher As Double
        ' Front force is sampled 0.1 either side of the solved angle for the same toe, with the
        ' rear term unchanged. For an unmatched toe both stay 0, which gives slope 0.
        Select Case toe
            Case 1
                csLower = (frontFunc(frontLoad, diff - 0.1, frontSr, frontC, v, omega, frontMu, True) + backFunc(backLoad, frontSa, backSr, backC, v, omega, backMu, True))
                csHigher = (frontFunc(frontLoad, diff + 0.1, frontSr, frontC, v, omega, frontMu, True) + backFunc(backLoad, frontSa, backSr, backC, v, omega, backMu, True))
                Exit Select
            Case 2
                csLower = (frontFunc(frontLoad, diff + 0.264 - 0.1, frontSr, frontC, v, omega, frontMu, True) + backFunc(backLoad, frontSa, backSr, backC, v, omega, backMu, True))
                csHigher = (frontFunc(frontLoad, diff + 0.264 + 0.1, frontSr, frontC, v, omega, frontMu, True) + backFunc(backLoad, frontSa, backSr, backC, v, omega, backMu, True))
                Exit Select
            Case 3
                csLower = (frontFunc(frontLoad, diff + 0.561 - 0.1, frontSr, frontC, v, omega, frontMu, True) + backFunc(backLoad, frontSa, backSr, backC, v, omega, backMu, True))
                csHigher = (frontFunc(frontLoad, diff + 0.561 + 0.1, frontSr, frontC, v, omega, frontMu, True) + backFunc(backLoad, frontSa, backSr, backC, v, omega, backMu, True))
                Exit Select
            Case 4
                csLower = (frontFunc(frontLoad, diff - 0.264 - 0.1, frontSr, frontC, v, omega, frontMu, True) + backFunc(backLoad, frontSa, backSr, backC, v, omega, backMu, True))
                csHigher = (frontFunc(frontLoad, diff - 0.264 + 0.1, frontSr, frontC, v, omega, frontMu, True) + backFunc(backLoad, frontSa, backSr, backC, v, omega, backMu, True))
                Exit Select
            Case 5
                csLower = (frontFunc(frontLoad, diff - 0.561 - 0.1, frontSr, frontC, v, omega, frontMu, True) + backFunc(backLoad, frontSa, backSr, backC, v, omega, backMu, True))
                csHigher = (frontFunc(frontLoad, diff - 0.561 + 0.1, frontSr, frontC, v, omega, frontMu, True) + backFunc(backLoad, frontSa, backSr, backC, v, omega, backMu, True))
                Exit Select
        End Select

        Util.Is_Infin_NaN(csLower, Nothing, 0)
        Util.Is_Infin_NaN(csHigher, Nothing, 0)

        ' Central difference over a 0.2 span. For example, csLower 900 and csHigher 940 give (940
        ' - 900) / 0.2 = 200.
        Dim slope As Double = (csHigher - csLower) / 0.2

        MsgBox("Toe - " + toe.ToString() + " answer - " + lateralForce.ToString() + " sa - " + diff.ToString() + " slope - " + slope.ToString())
    End Sub

    ''' <summary>
    ''' Negative tire, camber, load, slip angle and slip ratio indexes are raised to 0, and state is
    ''' raised to at least -1. The line color index follows the tire index until the graph overrides
    ''' the color.
    ''' </summary>
    Sub New(ByRef parent As TireGraph, ByVal tire As Integer, ByVal state As Integer, ByVal camber As Integer, ByVal load As Integer, ByVal slipAngle As Integer, ByVal slipRatio As Integer, ByVal t As Integer, ByVal cL As ToeLine)
        sourceGraph = parent
        MyBase.parentGraph = parent
        Me.toeNumber = t
        Me.correspondingLine = cL
        If tire < 0 Then tire = 0
        MyBase.tireIndex = tire
        If state < -1 Then state = -1
        MyBase.stateSource = state
        If camber < 0 Then camber = 0
        MyBase.camberIndex = camber
        If load < 0 Then load = 0
        MyBase.loadIndex = load
        If slipAngle < 0 Then slipAngle = 0
        MyBase.slipAngleIndex = slipAngle
        If slipRatio < 0 Then slipRatio = 0
        MyBase.slipRatioIndex = slipRatio
        MyBase._appearance = New Tireopt_LineAppearance(parent.CommonDataObject, parent.vehicleMode)
        MyBase._appearance.MarkerIndex = CInt(Singletons.SettingsInstance().veh_stateMarker)
        MyBase._appearance.ColorIndex = MyBase.tireIndex
    End Sub


    Public Overrides Function GetLegendName() As String
        Select Case Me.toeNumber
            Case 1
                Return "0 Toe"
            Case 2
                Return "1/8 Toe Out"
            Case 3
                Return "1/4 Toe Out"
            Case 4
                Return "1/8 Toe In"
            Case 5
                Return "1/4 Toe In"
            Case Else
                Return Nothing
        End Select
    End Function
    ''' <summary>
    ''' Combines the base hash and the toe number with the tire titles at indexes 3 and 2 and with
    ''' camber, load and slip ratio at indexes 2 and 3. The state count is added when the parent and
    ''' its data exist. A change in any of these values changes the result.
    ''' </summary>
    Public Overrides Function GetHash() As Integer
        Dim hashtext As String = MyBase.GetHash.ToString + "," + CStr(Me.toeNumber) +
            "," + CType(Me.Parent.CommonDataObject.GetTire(3), QUASATOR_Tire_Model.QUASATOR_Tire).Title +
            "," + CType(Me.Parent.CommonDataObject.GetTire(2), QUASATOR_Tire_Model.QUASATOR_Tire).Title +
            "," + Me.Parent.CommonDataObject.GetCurrentState().camber(2).ToString() +
            "," + Me.Parent.CommonDataObject.GetCurrentState().camber(3).ToString() +
            "," + Me.Parent.CommonDataObject.GetCurrentState().load(3).ToString() +
            "," + Me.Parent.CommonDataObject.GetCurrentState().load(2).ToString() +
            "," + Me.Parent.CommonDataObject.GetCurrentState().slipRatio(2).ToString() +
            "," + Me.Parent.CommonDataObject.GetCurrentState().slipRatio(3).ToString()
        If Not Me.Parent Is Nothing AndAlso Not Me.Parent.CommonDataObject Is Nothing Then
            hashtext += "," + CStr(Me.Parent.CommonDataObject.StateCount)
        End If
        Return hashtext.GetHashCode()
    End Function
End Class
