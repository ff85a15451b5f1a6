''' <summary>
''' Supplies the data behind one Pareto chart of system gains: for the chosen Axis quantity it keeps
''' an array of Gains_PeratoPoint bars, each pairing a wheel position with one input to vary.
''' Setting Axis writes the title and subtitle and then rebuilds the points. This class only marks
''' points dirty, and each point computes its own value lazily. CommonDataObject subscribes to the
''' data's change event, so any data edit marks every point dirty and requests a redraw, and the
''' next Value read recomputes. Fonts come from the shared settings at construction.
''' </summary>
Public Class Gains_PeratoGraph
    Inherits QUASATOR_BasicPareto

#Region "Properties"
    '// axis determines what we are computing
    Public Enum CalculationType
        TotalFrontLateral
        TotalRearLateral
        StaticMargin
        YawMoment
    End Enum
    Dim common As CommonData
    Dim _dirty As Boolean
    Dim pts() As Gains_PeratoPoint
    ''' <summary>
    ''' There are ten colours, one per point index. EnsureArraySize hands them out by index, so no
    ''' layout may use more than ten points.
    ''' </summary>
    Dim defaultColors() As Color = {Color.Red, Color.FromArgb(255, 115, 0),
            Color.FromArgb(51, 255, 0), Color.FromArgb(0, 255, 179),
            Color.FromArgb(0, 217, 255), Color.FromArgb(0, 102, 255),
            Color.FromArgb(128, 0, 255), Color.FromArgb(242, 0, 255),
            Color.FromArgb(255, 0, 153), Color.FromArgb(153, 0, 51)}

    ''' <summary>
    ''' Changing this marks every existing point dirty, so their values are recomputed on the next
    ''' read.
    ''' </summary>
    Public Property Combined As Boolean
        Get
            Return _combined
        End Get
        Set(value As Boolean)
            _combined = value
            SetDirty()
        End Set
    End Property
    Dim _combined As Boolean
    Public Property Axis() As CalculationType
        Get
            Return _axis
        End Get
        Set(ByVal value As CalculationType)
            ' The field must be stored first, because SetupPoints reads Me.Axis to pick the
            ' layout.
            _axis = value

            'sets the 2 Tittles
            Dim t As String = ""
            Dim st As String = ""
            Select Case value
                Case CalculationType.TotalFrontLateral
                    t = "Total Front Lateral Force (Lbs)"
                    st = "(Plus Indicates More Total Front Axle Lateral Force For a Left Hand Turn)"
                Case CalculationType.TotalRearLateral
                    t = "Total Rear Lateral Force (Lbs)"
                    st = "(Plus Indicates More Total Rear Axle Lateral Force For a Left Hand Turn)"
                Case CalculationType.StaticMargin
                    t = "Static Margin Gain"
                    st = "(Plus Indicates Less Yaw Response To Steer Input For An Increase In Setup Factor)"
                Case CalculationType.YawMoment
                    t = "Yaw Moment Gain (Ft-Lbs)"
                    st = "(Plus Indicates More Yaw Moment In CC Direction For An Increase In Setup Factor)"
            End Select
            ' Index 0 is the main title and index 1 the subtitle.
            SetTitle(t, 0)
            SetTitle(st, 1)
            ' Rebuilds or relabels the point array. Reassigning each point's Position and
            ' IncrementType marks that point dirty.
            SetupPoints()
        End Set
    End Property
    Dim _axis As CalculationType
#End Region


    ''' <summary>
    ''' Applies the fonts from the shared settings object; only the constructor calls this.
    ''' </summary>
    Private Sub SetFromPreferences()
        Dim p As Tireopt_Settings = Singletons.SettingsInstance()
        SetAxisLabelFont(p.AxesFont)
        SetDataLabelFont(p.TickFont)
        SetTickFont(p.TickFont)
        SetTitleFont(0, p.TitleFont)
        SetSubtitleFont(p.SubtitleFont)
    End Sub
    Public Sub New(common As CommonData)
        SetFromPreferences()
        ' Assigning through the property rather than the field attaches the change handler.
        Me.CommonDataObject = common
    End Sub
    Public Property CommonDataObject() As CommonData
        Get
            Return common
        End Get
        Set(ByVal value As CommonData)
            ' Each assignment moves the DataChangedEvent handler to the new data. Assigning
            ' Nothing only removes it.
            If common IsNot Nothing Then RemoveHandler common.events.DataChangedEvent, AddressOf UpdateHandler
            common = value
            If value IsNot Nothing Then
                AddHandler common.events.DataChangedEvent, AddressOf UpdateHandler
                ' Right after construction pts is still Nothing, so this call has no effect until
                ' Axis has built points.
                SetDirty()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Runs on each DataChangedEvent of the bound data. Points are marked stale before the redraw
    ''' is requested, so the redraw reads recomputed values.
    ''' </summary>
    Private Sub UpdateHandler(sender As CommonData)
        SetDirty()
        RaiseRedrawGraphEvent()
    End Sub
    ''' <summary>
    ''' Only flags the points and computes nothing here; an unbuilt array is skipped.
    ''' </summary>
    Private Sub SetDirty()
        If pts IsNot Nothing Then
            For i = 0 To pts.Length - 1
                pts(i).SetDirty()
            Next
        End If
    End Sub

