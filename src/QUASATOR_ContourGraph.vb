' Shows, for one tire of the current state, how far each combination of slip angle and camber
' falls below the best lateral grip available at that slip angle. findLines samples a 50 by 150
' grid through the tire model's lateral calculation and sorts the shortfall into 25 bands of 20
' units each, returning grid indices per band. createIt turns those indices back into degrees
' using the offsets that findLines has just set, so findLines must run first. DataChanged and
' UpdateContourGraph drop the old band lines and rebuild them, and GetHash fingerprints the inputs
' so that cached bitmaps can be matched.
Imports System.ComponentModel
Imports System.IO.Path
Imports System.Linq
Imports System.Drawing
Imports System.Math
Imports QUASATOR_Tire_Model

Imports QUASATOR_Common
Imports QUASATOR_Common.Util
Imports QUASATOR_Common.Singletons
Imports System.Windows.Forms

Public Class QUASATOR_ContourGraph
    Inherits QUASATOR_BasicGraph

    Public Shared gVisList(3) As QUASATOR_GraphVisualization

    ''' <summary>
    ''' Band n is drawn in colors(n). Only the first 25 entries are reached, because the band code
    ''' clamps bands to 0 through 24.
    ''' </summary>
    Public Shared colors As Drawing.Color() = {Drawing.Color.Yellow, Drawing.Color.YellowGreen, Drawing.Color.Green, _
    Drawing.Color.Aquamarine, Drawing.Color.Cyan, Drawing.Color.Olive, Drawing.Color.Orange, Drawing.Color.Silver, _
    Drawing.Color.Blue, Drawing.Color.BlueViolet, Drawing.Color.Chartreuse, _
    Drawing.Color.Coral, Drawing.Color.CornflowerBlue, Drawing.Color.Cornsilk, Drawing.Color.Crimson, _
    Drawing.Color.DarkBlue, Drawing.Color.DarkCyan, Drawing.Color.DarkGoldenrod, Drawing.Color.DarkGray, _
    Drawing.Color.Firebrick, Drawing.Color.Tomato, Drawing.Color.HotPink, Drawing.Color.Navy, _
    Drawing.Color.IndianRed, Drawing.Color.Turquoise, Drawing.Color.AliceBlue, Drawing.Color.Khaki, _
    Drawing.Color.Lavender, Drawing.Color.PeachPuff, Drawing.Color.Maroon, Drawing.Color.MintCream}

    Public tireIndex As Integer = 0
    ''' <summary>
    ''' Copied from the common data's current state index when the graph is constructed.
    ''' </summary>
    Public stateIndex As Integer = -1

    Public common As CommonData

    ''' <summary>
    ''' c is stored before assigning through CommonDataObject, so the setter's unhook step and its
    ''' new subscription to DataChangedEvent both target the same object.
    ''' </summary>
    Public Sub New(ByRef c As CommonData, t As Integer)
        MyBase.New()
        common = c
        stateIndex = common.currentStateIndex
        CommonDataObject = common
        tireIndex = t
    End Sub

    Public Sub createIt()
        ' Without a tire object at this index, no titles or lines are built and the view ranges
        ' stay as they were.
        If CommonDataObject.GetTireObject(tireIndex) Is Nothing Then Return
        Me.TitleLine(0) = "Optimum Camber vs. Slip Angle"
        Me.TitleLine(1) = "Specified Vertical Loads - " & CommonDataObject.GetTireObject(tireIndex).DisplayName(-1)

        ' Each results(z) begins with a placeholder point at index 0. A band therefore has real
        ' points only when Length > 1, and the copy below reads from index 1.
        Dim results As Point()() = findLines()

        For z As Integer = 0 To 24
            If results(z).Length > 1 Then


                Dim theLine As New QUASATOR_ContourLine(Me, 0, -1, 0, 0, 0, 0)

                ReDim theLine.y(results(z).Length - 2)
                ReDim theLine.x(results(z).Length - 2)
                For y As Integer = 0 To results(z).Length - 2
                    ' Indices map back to degrees with the same interval and offset findLines
                    ' used. For tire 1 with state camber -3, camberOffset is 7, so camber index 25
                    ' becomes -0.08*25+7 = 5, and slip index 10 becomes 0.1*10+2 = 3.
                    theLine.x(y) = slipAngInterval * results(z)(y + 1).X + slipAngOffset
                    theLine.y(y) = camberAngInterval * results(z)(y + 1).Y + camberOffset
                Next

                theLine.colorAbove = colors(z)

                theLine.Appearance = New Tireopt_LineAppearance
                theLine.Appearance.LineColor = colors(z)

                theLine.Appearance.MarkerType = Plot_XY.MarkerTypes.Triangle

                theLine.Appearance.LineType = Plot_XY.LineTypes.None
                theLine.IsActive = True
                ' Band z covers shortfalls from 20z to 20z+20, written as three-digit negatives; z
                ' = 1 gives -020  to  -040.
                theLine.LegendFormat = ((0 - z) * 20).ToString("000") & "  to  " & ((0 - (z + 1)) * 20).ToString("000")
                theLine.GetLegendName()
                Me.AddLine(CType(theLine, TireLine))
            End If
        Next
        SetTitleFont(1, Singletons.SettingsInstance()._subtitleFont)

        If Not parent Is Nothing Then
            ' The camber is rounded with Math.Round's default to-even rule and clamped to -8..2,
            ' the same way findLines does it. Tires 0 and 2 then flip its sign, matching the
            ' negative multFactor findLines gives those tires.
            Dim camber As Double = common.GetCurrentState.camber(tireIndex)
            camber = Round(camber)

            If tireIndex = 0 Or tireIndex = 2 Then
                If camber > 2 Then
                    camber = 2
                End If
                If camber < -8 Then
                    camber = -8
                End If
                camber *= -1
            Else
                If camber > 2 Then
                    camber = 2
                End If
                If camber < -8 Then
                    camber = -8
                End If

            End If

            parent.View.YRange.Tick_Automatic = QUASATOR_GraphViewSettings.TickMode.SpecifiedSize
            parent.View.YRange.Tick_Value = 0.25

            ' Tires 0 and 1 get a 4-degree window around that camber. For example, tire 0 at state
            ' camber -3.4 rounds to -3, flips to 3 and shows 1 to 5. The other tires use fixed
            ' windows, and the X range ends up 0 to 4 for every tire.
            If tireIndex = 0 Or tireIndex = 1 Then
                parent.View.YRange.Min = (camber - 2).ToString()
                parent.View.YRange.Max = (camber + 2).ToString()
            ElseIf tireIndex = 2 Then
                parent.View.YRange.Min = "0"
                parent.View.YRange.Max = "3"
                parent.View.XRange.Min = "0"
                parent.View.XRange.Max = "4"

            Else
                parent.View.YRange.Min = "-3"
                parent.View.YRange.Max = "0"

            End If
            parent.View.XRange.Min = "0"
            parent.View.XRange.Max = "4"


        End If

    End Sub

    Public Overrides ReadOnly Property XAxisLabel As String
        Get
            Return "Slip Angle (deg)"
        End Get
    End Property

    Public Overrides ReadOnly Property YAxisLabel As String
        Get
            Return "Camber Angle (deg)"
        End Get
    End Property
    Public Overrides ReadOnly Property YAxisValue As String
        Get
            Return ""
        End Get
    End Property
    Public Overrides ReadOnly Property XAxisValue As String
        Get
            Return ""
        End Get
    End Property
    ''' <summary>
    ''' Shadows the base default property and reads and writes the inherited titles array directly.
    ''' TitleLineCount reports the two lines createIt fills.
    ''' </summary>
    Default Public Shadows Property TitleLine(ByVal index As Integer) As String
        Get
            Return titles(index)
        End Get
        Set(ByVal value As String)
            titles(index) = value
        End Set
    End Property
    Public Overrides ReadOnly Property TitleLineCount As Integer
        Get
            Return 2
        End Get
    End Property

    ''' <summary>
    ''' Grid spacing and sizes for findLines: 50 slip samples 0.1 apart and 150 camber samples 0.08
    ''' apart. The negative step makes camber decrease from camberOffset.
    ''' </summary>
    Public slipAngInterval As Double = 0.1
    Public slipAngLength As Integer = 50
    Public camberAngInterval As Double = -0.08
    Public camberAngLength As Integer = 150

    ''' <summary>
    ''' Every findLines call overwrites both offsets, and createIt reads them back to convert
    ''' indices to degrees.
    ''' </summary>
    Public camberOffset As Double = 0


    Public slipAngOffset As Double = 3

    Public parent As QUASATOR_GraphVisualization

    ''' <summary>
    ''' Returns pointArray, the shared per-band arrays of (slip index, camber index) points, and
    ''' also fills allResults with each cell's band color. Tires 0 and 1 start the camber grid from
    ''' the rounded state camber clamped to -8..2, while higher tires use fixed values.
    ''' </summary>
    Public Function findLines() As Point()()

        Dim c As CommonData = common

        camberOffset = 1
        Dim AdditionAngle As Double = 0
        Dim multFactor As Integer = 1

        Dim camber As Double = c.GetCurrentState.camber(tireIndex)
        camber = Round(camber)
        If tireIndex = 0 Then
            If camber > 2 Then
                camber = 2
            End If

            If camber < -8 Then
                camber = -8
            End If
            multFactor = -1
            AdditionAngle = -2
        ElseIf tireIndex = 1 Then

            If camber > 2 Then
                camber = 2
            End If

            If camber < -8 Then
                camber = -8
            End If
            AdditionAngle = 2
        ElseIf tireIndex = 2 Then
            camber = -2
            multFactor = -1
            AdditionAngle = -2
        Else
            camber = -1
            AdditionAngle = 2
        End If
        ' For tire 0 with state camber -3, the clamp keeps -3, the sign flip gives 3, and adding 2
        ' makes camberOffset 5. Camber samples then run from 5 down to 5 - 0.08*149 = -6.92.
        camber *= multFactor
        camberOffset = camber

        If tireIndex = 0 Then
            camberOffset += 2
        ElseIf tireIndex = 2 Then
            camberOffset += 1.5
        Else
            camberOffset += 10
        End If

        ' Upper bounds of 50 and 150 make allResults one larger than the grid in each dimension,
        ' so every slip and camber index fits.
        ReDim allResults(slipAngLength, camberAngLength)

        Dim sVar As StateVariables_Double = c.GetCurrentState()
        Dim load As Double = sVar.load(tireIndex)

        ' Load is clamped to 250..3500 before it reaches the tire model.
        If load < 250 Then load = 250
        If load > 3500 Then load = 3500

        Dim slipAngs(slipAngLength - 1) As Double
        Dim inc As Double = 0

        ' Both branches set the same values, and inc is reset to zero just below, so slip samples
        ' run from 2.0 to 6.9 in steps of 0.1.
        If load > 2000 Then
            slipAngOffset = 2
            inc = 1
        Else
            slipAngOffset = 2
            inc = 1
        End If

        If load > 2999 Then
            inc = 1
        End If
        inc = 0

        For x As Integer = 0 To slipAngs.Length - 1
            slipAngs(x) = x * slipAngInterval + slipAngOffset + inc
        Next
        Dim camberAngs(camberAngLength - 1) As Double
        For x As Integer = 0 To camberAngs.Length - 1
            camberAngs(x) = x * camberAngInterval + camberOffset
        Next

        Dim differenceValues(slipAngs.Length - 1, camberAngs.Length - 1) As Double

        Dim t As TA_Tire = c.GetTire(tireIndex)

        Dim tFunction As TA_Tire.TireCalculation = t.GetTireCalculationFunction(QUASATOR_YAxisType.Lateral)
        Dim maxAy(slipAngs.Length - 1) As Double
        Dim maxatCamber(camberAngs.Length - 1, slipAngs.Length - 1) As Double

        For x As Integer = 0 To slipAngs.Length - 1
            For y As Integer = 0 To camberAngs.Length - 1
                ' The magnitude of the model result is kept. Slip ratio is divided by 20, and the
                ' camber passed in is multFactor times (sample + AdditionAngle); for tire 0,
                ' sample 5 gives -(5 - 2) = -3.
                Dim tempAy = Abs(-tFunction(load, slipAngs(x), sVar.slipRatio(tireIndex) / 20,
                                           multFactor * (camberAngs(y) + AdditionAngle), sVar.speed, 10, c.GlobalMu(tireIndex),
                                           True))

                maxatCamber(y, x) = tempAy
            Next
        Next


        ' maxAy keeps, for each slip angle, the largest value over all camber samples. A NaN in
        ' camber row 0 leaves the maximum NaN, because every comparison with NaN is false, so that
        ' slip angle's shortfalls all become NaN.
        For x As Integer = 0 To slipAngs.Length - 1
            maxAy(x) = maxatCamber(0, x)
            For y As Integer = 1 To camberAngs.Length - 1
                If maxatCamber(y, x) > maxAy(x) Then
                    maxAy(x) = maxatCamber(y, x)
                End If
            Next
        Next

        For x As Integer = 0 To slipAngs.Length - 1
            For y As Integer = 0 To camberAngs.Length - 1
                ' Shortfall from the best camber at this slip angle. Zero marks the optimum, and
                ' larger values fall into higher bands.
                differenceValues(x, y) = maxAy(x) - maxatCamber(y, x)
            Next
        Next

        ' Each band is reset to a one-element array whose default point at index 0 acts as a
        ' placeholder. Appended points follow it, which is why createIt skips element 0.
        For x As Integer = 0 To pointArray.Length - 1
            ReDim pointArray(x)(0)
        Next

        For camberindex As Integer = 0 To differenceValues.GetUpperBound(1)
            For slipindex As Integer = 0 To differenceValues.GetUpperBound(0)
                ' An exception in one cell, such as an overflow when converting an infinite
                ' shortfall, is logged, and that cell is skipped without stopping the scan.
                Try


                    If Not Double.IsNaN(differenceValues(slipindex, camberindex)) Then
                        ' Floor rounds down, so band n holds points from 20n up to 20n+20 below
                        ' the best grip. For example, 30 maps to band 1, and 50 maps to band 2.
                        Dim ncolor As Integer = CInt(Floor(differenceValues(slipindex, camberindex) / 20))
                        ' Bands above 24 collect into band 24 and negative bands into band 0, so
                        ' every non-NaN cell lands in one of the 25 arrays. Each append grows the
                        ' array by one.
                        If (ncolor >= 0 And ncolor < 25) Then
                            ReDim Preserve pointArray(ncolor)(pointArray(ncolor).Length)
                            pointArray(ncolor)(pointArray(ncolor).Length - 1) = New Point(slipindex, camberindex)
                            allResults(slipindex, camberindex) = colors(ncolor)
                        ElseIf (ncolor < 0) Then
                            ReDim Preserve pointArray(0)(pointArray(0).Length)
                            pointArray(0)(pointArray(0).Length - 1) = New Point(slipindex, camberindex)
                            allResults(slipindex, camberindex) = colors(0)
                        ElseIf (ncolor >= 25) Then
                            ReDim Preserve pointArray(24)(pointArray(24).Length)
                            pointArray(24)(pointArray(24).Length - 1) = New Point(slipindex, camberindex)
                            allResults(slipindex, camberindex) = colors(24)
                        End If

                    Else
                        ' A NaN cell gets band 0's color in allResults but no point, so it appears
                        ' in no line.
                        allResults(slipindex, camberindex) = colors(0)
                    End If


                Catch ex As Exception
                    Util.WriteErrorLog("QUASATOR_ContourGraph.findLines", ex)
                End Try
            Next
        Next
        ' Clears the flag that Update_PageContourGraphs sets before it asks for a rebuild.
        Singletons.contourDataChanged(tireIndex) = False

        Return pointArray

    End Function

    ''' <summary>
    ''' Value must not be Nothing, since the setter subscribes to its events. Removing the handler
    ''' first keeps a single subscription even when the same object is assigned again, as
    ''' DataChanged does with its sender.
    ''' </summary>
    Public Property CommonDataObject() As CommonData
        Get
            Return common
        End Get
        Set(ByVal Value As CommonData)
            If Not common Is Nothing Then
                RemoveHandler common.events.DataChangedEvent, AddressOf DataChanged
            End If
            common = Value
            AddHandler common.events.DataChangedEvent, AddressOf DataChanged
        End Set
    End Property

    Private Sub DataChanged(ByVal sender As CommonData)
        ' Nothing happens unless the shared inContourGraphs and allowEvent flags are both set. A
        ' missing sender, or one with no states, is also ignored.
        If Not Singletons.inContourGraphs Then Return

        If (Not Singletons.allowEvent) Then
            Return
        End If


        If sender Is Nothing Then Return
        If sender.StateCount = 0 Then Return


        Dim done As Boolean = False
        ' Cached entries, except the last slot, are searched for one with the current state index
        ' and a matching input hash. A match skips the rebuild, but the redraw below still
        ' happens. With the initial single slot, the search is skipped.
        If contourBitmaps.Length <> 1 Then
            For i As Integer = 0 To contourBitmaps.Length - 2
                If contourBitmaps(i).stateIndex = Me.CommonDataObject.currentStateIndex Then
                    If contourBitmaps(i).contourHash = GetHash() Then
                        done = True
                    End If
                End If
            Next
        End If

        If (Not done) Then
            ' Removes the front line up to 25 times, once for each band line createIt can add,
            ' before rebuilding.
            For x As Integer = 0 To 24
                If lines.Count > 0 Then
                    Dim firstLine As QUASATOR_ContourLine = CType(lines.Item(0), QUASATOR_ContourLine)
                    RemoveCountourLine(firstLine)
                End If
            Next

            createIt()
        End If

        hashStr = GetHash()
        Me.RaiseRedrawGraphEvent()

        ' Re-assigning the sender moves the subscription to it.
        CommonDataObject = sender

    End Sub

    ''' <summary>
    ''' Same rebuild as DataChanged, without the cache check, followed by a new hash and a redraw
    ''' request.
    ''' </summary>
    Public Sub UpdateContourGraph()
        For x As Integer = 0 To 24
            If lines.Count > 0 Then
                Dim firstLine As QUASATOR_ContourLine = CType(lines.Item(0), QUASATOR_ContourLine)
                RemoveCountourLine(firstLine)
            End If
        Next
        Me.createIt()
        hashStr = GetHash()
        Me.RaiseRedrawGraphEvent()

    End Sub

    Public Sub RemoveCountourLine(ByRef line As QUASATOR_ContourLine)
        If lines.Contains(line) Then
            lines.Remove(line)
        End If
    End Sub

    ''' <summary>
    ''' Joins tire identity, inflation, grip factor, year, the current state's inputs for this tire,
    ''' the state index and the full-screen flag into one comma-separated string and hashes it.
    ''' Without a current state, the current millisecond is appended, so two such calls rarely agree
    ''' and cached entries are unlikely to match.
    ''' </summary>
    Public Function GetHash() As Integer
        Dim composite As String = ""
        composite &= tireIndex & ","
        Dim tObj As TireObject = CommonDataObject.GetTireObject(tireIndex)

        If Not tObj Is Nothing Then
            composite &= tObj.DNumberString & ","
            composite &= CType(CommonDataObject.GetTire(tireIndex), QUASATOR_Tire_Model.QUASATOR_Tire).Inflation & ","

            composite &= CommonDataObject.GlobalMu(tireIndex) & ","
            composite &= tObj.YearValue & ","
        End If

        Dim stateVar = CommonDataObject.GetCurrentState
        If stateVar Is Nothing Then
            Return (composite & DateTime.Now.Millisecond.ToString).GetHashCode
        End If

        composite &= stateVar.load(tireIndex) & ","

        composite &= stateVar.camber(tireIndex) & ","
        composite &= stateVar.slipAngle(tireIndex) & ","
        composite &= stateVar.slipRatio(tireIndex) & ","

        composite &= stateVar.speed & ","

        composite &= CommonDataObject.currentStateIndex.ToString & ","

        If Not parent Is Nothing Then
            composite &= parent.inFullScreen
        End If

        Return composite.GetHashCode
    End Function


    ''' <summary>
    ''' Starts with one empty slot; DataChanged searches every entry except the last.
    ''' </summary>
    Public contourBitmaps(0) As contourData

    ''' <summary>
    ''' Band color for each (slip index, camber index) cell from the latest findLines run.
    ''' </summary>
    Public allResults(,) As Color

    ''' <summary>
    ''' Per-band point lists for bands 0 to 24. Every findLines call resets and refills them before
    ''' returning them to createIt.
    ''' </summary>
    Public pointArray(24)() As Point

    Public actualCamber As Integer = -1
    Public actualSlip As Integer = -1


    Public hashStr As Integer
    ''' <summary>
    ''' Removes the " - (Graphs Not Updated)" marker from the optimization label. Then, for every
    ''' slot of the current grid that holds a contour graph, it marks that graph's tire as changed,
    ''' rebuilds the graph and refreshes its visualization. Without a current grid, nothing changes.
    ''' </summary>
    Public Shared Sub Update_PageContourGraphs()

        With Singletons.myMain.vehicleMode

            Dim w As TORDENEX_Grid2 = Util.CurrentGrid()
            If w Is Nothing Then
                Return
            End If

            If .lbl_OptimizationName.Text.IndexOf("(Graphs Not Updated)") <> -1 Then
                .lbl_OptimizationName.Text = .lbl_OptimizationName.Text.Remove(
                        .lbl_OptimizationName.Text.IndexOf(" - (Graphs Not Updated)"), " - (Graphs Not Updated)".Length)
            End If
            For x As Integer = 0 To w.slotLength - 1


                If TypeOf w(x).Contents Is QUASATOR_GraphVisualization Then
                    Dim viz As QUASATOR_GraphVisualization = w(x).Contents
                    If TypeOf viz.graph Is QUASATOR_ContourGraph Then
                        Dim sGraph As QUASATOR_ContourGraph = viz.graph
                        Singletons.contourDataChanged(sGraph.tireIndex) = True
                        sGraph.UpdateContourGraph()

                        viz.Refresh_Graph()
                    End If
                End If
            Next


        End With


    End Sub

