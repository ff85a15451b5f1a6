''' <summary>
''' Plots cornering stiffness against total lateral force for five toe settings, drawn from another
''' tire graph. The constructor wraps the first five lines of the source graph in ToeCSSlopeLine
''' objects, numbered 1 to 5 and given fixed colors. Each of those lines then computes its own
''' points. The X range is fixed, and the axis labels and title are constant strings.
''' </summary>
Public Class ToeCSSlopeGraph
    Inherits TireGraph

    Dim source As TireGraph

    Public Sub New(ByVal common As CommonData, sg As TireGraph)

        MyBase.New(common, True)
        source = sg
        ' With no source, construction stops after the base constructor, so lines, ranges and axis
        ' types are left as the base set them.
        If (source Is Nothing) Then Return
        MyBase.CommonDataObject = common
        MyBase.vehicleMode = True
        MyBase.XAxisType = QUASATOR_XAxisType.RRSlipAngle

        MyBase.YAxisType = QUASATOR_YAxisType.TotalRearLateralForce
        MyBase.lines = New ArrayList()
        generateLines()
        MyBase.customRanges = New TirePlotRanges()
        MyBase.font_axis = Nothing
        MyBase.font_title = Nothing
        MyBase.font_tick = Nothing
    End Sub

    Private Sub generateLines()
        MyBase.lines.Clear()
        For i As Integer = 1 To 5
            ' Line i is built with toe number i from source line i-1. The toe number selects its
            ' legend text and its front slip angle offset.
            Dim newLine As ToeCSSlopeLine = New ToeCSSlopeLine(Me, 0, -1, 0, 0, 0, 0, i, CType(source.Line(i - 1), ToeLine))
            Select Case i
                Case 1
                    newLine.Appearance.LineColor = Color.Red
                    Exit Select
                Case 2
                    newLine.Appearance.LineColor = Color.Orange
                    Exit Select
                Case 3
                    newLine.Appearance.LineColor = Color.Violet
                    Exit Select
                Case 4
                    newLine.Appearance.LineColor = Color.Green
                    Exit Select
                Case 5
                    newLine.Appearance.LineColor = Color.Blue
                    Exit Select
            End Select
            ' Every line uses marker 0, replacing the marker the ToeCSSlopeLine constructor takes
            ' from settings.
            newLine.Appearance.MarkerIndex = 0

            MyBase.lines.Add(newLine)
        Next
    End Sub

    ''' <summary>
    ''' Always -500 to 3500 with step 0.05. The setter ignores its value, so the range cannot be
    ''' changed.
    ''' </summary>
    Public Overrides Property XDomain(Optional type As QUASATOR_XAxisType = QUASATOR_XAxisType.Undefined) As QUASATOR_Range
        Get
            Return New QUASATOR_Range() With {
                .Max = 3500,
                .Min = -500,
                .Delta = 0.05}
        End Get
        Set(value As QUASATOR_Range)

        End Set
    End Property

    Public Overrides ReadOnly Property XAxisLabel() As String
        Get
            Return "Rear Axle Total Lateral Force"
        End Get
    End Property

    Public Overrides ReadOnly Property YAxisLabel() As String
        Get
            ' Gives a label only for the TotalRearLateralForce axis type set in the constructor.
            If MyBase.YAxisType = QUASATOR_YAxisType.TotalRearLateralForce Then
                Return "Rear Axle Cornering Stiffness "
            End If
            Return Nothing
        End Get

    End Property
    Public Overrides ReadOnly Property YAxisValue() As String
        Get
            Return " (lbs/deg)"
        End Get

    End Property
    Public Overrides ReadOnly Property XAxisValue() As String
        Get
            Return " (lbs)"
        End Get

    End Property

    ''' <summary>
    ''' Only index 0 has text, which matches TitleLineCount of 1.
    ''' </summary>
    Public Overrides ReadOnly Property TitleLine(ByVal index As Integer) As String
        Get
            If index = 0 Then
                Return "Rear Axle Cornering Stiffness vs. Total Rear Axle Force"
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public Overrides ReadOnly Property TitleLineCount() As Integer
        Get
            Return 1
        End Get
    End Property


End Class
