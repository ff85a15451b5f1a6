''' <summary>
''' Wraps another TireGraph so that its lines can be replotted as optimum inflation pressure against
''' a chosen x axis. Both constructors copy the vehicle mode and the common data, then rebuild the
''' line list with one PressureOptimizationLine per source line, owned by this graph. Those lines
''' read the sweep half-width and the per-side point count kept here, which default to 1.0 and 2, or
''' to 300 and 2 for vertical load.
''' </summary>
Public Class PressureOptimizationGraph
    Inherits TireGraph

    Private source As TireGraph
    Private delta As Double
    Private numPoints As Integer

    Sub New(ByVal common As CommonData, ByVal sourceGraph As TireGraph, ByVal xType As QUASATOR_XAxisType)

        source = sourceGraph
        If source Is Nothing Then Return
        delta = 1.0
        numPoints = 2
        Me.YAxisType = QUASATOR_YAxisType.OptimimumInflationPressure
        Me.XAxisType = xType
        If xType = QUASATOR_XAxisType.VerticalLoad Then delta = 300
        Me.CommonDataObject = common
        vehicleMode = sourceGraph.vehicleMode
        GenerateLinesFromSource()
    End Sub

    Sub New(ByRef from As PressureOptimizationGraph)

        MyBase.New(from)
        source = from.source
        If source Is Nothing Then Return
        delta = from.delta
        numPoints = from.numPoints
        Me.YAxisType = QUASATOR_YAxisType.OptimimumInflationPressure

        Me.XAxisType = from.XAxisType
        If XAxisType = QUASATOR_XAxisType.VerticalLoad Then delta = 300
        Me.CommonDataObject = from.CommonDataObject
        vehicleMode = from.source.vehicleMode
        GenerateLinesFromSource()
    End Sub


    Private Sub GenerateLinesFromSource()
        lines.Clear()
        For Each val As TireLine In source.lines
            lines.Add(New PressureOptimizationLine(Me, val))
        Next
    End Sub

    Public Property DeltaRange() As Double
        Get
            Return delta
        End Get
        Set(ByVal val As Double)
            ' Values of zero or less are ignored here and in NumDeltaPoints, which keeps the step
            ' DeltaRange / NumDeltaPoints finite and positive.
            If val > 0.0 Then delta = val
        End Set
    End Property


    Public Property NumDeltaPoints() As Integer
        Get
            Return numPoints
        End Get
        Set(ByVal val As Integer)
            If val > 0 Then numPoints = val
        End Set
    End Property

End Class
