''' <summary>
''' Edits the color, marker and line type of a TireGraph's lines through a list and three pickers.
''' SetGraph stores the graph, fills the list with one item per line in the order of graph.lines,
''' and seeds the color picker with a palette from the settings. Selecting items loads the
''' appearance of the line at SelectedIndex into the pickers. Each picker change writes its value
''' into every selected item's appearance and raises ChangedLineAppearance once per item. List
''' positions double as indices into graph.lines, so the list order has to match that collection.
''' </summary>
Public Class TireGraph_LineAppearEditor

    ''' <summary>
    ''' Nothing until SetGraph is called; until then UpdateGUI and UpdateGUIToDefault only clear the
    ''' list.
    ''' </summary>
    Private graph As TireGraph

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Raised once for each selected item on every color, marker or line type change, carrying that
    ''' item's appearance object.
    ''' </summary>
    Public Event ChangedLineAppearance(ByVal line As Tireopt_LineAppearance)

    Public Sub SetGraph(ByVal g As TireGraph)
        graph = g
        UpdateGUI()
        If g IsNot Nothing Then
            Dim s As Tireopt_Settings = SettingsInstance()

            Dim cs As Color()
            ' Vehicle mode takes the palette from veh_positionColor and otherwise from
            ' tire_colorOrder, copying it element by element into a new array for the picker.
            If graph.vehicleMode Then
                ReDim cs(s.veh_positionColor.Length - 1)
                For i = 0 To s.veh_positionColor.Length - 1
                    cs(i) = s.veh_positionColor(i)
                Next
            Else
                ReDim cs(s.tire_colorOrder.Length - 1)
                For i = 0 To s.tire_colorOrder.Length - 1
                    cs(i) = s.tire_colorOrder(i)
                Next
            End If
            ColorPicker1.Setup(cs, 0)
        End If
    End Sub

    Public Sub UpdateGUI()
        If graph Is Nothing Then
            LinesList.Items.Clear()
            Exit Sub
        End If

        LinesList.Items.Clear()
        For Each p As TireLine In graph.lines
            Dim item As New TORDENEX_LineAppear_ListItem(p.GetLegendName, Font, p.Appearance)
            item.lineApp.MarkerType = p.Appearance.MarkerType
            LinesList.Items.Add(item)
        Next
        ' Selecting the first item fires LinesList_SelectedIndexChanged, which loads that line's
        ' appearance into the pickers.
        If LinesList.Items.Count > 0 Then
            LinesList.SelectedIndex = 0
        End If
    End Sub

    Public Sub UpdateGUIToDefault()
        If graph Is Nothing Then
            LinesList.Items.Clear()
            Exit Sub
        End If

        LinesList.Items.Clear()
        For Each p As TireLine In graph.lines
            Dim item As New TORDENEX_LineAppear_ListItem(p.GetLegendName, Font, p.Appearance)
            ' Marker and line type come from the per-tire defaults indexed by tireIndex rather
            ' than from the line's current appearance; unlike UpdateGUI, nothing is selected
            ' afterwards.
            item.lineApp.MarkerType = SettingsInstance.tire_positionMarker(p.tireIndex)
            item.lineApp.LineType = SettingsInstance.tire_positionType(p.tireIndex)
            LinesList.Items.Add(item)
        Next
    End Sub
    Private Sub UpdateControls()
        If LinesList.SelectedItems.Count = 0 Then
            ColorPicker1.Enabled = False
            MarkerPicker1.Enabled = False
            LineTypePicker1.Enabled = False
            Exit Sub
        End If
        ' The first selected item's values are the reference; the loop below overrides any value
        ' on which the selection disagrees.
        Dim app As Tireopt_LineAppearance = CType(LinesList.SelectedItem, TORDENEX_LineAppear_ListItem).lineApp
        Dim cl As Color = app.LineColor
        Dim mrk As Integer = CInt(app.MarkerType)
        Dim tps As Integer = CInt(app.LineType)

        For Each liapp As TORDENEX_LineAppear_ListItem In LinesList.SelectedItems
            app = liapp.lineApp
            ' Mixed values fall back to neutral ones: a red line and a blue line selected together
            ' show Gray, and differing markers or line types show 0.
            If cl.Equals(app.LineColor) = False Then cl = Color.Gray
            If CInt(app.MarkerType) <> mrk Then mrk = 0
            If CInt(app.LineType) <> tps Then tps = 0
        Next

        ColorPicker1.Enabled = True
        ColorPicker1.Color = cl
        ColorPicker1.Refresh()

        MarkerPicker1.Enabled = True
        MarkerPicker1.Color = cl
        MarkerPicker1.Marker = mrk
        MarkerPicker1.Refresh()

        LineTypePicker1.Enabled = True
        LineTypePicker1.Color = cl
        LineTypePicker1.LineType = tps
        LineTypePicker1.Refresh()
    End Sub

    Private Sub LinesList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinesList.SelectedIndexChanged
        UpdateControls()
        ' The list index is used directly as an index into graph.lines, relying on UpdateGUI
        ' having added items in the same order.
        If graph Is Nothing OrElse LinesList.SelectedIndex < 0 Then Exit Sub
        Dim col As Color = Color.Gray
        Dim mrk As Plot_XY.MarkerTypes = Plot_XY.MarkerTypes.Cross
        Dim tps As Plot_XY.LineTypes = Plot_XY.LineTypes.DashDotDot
        If graph.LineCount > 0 Then
            Dim app As Tireopt_LineAppearance = CType(graph.lines(LinesList.SelectedIndex), TireLine).Appearance
            col = app.LineColor
            mrk = app.MarkerType
            tps = app.LineType
        End If
        ColorPicker1.Panel1.BackColor = col
        ColorPicker1.Color = col
        ' The handlers are called directly with Nothing event args, so every selected item takes
        ' the appearance of the line at SelectedIndex, and ChangedLineAppearance is raised for
        ' each.
        ColorPicker1_ColorChanged(ColorPicker1, Nothing)
        MarkerPicker1.Marker = mrk
        MarkerPicker1_MarkerChanged(MarkerPicker1, Nothing)
        LineTypePicker1.LineType = tps
        LineTypePicker1_LineTypeChanged(LineTypePicker1, Nothing)
    End Sub

    Private Sub ColorPicker1_ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorPicker1.ColorChanged
        If LinesList.SelectedItems.Count > 0 Then
            'update the selected line

            Dim app As Tireopt_LineAppearance

            ' Marker and line type come from the line at SelectedIndex and are reapplied on each
            ' pass, so all selected items share them along with the new color.
            app = CType(graph.lines(LinesList.SelectedIndex), TireLine).Appearance


            For Each atireline As TORDENEX_LineAppear_ListItem In LinesList.SelectedItems
                Dim col As Color = ColorPicker1.Color
                ColorPicker1.Panel1.BackColor = col
                ColorPicker1.Color = col
                MarkerPicker1.Color = col
                LineTypePicker1.Color = col
                Dim mrk As Plot_XY.MarkerTypes = app.MarkerType


                Dim tps As Plot_XY.LineTypes = app.LineType

                MarkerPicker1.Marker = mrk
                MarkerPicker1_MarkerChanged(MarkerPicker1, Nothing)
                LineTypePicker1.LineType = tps
                LineTypePicker1_LineTypeChanged(LineTypePicker1, Nothing)


                'update item
                atireline.lineApp.ColorSpecific = col
                RaiseEvent ChangedLineAppearance(atireline.lineApp)
            Next
            LinesList.Invalidate()

        End If
    End Sub

    Private Sub MarkerPicker1_MarkerChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MarkerPicker1.MarkerChanged
        If LinesList.SelectedItems.Count > 0 Then
            'update the selected line
            For Each atireline As TORDENEX_LineAppear_ListItem In LinesList.SelectedItems
                'update item
                atireline.lineApp.MarkerSpecific = MarkerPicker1.Marker
                RaiseEvent ChangedLineAppearance(atireline.lineApp)
            Next
            ' Invalidate makes the list repaint so the items show their new appearance.
            LinesList.Invalidate()
        End If
    End Sub

    Private Sub LineTypePicker1_LineTypeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LineTypePicker1.LineTypeChanged
        If LinesList.SelectedItems.Count > 0 Then
            'update the selected line
            For Each atireline As TORDENEX_LineAppear_ListItem In LinesList.SelectedItems
                'update item
                atireline.lineApp.LineType = LineTypePicker1.LineType
                RaiseEvent ChangedLineAppearance(atireline.lineApp)
            Next
            LinesList.Invalidate()
        End If
    End Sub

    Private Sub btn_Accept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Accepting only disposes this editor; each change already raised its
        ' ChangedLineAppearance when it was made.
        Me.Dispose(True)
    End Sub


End Class