#Region "QUASATOR_ParetoInterface"
    ''' <summary>
    ''' Case Else is reached only for a value outside the four enum members.
    ''' </summary>
    Public Overrides ReadOnly Property AxisLabel As String
        Get
            Select Case Axis
                Case CalculationType.TotalFrontLateral : Return "Gain in Front Lateral Force Per Unit Change in System Factor"
                Case CalculationType.TotalRearLateral : Return "Gain in Rear Lateral Force Per Unit Change in System Factor"
                Case CalculationType.StaticMargin : Return "Gain in Static Margin Per Unit Change in System Factor"
                Case CalculationType.YawMoment : Return "Gain in Yaw Moment Per Unit Change in System Factor"
                Case Else : Return "undefined axis type"
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Keeps the existing points when the length already matches, so switching between the two
    ''' ten-point layouts reuses them. Otherwise every point is replaced by a new LF vertical-load
    ''' point, coloured from defaultColors by index, which SetupPoints then relabels.
    ''' </summary>
    Private Sub EnsureArraySize(ByVal size As Integer)
        If pts IsNot Nothing Then
            If (pts.Length = size) Then Return
        End If

        ' ReDim without Preserve discards the old points together with their cached values.
        ReDim pts(size - 1)
        For idx = 0 To size - 1
            pts(idx) = New Gains_PeratoPoint(Me, Gains_PeratoPoint.PositionType.LF, Gains_PeratoPoint.VariableType.VerticalLoad)
            pts(idx).Color = defaultColors(idx)
        Next
    End Sub
    ''' <summary>
    ''' Front lateral uses LF and RF for load, camber and slip (6 points). Rear lateral uses LR and
    ''' RR for load and slip (4 points). Static margin and yaw moment both use all four wheels for
    ''' slip and load, plus LF and RF camber (10 points). The order here fixes each bar's colour.
    ''' </summary>
    Private Sub SetupPoints()
        Select Case Me.Axis
            Case CalculationType.TotalFrontLateral
                EnsureArraySize(6)
                ' Left and right alternate for the same input, with the left wheel at even indexes
                ' and the right wheel at odd ones.
                pts(0).Position = Gains_PeratoPoint.PositionType.LF : pts(0).IncrementType = Gains_PeratoPoint.VariableType.VerticalLoad
                pts(1).Position = Gains_PeratoPoint.PositionType.RF : pts(1).IncrementType = Gains_PeratoPoint.VariableType.VerticalLoad
                pts(2).Position = Gains_PeratoPoint.PositionType.LF : pts(2).IncrementType = Gains_PeratoPoint.VariableType.CamberAngle
                pts(3).Position = Gains_PeratoPoint.PositionType.RF : pts(3).IncrementType = Gains_PeratoPoint.VariableType.CamberAngle
                pts(4).Position = Gains_PeratoPoint.PositionType.LF : pts(4).IncrementType = Gains_PeratoPoint.VariableType.SlipAngle
                pts(5).Position = Gains_PeratoPoint.PositionType.RF : pts(5).IncrementType = Gains_PeratoPoint.VariableType.SlipAngle
            Case CalculationType.TotalRearLateral
                EnsureArraySize(4)
                pts(0).Position = Gains_PeratoPoint.PositionType.LR : pts(0).IncrementType = Gains_PeratoPoint.VariableType.VerticalLoad
                pts(1).Position = Gains_PeratoPoint.PositionType.RR : pts(1).IncrementType = Gains_PeratoPoint.VariableType.VerticalLoad
                pts(2).Position = Gains_PeratoPoint.PositionType.LR : pts(2).IncrementType = Gains_PeratoPoint.VariableType.SlipAngle
                pts(3).Position = Gains_PeratoPoint.PositionType.RR : pts(3).IncrementType = Gains_PeratoPoint.VariableType.SlipAngle
            Case CalculationType.StaticMargin
                EnsureArraySize(10)
                pts(0).Position = Gains_PeratoPoint.PositionType.LF : pts(0).IncrementType = Gains_PeratoPoint.VariableType.SlipAngle
                pts(1).Position = Gains_PeratoPoint.PositionType.RF : pts(1).IncrementType = Gains_PeratoPoint.VariableType.SlipAngle
                pts(2).Position = Gains_PeratoPoint.PositionType.LR : pts(2).IncrementType = Gains_PeratoPoint.VariableType.SlipAngle
                pts(3).Position = Gains_PeratoPoint.PositionType.RR : pts(3).IncrementType = Gains_PeratoPoint.VariableType.SlipAngle
                pts(4).Position = Gains_PeratoPoint.PositionType.LF : pts(4).IncrementType = Gains_PeratoPoint.VariableType.VerticalLoad
                pts(5).Position = Gains_PeratoPoint.PositionType.RF : pts(5).IncrementType = Gains_PeratoPoint.VariableType.VerticalLoad
                pts(6).Position = Gains_PeratoPoint.PositionType.LR : pts(6).IncrementType = Gains_PeratoPoint.VariableType.VerticalLoad
                pts(7).Position = Gains_PeratoPoint.PositionType.RR : pts(7).IncrementType = Gains_PeratoPoint.VariableType.VerticalLoad
                pts(8).Position = Gains_PeratoPoint.PositionType.LF : pts(8).IncrementType = Gains_PeratoPoint.VariableType.CamberAngle
                pts(9).Position = Gains_PeratoPoint.PositionType.RF : pts(9).IncrementType = Gains_PeratoPoint.VariableType.CamberAngle
            Case CalculationType.YawMoment
                EnsureArraySize(10)
                pts(0).Position = Gains_PeratoPoint.PositionType.LF : pts(0).IncrementType = Gains_PeratoPoint.VariableType.SlipAngle
                pts(1).Position = Gains_PeratoPoint.PositionType.RF : pts(1).IncrementType = Gains_PeratoPoint.VariableType.SlipAngle
                pts(2).Position = Gains_PeratoPoint.PositionType.LR : pts(2).IncrementType = Gains_PeratoPoint.VariableType.SlipAngle
                pts(3).Position = Gains_PeratoPoint.PositionType.RR : pts(3).IncrementType = Gains_PeratoPoint.VariableType.SlipAngle
                pts(4).Position = Gains_PeratoPoint.PositionType.LF : pts(4).IncrementType = Gains_PeratoPoint.VariableType.VerticalLoad
                pts(5).Position = Gains_PeratoPoint.PositionType.RF : pts(5).IncrementType = Gains_PeratoPoint.VariableType.VerticalLoad
                pts(6).Position = Gains_PeratoPoint.PositionType.LR : pts(6).IncrementType = Gains_PeratoPoint.VariableType.VerticalLoad
                pts(7).Position = Gains_PeratoPoint.PositionType.RR : pts(7).IncrementType = Gains_PeratoPoint.VariableType.VerticalLoad
                pts(8).Position = Gains_PeratoPoint.PositionType.LF : pts(8).IncrementType = Gains_PeratoPoint.VariableType.CamberAngle
                pts(9).Position = Gains_PeratoPoint.PositionType.RF : pts(9).IncrementType = Gains_PeratoPoint.VariableType.CamberAngle
        End Select
    End Sub
    Private Sub CalculatePoints()

        Select Case Axis
            Case CalculationType.TotalFrontLateral
                EnsureArraySize(6)
        End Select
    End Sub
    ''' <summary>
    ''' This is zero until Axis has been set at least once.
    ''' </summary>
    Public Overrides ReadOnly Property PointCount As Integer
        Get
            If pts Is Nothing Then Return 0
            Return pts.Length
        End Get
    End Property

    ''' <summary>
    ''' An out-of-range index or an unbuilt array returns Nothing instead of throwing.
    ''' </summary>
    Default Public Overrides ReadOnly Property Point(index As Integer) As QUASATOR_ParetoPoint
        Get
            If pts Is Nothing Or index < 0 Then Return Nothing
            If Not index < pts.Length Then Return Nothing
            Return pts(index)
        End Get
    End Property
#End Region



End Class
