''' <summary>
''' Represents an object containing the vehicle state in coordinate with the QUASATOR Tire Analyzer
''' </summary>
<Serializable> Public Class StateVariables_Double
    Implements ICloneable

    ''' <summary>
    ''' VB bounds are upper bounds: camber has 4 elements, and load, slipAngle and slipRatio have 6
    ''' each.
    ''' </summary>
    Public camber(3) As Double

    Public load(5) As Double
    Public slipAngle(5) As Double
    Public slipRatio(5) As Double
    Public speed As Double
    Public lateralAcceleration As Double
    Public longitudinalAcceleration As Double

    ' Holds the Turn location this belongs to, if any
    Public turnLocationName As String

    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim newState As New StateVariables_Double
        ' Arrays are cloned so the copy's elements can change without touching the original.
        ' Double elements make a shallow array clone enough.
        newState.camber = camber.Clone
        newState.load = load.Clone
        newState.slipAngle = slipAngle.Clone
        newState.slipRatio = slipRatio.Clone
        newState.speed = speed
        newState.lateralAcceleration = lateralAcceleration
        newState.longitudinalAcceleration = longitudinalAcceleration
        newState.turnLocationName = turnLocationName
        Return newState
    End Function
End Class
