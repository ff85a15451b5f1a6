' Draws one tire's pressure-build results against lap number, drawing its data and graph type from
' a PressureBuildAnalysis. The constructor links the analysis to the shared CommonData and records
' the tire's location name and graph type. The title and y-axis label are chosen from that graph
' type, while the x axis is fixed at laps 0 to 45. Tick marks and point labels format lap values
' as whole lap numbers.
Imports Plot
Imports QUASATOR_Tire_Model
Imports QUASATOR_Tire_Loader

Public Class PressureBuildGraph
    Inherits TireGraph

    Public Const LAP_COLS As Integer = 9   '  Should be improved.

    Public PBA As PressureBuildAnalysis
    ''' <summary>
    ''' Copied from the analysis once at construction, so later changes to PBA.PBA_GraphType do not
    ''' change this graph's titles or labels.
    ''' </summary>
    Public PBA_GraphType As Integer

    Private TitleLocation As String
    ''' <summary>
    ''' Indexed by PBA.iTire, so that value must lie in 0 to 3 or the constructor throws.
    ''' </summary>
    Private Shared locations() As String = {"Left Front", "Right Front", "Left Rear", "Right Rear"}

    Public Sub New(ByVal cdata As CommonData, ByRef _PBA As PressureBuildAnalysis)
        MyBase.New(cdata, True)
        PBA = _PBA
        ' The analysis gets the same CommonData before anything on this graph reads from it.
        PBA.SetCommonData(cdata)
        Me.TitleLocation = locations(PBA.iTire)
        Me.PBA_GraphType = PBA.PBA_GraphType
    End Sub

    Public Overrides Property XDomain(Optional type As QUASATOR_XAxisType = QUASATOR_XAxisType.Undefined) As QUASATOR_Range
        Get
            ' Each read returns a new range, and the setter discards assignments, so the domain
            ' stays 0 to 45 in steps of 5, matching the ten lap values 0, 5, ..., 45 that
            ' PressureBuildLine uses.
            Return New QUASATOR_Range() With {.Min = 0.0, .Max = 45.0, .Delta = 5.0}
        End Get
        Set(value As QUASATOR_Range)

        End Set
    End Property

    Public Overrides ReadOnly Property XAxisLabel As String
        Get
            Return "Lap Number"
        End Get
    End Property

    Public Overrides ReadOnly Property YAxisLabel As String
        Get
            If PBA_GraphType = PressureBuildAnalysis.GraphTypes.LatUsage_Lap Then
                Return "Percent Lateral Usage"
            ElseIf PBA_GraphType = PressureBuildAnalysis.GraphTypes.LatPressure_Lap Then
                Return "Pressure"
            ElseIf PBA_GraphType = PressureBuildAnalysis.GraphTypes.PressureGraph Then
                Return "Pressure Build (psi)"
            ElseIf PBA_GraphType = PressureBuildAnalysis.GraphTypes.DeltaLatUsageVsLap Then
                Return "Percent Delta Lateral Usage"
            End If
            ' A graph type outside the four handled cases gets an empty label.
            Return ""
        End Get
    End Property

    Public Overrides ReadOnly Property TitleLine(index As Integer) As String
        Get
            ' Only the first title line has text; every other index is blank.
            If (index = 0) Then
                If (PBA_GraphType = PBA.PBA_PERCENT_USAGE) Then
                    Return TitleLocation + " Percent Lateral Usage"
                ElseIf (PBA_GraphType = PBA.PBA_GRAPH_PRESSURE) Then
                    Return TitleLocation + " Pressure vs Laps"
                ElseIf (PBA_GraphType = PBA.PBA_GRAPH_FITTED) Then
                    Return "Fitted Pressure Build vs Laps"
                ElseIf (PBA_GraphType = PBA.PBA_GRAPH_DELTA_USAGE) Then
                    Return "Delta Lateral Usage vs Laps"
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        End Get
    End Property

    Public Overrides Function GetPointLabel(x As Double, y As Double) As String
        ' For example x = 10 and y = 3.456 give "Lap 10: 3.5".
        Dim ret As String = "Lap " & x.ToString("0") & ": " & y.ToString("0.0")
        Return ret
    End Function

    ''' <summary>
    ''' Returns one marker per tick value, so 15.0 becomes "Lap 15" and 12.6 rounds to "Lap 13".
    ''' </summary>
    Private Function LapLabels(ByVal values() As Double) As Plot.AxisMarker()
        Dim ret(UBound(values)) As Plot.AxisMarker
        For value = 0 To UBound(values)
            ret(value).value = values(value)
            ret(value).name = "Lap " & values(value).ToString("0")
        Next
        Return ret
    End Function

    Public Overrides ReadOnly Property XTickConverter() As Plot.TickConverter
        Get
            Return New Plot.TickConverter(AddressOf LapLabels)
        End Get
    End Property
End Class
