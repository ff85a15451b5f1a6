''' <summary>
''' Plots total rear lateral force against RR slip angle, with one ToeLine for each of the five toe
''' settings.
''' </summary>
Public Class ToeGraph
    Inherits TireGraph

    Dim source As TireGraph
    Public sendMessage As Boolean = False
    ''' <summary>
    ''' Builds the graph with the fixed RR slip angle and total rear lateral force axes. If cloning
    ''' sg yields Nothing, the constructor returns at once, so the axis types, lines and custom
    ''' ranges stay as the base constructor left them.
    ''' </summary>
    Public Sub New(ByVal common As CommonData, sg As TireGraph)

        MyBase.New(common, True)
        source = CType(sg.Clone(), TireGraph)
        If (source Is Nothing) Then Return
        MyBase.CommonDataObject = common
        MyBase.vehicleMode = True
        MyBase.XAxisType = QUASATOR_XAxisType.RRSlipAngle

        MyBase.YAxisType = QUASATOR_YAxisType.TotalRearLateralForce
        ' A fresh list must exist before generateLines runs, because generateLines starts by
        ' calling Clear on it.
        MyBase.lines = New ArrayList()
        generateLines()
        MyBase.customRanges = New TirePlotRanges()
        MyBase.font_axis = Nothing
        MyBase.font_title = Nothing
        MyBase.font_tick = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds the line list as five active ToeLine objects. The loop counter becomes the toe
    ''' setting in the last constructor argument, so toe 1 is at position 0 and toe 5 at position 4.
    ''' </summary>
    Private Sub generateLines()
        MyBase.lines.Clear()
        For i As Integer = 1 To 5
            ' Lines go in toe order 1 to 5, and ToeCSSlopeGraph reads them by position, so the
            ' order must stay. The tire index is 3 and the state is -1.
            Dim newLine As ToeLine = New ToeLine(Me, 3, -1, 0, 0, 0, 0, i)
            newLine.IsActive = True

            ' Each toe setting gets its own color so the five curves stay apart on one plot: 1
            ' red, 2 orange, 3 violet, 4 green, 5 blue.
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
            MyBase.lines.Add(newLine)
        Next
    End Sub

    Public Overrides Property XDomain(Optional type As QUASATOR_XAxisType = QUASATOR_XAxisType.Undefined) As QUASATOR_Range
        Get
            ' 0 to 4 at 0.05 spans 80 steps, and ToeCSSlopeLine reads points 0 to 80 of these
            ' lines. The setter ignores assignments.
            Return New QUASATOR_Range() With {
                .Max = 4,
                .Min = 0,
                .Delta = 0.05
            }
        End Get
        Set(value As QUASATOR_Range)

        End Set
    End Property

    Public Overrides ReadOnly Property XAxisLabel() As String
        Get
            Return "RR Slip Angle"
        End Get
    End Property

    Public Overrides ReadOnly Property YAxisLabel() As String
        Get
            ' The constructor sets YAxisType to TotalRearLateralForce, so this label shows unless
            ' the type is later changed, in which case Nothing is returned.
            If MyBase.YAxisType = QUASATOR_YAxisType.TotalRearLateralForce Then
                Return "Rear Total Lateral Force"
            End If
            Return Nothing
        End Get

    End Property
    ''' <summary>
    ''' These unit suffixes follow the axis labels, giving text such as "RR Slip Angle (deg)".
    ''' </summary>
    Public Overrides ReadOnly Property YAxisValue() As String
        Get
            Return " (lbs)"
        End Get

    End Property
    Public Overrides ReadOnly Property XAxisValue() As String
        Get
            Return " (deg)"
        End Get

    End Property
    Public Overrides ReadOnly Property TitleLine(ByVal index As Integer) As String
        Get
            ' Only index 0 has text, which matches TitleLineCount returning 1.
            If index = 0 Then
                Return "Total Rear Combined Lateral Force vs. RR Slip Angle"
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