End Class

''' <summary>
''' Cache entry that pairs an input hash and a state index with a clone of the bitmap, so the stored
''' image is a separate instance from the one passed in.
''' </summary>
Public Class contourData
    Public contourHash As Integer
    Public contourBmp As Bitmap
    Public stateIndex As Integer = -1
    Public Sub New(ByRef cH As Integer, ByRef cB As Bitmap, ByRef sI As Integer)
        contourHash = cH
        contourBmp = CType(cB.Clone(), Bitmap)
        stateIndex = sI
    End Sub
End Class

Public Class QUASATOR_ContourLine
    Inherits TireLine
    ''' <summary>
    ''' The tire index and the four other indices are clamped to zero or above, and the state source
    ''' to -1 or above.
    ''' </summary>
    Public Sub New(ByRef parent As QUASATOR_ContourGraph,
                   ByVal tire As Integer, ByVal state As Integer, ByVal camber As Integer, ByVal load As Integer,
                   ByVal slipAngle As Integer, ByVal slipRatio As Integer)

        pG = parent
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


        Dim x() As Double = findLine()

    End Sub
    ''' <summary>
    ''' Returns the band text that createIt set in LegendFormat.
    ''' </summary>
    Public Overrides Function GetLegendName() As String
        Return LegendFormat.ToString
    End Function

    ''' <summary>
    ''' Ignores xdata and returns the stored y values, so the line plots exactly the points createIt
    ''' copied in.
    ''' </summary>
    Public Overrides Function CalculateYPoints(xdata() As Double) As Double()
        Return y
    End Function

    Public Overrides Function GetXPoints() As Double()
        Return x
    End Function
    Private _active As Boolean
    ''' <summary>
    ''' Reads return True whatever value was last assigned.
    ''' </summary>
    Public Overrides Property IsActive() As Boolean
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            _active = Value
        End Set
    End Property

    Public x() As Double
    Public y() As Double
    Public colorAbove As System.Drawing.Color

    Public pG As QUASATOR_ContourGraph

    ''' <summary>
    ''' Returns 41 values from 0 to 2 in steps of 0.05.
    ''' </summary>
    Public Function findLine() As Double()
        Dim xd(40) As Double
        For x As Integer = 0 To 40
            xd(x) = x * 0.05
        Next
        Return xd
    End Function

    ''' <summary>
    ''' Hashes a comma-joined string of the tire index, the graph multipliers, tire identity, marker
    ''' values, the state variables whose flag bits the parent graph reports as required, and its
    ''' combined setting. Without state variables, the hash covers only the parts gathered before
    ''' that check.
    ''' </summary>
    Public Overrides Function GetHash() As Integer
        Dim composite As String = ""
        composite &= tireIndex & ","

        If Not parentGraph Is Nothing Then
            composite &= parentGraph.X_Multiplier & ","
            composite &= parentGraph.Y_Multiplier & ","

            Dim tObj As TireObject = parentGraph.CommonDataObject.GetTireObject(tireIndex)

            If Not tObj Is Nothing Then
                composite &= tObj.DNumberString & ","
                composite &= CType(parentGraph.CommonDataObject.GetTire(tireIndex), QUASATOR_Tire_Model.QUASATOR_Tire).Inflation & ","
                composite &= tObj.YearValue
            End If
        End If
        If Not markers Is Nothing Then
            For Each m As LineMarkerPoint In markers
                composite &= m.Value(Me) & ","
            Next
        End If

        Dim sVar As StateVariables_Double = StateVariables
        If sVar Is Nothing Then
            Return (composite).GetHashCode
        End If

        If Not parentGraph Is Nothing Then
            Dim vars As Integer = parentGraph.GetStateVariablesRequired(False)

            If vars And QUASATOR_StateVarFlag.Need_Fz Then composite &= sVar.load(loadIndex) & ","
            If vars And QUASATOR_StateVarFlag.Need_SlipRatio Then composite &= sVar.slipRatio(slipRatioIndex) & ","
            If vars And QUASATOR_StateVarFlag.Need_Speed Then composite &= sVar.speed & ","

            composite &= parentGraph.combined
        End If

        Return composite.GetHashCode
    End Function
End Class
