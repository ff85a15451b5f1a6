' Builds one plotted line of a pressure-build graph, and its points depend on the graph type and
' line type it copies from the graph. GetPoints calls GetXPoints, passes the x values to
' CalculateYPoints, pairs the results, and then fixes the x extent to laps 0 to 45. A negative
' line type selects measured pressure-build data, and any other value selects the fitted curve.
' GetHash joins everything the points depend on into one string key, so a change in any of those
' inputs gives a new hash.
Imports QUASATOR_Tire_Model

Public Class PressureBuildLine
    Inherits TireLine

    Public Const LAP_COLS As Integer = 9   '  Should be improved.
    ''' <summary>
    ''' Holds the tire index as given; lookups that need one of four tires use iTire Mod 4, so index
    ''' 5 maps to 1.
    ''' </summary>
    Private iTire As Integer = 0
    Public PBA As PressureBuildAnalysis
    Public PBA_GraphType As Integer
    Public PBA_LineType As Integer


    ''' <summary>
    ''' A line of the graph for wheel tireIndex (4 to 7 for scenario 2); lineType is PBA_LineType.
    ''' </summary>
    Public Sub New(graph As PressureBuildGraph, tireIndex As Integer, lineType As Integer)
        MyBase.New(graph, tireIndex, -1, 0, 0, 0, 0)
        iTire = tireIndex
        PBA = graph.PBA
        PBA_GraphType = graph.PBA_GraphType
        PBA_LineType = lineType
    End Sub
    ''' <summary>
    ''' Copy constructor that shares the same analysis object instead of copying it.
    ''' </summary>
    Public Sub New(from As PressureBuildLine)
        MyBase.New(from)
        iTire = from.iTire
        PBA = from.PBA
        PBA_GraphType = from.PBA_GraphType
        PBA_LineType = from.PBA_LineType
    End Sub

    Public Overrides Function GetXPoints() As Double()
        If (PBA_GraphType = PressureBuildAnalysis.GraphTypes.PressureGraph) Then
            Dim xdata() As Double
            If (PBA_LineType < 0) Then
                Dim nLaps As Integer = PBA.NumLaps()
                ' ReDim with an upper bound of nLaps gives nLaps + 1 elements, so 12 laps produce
                ' 13 points, indices 0 to 12.
                ReDim xdata(nLaps)
                For i As Integer = 0 To nLaps
                    xdata(i) = PBA.Lap_Data(i)
                Next
            Else
                xdata = PBA.LapArray()
            End If
            Return xdata
        End If
        ' Every other graph type uses ten fixed laps, 0, 5, ..., 45.
        Dim xdata2(9) As Double
        For i As Integer = 0 To 9
            xdata2(i) = 5.0 * i
        Next
        Return xdata2
    End Function

    Public Overrides Function CalculateYPoints(xdata() As Double) As Double()
        Dim yData(UBound(xdata)) As Double
        If (PBA_GraphType = PressureBuildAnalysis.GraphTypes.LatUsage_Lap) Then
            For i As Integer = 0 To 9
                yData(i) = PBA.currUsage(iTire)(i)
            Next
            Return yData
        ElseIf (PBA_GraphType = PressureBuildAnalysis.GraphTypes.LatPressure_Lap) Then
            ' Running total: it starts from the initial pressure and adds each step's increment,
            ' so 30 with increments 0.5 and 0.4 gives 30.5 and then 30.9.
            Dim curr As Double = PBA.initPress(iTire)
            For i As Integer = 0 To 9
                curr += PBA.PressInc(iTire Mod 4, i)
                yData(i) = curr
            Next
            Return yData
        ElseIf (PBA_GraphType = PressureBuildAnalysis.GraphTypes.PressureGraph) Then
            If (PBA_LineType < 0) Then
                For i As Integer = 0 To UBound(xdata)
                    yData(i) = PBA.PB_Data(iTire, i)
                Next
            Else
                Dim nTire As Integer = iTire Mod 4
                ' Replaces yData entirely, so the number of y values is whatever FittedArray
                ' returns for these x values.
                yData = PBA.FittedArray(nTire, xdata)
            End If
        End If
        ' The PressureGraph branch does not return early; it reaches this check, which is false
        ' for it, and then returns yData below.
        If (PBA_GraphType = PressureBuildAnalysis.GraphTypes.DeltaLatUsageVsLap) Then
            For i As Integer = 0 To 9
                ' The delta values are interleaved four per lap step, so tire 1 at step 2 reads
                ' index 1 + 4 * 2 = 9.
                yData(i) = PBA.DeltaLateral(iTire Mod 4 + 4 * i)
            Next
            Return yData
        End If

        Return yData
    End Function

    Public Overrides Function GetPoints() As PointDouble()
        Dim xdata() As Double = GetXPoints()
        Dim ydata() As Double = CalculateYPoints(xdata)
        ' The point count follows xdata, so ydata must have at least as many entries.
        ReDim points(UBound(xdata))

        For i As Integer = 0 To UBound(xdata)
            points(i).x = xdata(i)
            points(i).y = ydata(i)
        Next
        CalculateMinMax()
        ' Overrides the x extent found by CalculateMinMax so that it matches the graph's fixed 0
        ' to 45 domain.
        xLow = 0.0
        xHigh = 45.0
        ' The line is clean until its hash changes, as TireLine.GetPoints leaves it.
        lastHash = GetHash()
        Return points
    End Function

    Public Overrides Function GetHash() As Integer
        ' Commas between values keep adjacent numbers from merging, so "1,2" and "12" give
        ' different keys.
        Dim key As String = ""
        key &= Me.tireIndex & ","
        key &= PBA_GraphType & "," & PBA_LineType & ","
        If Not (PBA Is Nothing) Then key &= PBA.GetHashCode & ","
        If Not (Me.parentGraph Is Nothing) Then
            key &= Me.parentGraph.X_Multiplier & ","
            key &= Me.parentGraph.Y_Multiplier & ","
            Dim iTire As Integer = tireIndex Mod 4
            Dim tireObj As TireObject = Me.parentGraph.CommonDataObject.GetTireObject(iTire Mod 4)
            If Not (tireObj Is Nothing) Then
                key &= tireObj.DNumberString & ","
                key &= (parentGraph.CommonDataObject.GetTire(iTire).Inflation) & ","
                key &= parentGraph.CommonDataObject.GlobalMu(iTire) & ","
                key &= tireObj.YearValue
                key &= parentGraph.CommonDataObject(iTire) & "," & Parent.CommonDataObject.universalMu
            End If
        End If
        If Not (markers Is Nothing) Then
            For Each marker As LineMarkerPoint In markers
                key &= marker.Value(Me) & ","
            Next
        End If
        ' Without state variables the key leaves out the domain and the state values.
        Dim state As StateVariables_Double = StateVariables
        If (state Is Nothing) Then
            Return key.GetHashCode
        End If
        If Not (Me.parentGraph Is Nothing) Then
            Dim rng As QUASATOR_Range = parentGraph.XDomain()
            key &= rng.Min & "," & rng.Max & "," & rng.Delta & ","
            ' Only the state values that the parent graph's flags require are added, so changes to
            ' any others do not change the hash.
            Dim required As Integer = parentGraph.GetStateVariablesRequired(False)
            If ((required And QUASATOR_StateVarFlag.Need_Camber) <> 0) Then key &= state.camber(Me.camberIndex) & ","
            If ((required And QUASATOR_StateVarFlag.Need_Fz) <> 0) Then key &= state.load(Me.loadIndex) & ","
            If ((required And QUASATOR_StateVarFlag.Need_SlipAngle) <> 0) Then key &= state.slipAngle(slipAngleIndex) & ","
            If ((required And QUASATOR_StateVarFlag.Need_SlipRatio) <> 0) Then key &= state.slipRatio(slipRatioIndex) & ","
            If ((required And QUASATOR_StateVarFlag.Need_Speed) <> 0) Then key &= state.speed & ","
            If ((required And QUASATOR_StateVarFlag.Need_Delta_Fz) <> 0) Then key &= parentGraph.deltaFz.GetHashCode & ","
            key &= parentGraph.combined
        End If
        Return key.GetHashCode
    End Function


End Class
