''' <summary>
''' Builds one analysis page with four optimum-camber contour graphs, one for each tire index from 0
''' to 3, plus a legend strip. Each graph goes through the same steps: build and update the contour
''' data, wrap it in a visualization and link it back through parent, and set its load subtitle from
''' the tire's display name when that tire exists. It is then placed in its grid panel, created and
''' redrawn, and stored in the shared QUASATOR_ContourGraph.gVisList slot that matches its index.
''' </summary>
Public Class CamberOptimization
	Inherits QUASATOR_TireAnalysis


	Protected Overrides Sub GeneratePages(args() As Object)
		' Create the single graph page in the QUASATOR_Tire Analysis
        Dim common = DirectCast(args(0), CommonData)

        ' Without CommonData no page is added at all.
        If (common Is Nothing) Then
            Return
        End If

		AddPage("Contour Graphs")
		SetGridSize(2, 3)

        Dim cont As New QUASATOR_ContourGraph(common, 0)
        cont.UpdateContourGraph()
		Dim gv1 As New QUASATOR_GraphVisualization(cont)
		cont.parent = gv1

        ' The subtitle names the tire only when tire slot 0 holds a tire object; otherwise the
        ' generic label stands.
        If common.GetTireObject(0) IsNot Nothing Then
            cont.titles(1) = "Specified Vertical Loads - " + common.GetTireObject(0).DisplayName
        Else
            cont.titles(1) = "Specified Vertical Loads"
        End If

		CurrentPage.GridObject.GetPanel(0, 0).Contents = gv1
		cont.createIt()
		gv1.RedrawGraph(gv1.graph)

		' ReDim Preserve fixes titles at two entries, indices 0 and 1, and keeps their contents;
		' the main title is written after the first redraw.
		ReDim Preserve cont.titles(1)
		cont.titles(0) = "Optimum Camber vs. Slip Angle"
		' Slot 0 of the shared gVisList holds tire index 0, and the blocks below fill slots 1 to 3
		' the same way, so code that reads the list by index gets the matching tire's
		' visualization.
		QUASATOR_ContourGraph.gVisList(0) = gv1

        ' Same sequence for tire index 1, which goes in panel (1,0); indices 2 and 3 follow in
        ' panels (0,1) and (1,1).
        cont = New QUASATOR_ContourGraph(common, 1)
        cont.UpdateContourGraph()
		Dim gv2 As New QUASATOR_GraphVisualization(cont)
		cont.parent = gv2

		CurrentPage.GridObject.GetPanel(1, 0).Contents = gv2

        If common.GetTireObject(1) IsNot Nothing Then
            cont.titles(1) = "Specified Vertical Loads - " + common.GetTireObject(1).DisplayName
        Else
            cont.titles(1) = "Specified Vertical Loads"
        End If

		cont.createIt()
		gv2.RedrawGraph(gv2.graph)

		ReDim Preserve cont.titles(1)
		cont.titles(0) = "Optimum Camber vs. Slip Angle"
		QUASATOR_ContourGraph.gVisList(1) = gv2

        cont = New QUASATOR_ContourGraph(common, 2)
        cont.UpdateContourGraph()
		Dim gv3 As New QUASATOR_GraphVisualization(cont)
		cont.parent = gv3

        If common.GetTireObject(2) IsNot Nothing Then
            cont.titles(1) = "Specified Vertical Loads - " + common.GetTireObject(2).DisplayName
        Else
            cont.titles(1) = "Specified Vertical Loads"
        End If
        CurrentPage.GridObject.GetPanel(0, 1).Contents = gv3
		cont.createIt()
		gv3.RedrawGraph(gv3.graph)

		ReDim Preserve cont.titles(1)
		cont.titles(0) = "Optimum Camber vs. Slip Angle"
		QUASATOR_ContourGraph.gVisList(2) = gv3

        cont = New QUASATOR_ContourGraph(common, 3)
        cont.UpdateContourGraph()

		Dim gv4 As New QUASATOR_GraphVisualization(cont)
		cont.parent = gv4

        If common.GetTireObject(3) IsNot Nothing Then
            cont.titles(1) = "Specified Vertical Loads - " + common.GetTireObject(3).DisplayName
        Else
            cont.titles(1) = "Specified Vertical Loads"
        End If

		CurrentPage.GridObject.GetPanel(1, 1).Contents = gv4
		cont.createIt()
		gv4.RedrawGraph(gv4.graph)
		ReDim Preserve cont.titles(1)
		cont.titles(0) = "Optimum Camber vs. Slip Angle"
		QUASATOR_ContourGraph.gVisList(3) = gv4

		Dim legend As New CamberOptimization_Legend
		legend.Dock = DockStyle.Fill
		' The legend gets the merged cells (0,2) to (1,2). The panel's minimum size is the
		' legend's own size, and the panel is not selectable.
		CurrentPage.GridObject.JoinCells(0, 2, 1, 2)
		Dim sec = CurrentPage.GridObject.GetPanel(0, 2)
		sec.Selectable = False
		sec.DockPadding.All = 0
		sec.MinSize = legend.Size
		sec.FitToY = True
		sec.Contents = legend
	End Sub

	' Now offer the QUASATOR_TA interface to find out the name of the Analysis
	Public Overrides ReadOnly Property Name() As String
		Get
			Name = "Optimum Camber"
		End Get
	End Property

End Class
