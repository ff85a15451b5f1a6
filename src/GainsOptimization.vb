''' <summary>
''' Builds the report pages for one CommonData set: a single-panel summary page, then two pages
''' holding two Pareto charts each. Every chart wraps its own Gains_PeratoGraph bound to the same
''' CommonData. Each graph's Axis is set after construction, and setting it is what builds that
''' graph's points.
''' </summary>
Public Class GainsOptimization
    Inherits QUASATOR_TireAnalysis

#Region "IDataAnalysis"
    Public Overrides ReadOnly Property Name As String
        Get
            Return "Full Vehicle System Gains"
        End Get
    End Property

    Protected Overrides Sub GeneratePages(args() As Object)
        'first check arguments
        Dim common As CommonData = CType(args(0), CommonData)
        If common Is Nothing Then Exit Sub

        AddPage("Summary Sheet")
        SetGridSize(1, 1)
        Dim p As TORDENEX_Grid2Slot = CurrentPage.GridObject.GetPanel(0, 0)
        Dim obj As New Gains_SummaryPage(common)
        p.Selectable = False
        p.DockPadding.All = 0
        p.Contents = obj


        AddPage("Lateral Force Gains")
        SetGridSize(1, 2)
        Dim obj_pareto As Gains_PeratoGraph
        Dim obj_viz As QUASATOR_ParetoVisualization
        ' A new graph for each panel keeps each chart's point array and titles separate, even
        ' though all of them share the same data.
        obj_pareto = New Gains_PeratoGraph(common)
        obj_pareto.Axis = Gains_PeratoGraph.CalculationType.TotalFrontLateral
        obj_viz = New QUASATOR_ParetoVisualization(obj_pareto)
        CurrentPage.GridObject.GetPanel(0, 0).Contents = obj_viz
        obj_pareto = New Gains_PeratoGraph(common)
        obj_pareto.Axis = Gains_PeratoGraph.CalculationType.TotalRearLateral
        obj_viz = New QUASATOR_ParetoVisualization(obj_pareto)
        CurrentPage.GridObject.GetPanel(0, 1).Contents = obj_viz

        AddPage("Static Margin & Yaw Moment Gain")
        SetGridSize(1, 2)
        obj_pareto = New Gains_PeratoGraph(common)
        obj_pareto.Axis = Gains_PeratoGraph.CalculationType.StaticMargin
        obj_viz = New QUASATOR_ParetoVisualization(obj_pareto)
        CurrentPage.GridObject.GetPanel(0, 0).Contents = obj_viz
        obj_pareto = New Gains_PeratoGraph(common)
        obj_pareto.Axis = Gains_PeratoGraph.CalculationType.YawMoment
        obj_viz = New QUASATOR_ParetoVisualization(obj_pareto)
        CurrentPage.GridObject.GetPanel(0, 1).Contents = obj_viz
    End Sub


#End Region

End Class
