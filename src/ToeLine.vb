' Plots the negated sum of two tires' lateral outputs against a swept angle for one of five toe
' settings. GetXPoints supplies the sweep, and CalculateYPoints reads tire indices 2 and 3 and
' their state values from the shared data object. It calls each tire's lateral function and shifts
' only the index-2 input by an amount chosen by toeNumber. toeNumber also picks the legend text
' and feeds GetHash, together with the tire titles and state values that drive the curve.
Imports QUASATOR_Tire_Model
Public Class ToeLine
    Inherits TireLine
    Public sourceGraph As ToeGraph

    Public toeNumber As Integer
    ''' <summary>
    ''' Builds 81 evenly spaced x values from 0 to 4.0 in steps of 0.05; for example, i = 80 gives
    ''' 80 * 0.05 = 4.0.
    ''' </summary>
    Public Overrides Function GetXPoints() As Double()
        Dim _xdata(80) As Double
        For i As Integer = 0 To 80
            _xdata(i) = 0 + i * 0.05
        Next
        Return _xdata


    End Function
    ''' <summary>
    ''' Reads load, slip angle, slip ratio and camber for indices 2 and 3 plus the speed from the
    ''' current state once, then evaluates each x through both lateral functions. If anything
    ''' throws, the error is shown and the function returns Nothing.
    ''' </summary>
    Public Overrides Function CalculateYPoints(xdata() As Double) As Double()
        Try
            Dim _ydata(xdata.Length - 1) As Double

            Dim RL As Double = sourceGraph.CommonDataObject.GetCurrentState().load(3)
            Dim RAL As Double = sourceGraph.CommonDataObject.GetCurrentState().slipAngle(3)
            Dim RSR As Double = sourceGraph.CommonDataObject.GetCurrentState().slipRatio(3)
            Dim RIA As Double = sourceGraph.CommonDataObject.GetCurrentState().camber(3)
            Dim FL As Double = sourceGraph.CommonDataObject.GetCurrentState().load(2)
            Dim FAL As Double = sourceGraph.CommonDataObject.GetCurrentState().slipAngle(2)
            Dim FSR As Double = sourceGraph.CommonDataObject.GetCurrentState().slipRatio(2)
            Dim FIA As Double = sourceGraph.CommonDataObject.GetCurrentState().camber(2)
            Dim V As Double = sourceGraph.CommonDataObject.GetCurrentState().speed
            ' Fz stays 0 and is passed unchanged as the sixth argument of every call below.
            Dim Fz As Double = 0

            Dim TireR As TA_Tire = Parent.CommonDataObject.GetTire(3)
            Dim CalcR = TireR.GetTireCalculationFunction(QUASATOR_YAxisType.Lateral)
            Dim MuR As Double = sourceGraph.CommonDataObject.GlobalMu(3)
            Dim TireF As TA_Tire = Parent.CommonDataObject.GetTire(2)
            Dim CalcF = TireF.GetTireCalculationFunction(QUASATOR_YAxisType.Lateral)
            Dim MuF As Double = sourceGraph.CommonDataObject.GlobalMu(2)

            ' The loop runs a fixed 81 times, matching the length produced by GetXPoints.
            For i As Integer = 0 To 80


                ' Only the index-2 tire's slip-angle input is offset; the index-3 tire always gets
                ' the raw x. A toeNumber outside 1 to 5 leaves the point at 0.
                Select Case toeNumber
                    Case 1


                        _ydata(i) = CalcF(FL, xdata(i), FSR, FIA, V, Fz, MuF, True) _
                            + CalcR(RL, xdata(i), RSR, RIA, V, Fz, MuR, True)

                    Case 2

                        ' Example: at x = 1.0, the index-2 tire is evaluated at 1.264 while the
                        ' index-3 tire is evaluated at 1.0.
                        _ydata(i) = CalcF(FL, xdata(i) + 0.264, FSR, FIA, V, Fz, MuF, True) _
                            + CalcR(RL, xdata(i), RSR, RIA, V, Fz, MuR, True)

                    Case 3
                        _ydata(i) = CalcF(FL, xdata(i) + 0.561, FSR, FIA, V, Fz, MuF, True) _
                            + CalcR(RL, xdata(i), RSR, RIA, V, Fz, MuR, True)
                    Case 4

                        _ydata(i) = CalcF(FL, xdata(i) - (0.264), FSR, FIA, V, Fz, MuF, True) _
                            + CalcR(RL, xdata(i), RSR, RIA, V, Fz, MuR, True)

                    Case 5

                        _ydata(i) = CalcF(FL, xdata(i) - (0.561), FSR, FIA, V, Fz, MuF, True) _
                            + CalcR(RL, xdata(i), RSR, RIA, V, Fz, MuR, True)


                End Select
                ' The check runs before negation, so sendMessage on the graph is raised from the
                ' summed value itself.
                If Util.Is_Infin_NaN(_ydata(i), Nothing, 0) Then
                    sourceGraph.sendMessage = True
                End If
                ' The stored sum is flipped in sign, so a sum of 500 is plotted as -500.
                _ydata(i) = -_ydata(i)
            Next i
            Return _ydata
        Catch ex As Exception
            Util.ShowError("", ex)
        End Try

    End Function
    ''' <summary>
    ''' Negative tire, camber, load, slip angle and slip ratio indices are clamped to 0, and state
    ''' is clamped to no lower than -1. The same graph is stored as both sourceGraph and
    ''' parentGraph.
    ''' </summary>
    Public Sub New(ByRef parent As TireGraph, tire As Integer, state As Integer, camber As Integer, load As Integer, slipAngle As Integer, slipRatio As Integer, t As Integer)
        sourceGraph = parent
        parentGraph = parent
        toeNumber = t
        If tire < 0 Then tire = 0
        Me.tireIndex = tire
        If state < -1 Then state = -1
        Me.stateSource = state
        If camber < 0 Then camber = 0
        Me.camberIndex = camber
        If load < 0 Then load = 0
        Me.loadIndex = load
        If slipAngle < 0 Then slipAngle = 0
        Me.slipAngleIndex = slipAngle
        If slipRatio < 0 Then slipRatio = 0
        Me.slipRatioIndex = slipRatio
        Me._appearance = New Tireopt_LineAppearance(parent.CommonDataObject, parent.vehicleMode)
        Me._appearance.MarkerIndex = Singletons.SettingsInstance.veh_stateMarker
        ' The colour follows the clamped tire index, so a passed -2 colours the line as tire 0.
        Me._appearance.ColorIndex = tireIndex
    End Sub
    ''' <summary>
    ''' These labels pair with the offsets in CalculateYPoints; any other toeNumber returns Nothing.
    ''' </summary>
    Public Overrides Function GetLegendName() As String
        Select Case toeNumber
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
        End Select
    End Function
    ''' <summary>
    ''' Joins the base hash, toeNumber, both tire titles, the camber, load and slip-ratio values and
    ''' the state count into one comma-separated string, then hashes it. A change to any of these
    ''' gives a different string to hash.
    ''' </summary>
    Public Overrides Function GetHash() As Integer
        Dim s As String = MyBase.GetHash.ToString
        s &= "," & CStr(toeNumber)
        s &= "," & CType(Me.Parent.CommonDataObject.GetTire(3), QUASATOR_Tire).Title
        s &= "," & CType(Me.Parent.CommonDataObject.GetTire(2), QUASATOR_Tire).Title
        s &= "," & Parent.CommonDataObject.GetCurrentState.camber(2).ToString
        s &= "," & Parent.CommonDataObject.GetCurrentState.camber(3).ToString
        s &= "," & Parent.CommonDataObject.GetCurrentState.load(3).ToString
        s &= "," & Parent.CommonDataObject.GetCurrentState.load(2).ToString
        s &= "," & Parent.CommonDataObject.GetCurrentState.slipRatio(2).ToString
        s &= "," & Parent.CommonDataObject.GetCurrentState.slipRatio(3).ToString
        ' StateCount is appended only when both Parent and its data object are present.
        If Parent IsNot Nothing Then
            If Parent.CommonDataObject IsNot Nothing Then
                s &= "," & Parent.CommonDataObject.StateCount
            End If
        End If


        Return s.GetHashCode
    End Function
End Class
