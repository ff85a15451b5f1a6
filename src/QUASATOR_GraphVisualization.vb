' Renders a QUASATOR_GraphInterface into a control-sized off-screen bitmap and paints the screen
' from it, rebuilding that bitmap only when the control, a line, a line's appearance or the view
' is flagged dirty. The graph's RedrawGraphEvent and most user actions end in SetDirty. OnPaint
' then calls DrawGraphDirect, whose GraphDisplayInfo scale every later pixel-to-data conversion
' depends on, and composites point highlights and the legend bitmap on top. Mouse clicks and arrow
' keys edit the tt_View highlight slots and the view ranges, while context-menu handlers toggle
' labels, zoom, curve-fit lines and max-data markers, many of them for every graph in the current
' grid. Exports and full-screen viewing move the control into another form for a while and put
' back its size, location, anchor and dock afterwards; the zoom drag state, the selection
' rectangle and the export defaults are Shared across all instances.
Imports System.Drawing.Rectangle
Imports System.Drawing
Imports System.IO
Imports NorleLor.Plot_XY
Imports System.ComponentModel
''' <summary>
''' A user control that draws one QUASATOR_GraphInterface into an off-screen bitmap and paints from
''' it. It adds a legend, rubber-band zoom, point highlights, max-data and curve-fit markers, and
''' the right-click menu that drives them.
''' </summary>
Public Class QUASATOR_GraphVisualization
    Inherits UserControl
    Implements TORDENEX_Printable
    Implements TORDENEX_IFilteredProperties
    Implements ICloneable
    ''' <summary>
    ''' The copy constructor has already cloned the graph and view, set the low bits of gVis_ID to
    ''' include 2 and recreated a legend; here bit 4 is added and the legend field is replaced by a
    ''' clone of the source's legend. Worked example: a source with ID 25 becomes 27 in the
    ''' constructor and 31 here, so the error log prints "gVis#7:3".
    ''' </summary>
    Public Overridable Function Clone() As Object Implements ICloneable.Clone
        Dim g As New QUASATOR_GraphVisualization(Me)
        g.gVis_ID = Me.gVis_ID Or 4
        If Me.legend IsNot Nothing Then
            g.legend = Me.legend.Clone
        End If
        Return g
    End Function
    ''' <summary>
    ''' Count of instances made by the default and graph constructors only; the copy constructor
    ''' reuses the source's upper bits instead of advancing it. Each count is multiplied by 8 so the
    ''' low three bits of gVis_ID stay free to record how the instance was made.
    ''' </summary>
    Public Shared gVis_Ctr As Integer = 0
    ''' <summary>
    ''' The upper bits hold the creation count; the low bits are 0 for the default constructor, 1
    ''' for the graph constructor, with 2 added by the copy constructor and 4 by Clone. RedrawGraph
    ''' logs it split as "Mod 8" and "\ 8".
    ''' </summary>
    Public gVis_ID As Integer
    ''' <summary>
    ''' Indexed by SaveGraphImageFormat, which comes from SaveFileDialog.FilterIndex and is
    ''' therefore 1-based; entry 0 stands for "nothing chosen yet", and every caller clamps with
    ''' Math.Max(1, ...) so that case saves as a bitmap. The order must match ImageFormatExtensions
    ''' and ImageFilters.
    ''' </summary>
    Private Shared ImageFormats() As System.Drawing.Imaging.ImageFormat = {Nothing, System.Drawing.Imaging.ImageFormat.Bmp, System.Drawing.Imaging.ImageFormat.Jpeg, System.Drawing.Imaging.ImageFormat.Gif, System.Drawing.Imaging.ImageFormat.Png}
    ''' <summary>
    ''' Same index as ImageFormats; for example a FilterIndex of 4 gives ".png" here and
    ''' ImageFormat.Png there.
    ''' </summary>
    Private Shared ImageFormatExtensions() As String = {"", ".bmp", ".jpg", ".gif", ".png"}
    ''' <summary>
    ''' Four filter pairs in the same order as the two arrays above, so filter 1 is bitmap and
    ''' filter 4 is PNG.
    ''' </summary>
    Private Shared ImageFilters As String = "Bitmap Image|*.bmp|JPG Image|*.jpg|Gif Image|*.gif|Png Image|*.png"
    ''' <summary>
    ''' Pixel size used when this graph is exported as an image; seeded from the Shared last values
    ''' in Create_Menu_Items, copied by the copy constructor, written by GVis_Save and shown in the
    ''' Edit Graph Image Properties caption.
    ''' </summary>
    Public SaveGraph_Width As Integer
    Public SaveGraph_Height As Integer
    ''' <summary>
    ''' Shared defaults copied into each new instance's export size.
    ''' </summary>
    Public Shared LastSaveGraph_Width As Integer = 902
    Public Shared LastSaveGraph_Height As Integer = 610
    ''' <summary>
    ''' Shared so the format last picked in any save dialog is preselected in the next one,
    ''' whichever graph opens it.
    ''' </summary>
    Public Shared SaveGraphImageFormat As Integer = 0 '0 =  unknown, 1= bmp, ...
    ''' <summary>
    ''' Raised from the Disposed handler, so subscribers learn of removal whenever the control is
    ''' disposed.
    ''' </summary>
    Public Event Deleted(sender As QUASATOR_GraphVisualization)

    ''' <summary>
    ''' Assign through SetGraph or GraphObject rather than directly, so that the RedrawGraphEvent
    ''' subscription follows the graph.
    ''' </summary>
    Public graph As QUASATOR_GraphInterface
    ''' <summary>
    ''' Read and cleared at the start of OnPaint; when True the buffer is redrawn instead of only
    ''' being copied to the screen.
    ''' </summary>
    Public forceRedraw As Boolean
    Public zoomViews() As QUASATOR_GraphViewSettings
    Public startingRange As QUASATOR_GraphViewSettings
    ''' <summary>
    ''' Declared WithEvents, so every assignment, including the clone stored by the View setter,
    ''' moves the ViewChangedEvent handler onto the new settings object.
    ''' </summary>
    Private WithEvents _view As QUASATOR_GraphViewSettings
    Public WithEvents mnuShowLegendItem As MenuItem
    Public WithEvents mnuCopyToClipBoard As MenuItem
    Public WithEvents mnuZoomBox As MenuItem
    Public WithEvents mnuShowLabels As MenuItem
    Public WithEvents mnuCurveFit As MenuItem
    Public WithEvents mnuSecondOrder As MenuItem
    Public WithEvents mnuThirdOrder As MenuItem
    Public WithEvents mnuFirstOrder As MenuItem
    Public WithEvents mnuFirstOrderOne As MenuItem
    Public WithEvents mnuFirstOrderAll As MenuItem
    Public WithEvents mnuSecondOrderOne As MenuItem
    Public WithEvents mnuSecondOrderAll As MenuItem
    Public WithEvents mnuThirdOrderOne As MenuItem
    Public WithEvents mnuThirdOrderAll As MenuItem
    Public WithEvents mnuOriginalLineOne As MenuItem
    Public WithEvents mnuOriginalLineAll As MenuItem
    Public WithEvents mnuUserSelectedPressures As MenuItem
    Public WithEvents mnuOriginalLine As MenuItem
    Public WithEvents mnuOriginalRanges As MenuItem
    Public WithEvents legend As QUASATOR_GraphLegend
    Public WithEvents mnuResetRanges As MenuItem
    Public WithEvents mnuHL_X_Y As MenuItem
    Public WithEvents mnuHLTireNum As MenuItem
    Public WithEvents mnuHLDNumber As MenuItem
    Public WithEvents mnuShowMaxData As MenuItem
    Public WithEvents mnuShowMaxDataOne As MenuItem
    Public WithEvents mnuShowMaxDataAll As MenuItem
    Public WithEvents mnuShowMaxDataResetOne As MenuItem
    Public WithEvents mnuShowMaxDataResetAll As MenuItem
    Public WithEvents mnuShowMaxDataLabels As MenuItem
    Public WithEvents mnuEditGraphImageProperties As MenuItem
    Public WithEvents mnuSaveCurrentGraphImage As MenuItem
    Public WithEvents mnuSaveCurrentTabImages As MenuItem
    Public WithEvents mnuSaveAllTabImages As MenuItem
    Public WithEvents mnuHideCurveFitMax As MenuItem

    ''' <summary>
    ''' Each assignment builds a new menu: clones of the caller's items first, a separator if there
    ''' were any, then this control's own items with captions and check marks taken from the current
    ''' state. Passing Nothing fails at value.MenuItems; the error is logged and the previous menu
    ''' stays in place.
    ''' </summary>
    Public Overrides Property ContextMenu As ContextMenu
        Set(value As ContextMenu)
            Try
                Dim cm As New ContextMenu
                ' CloneMenu leaves the caller's menu with its own items, so one menu can be handed
                ' to many graphs.
                For Each mi As MenuItem In value.MenuItems
                    cm.MenuItems.Add(mi.CloneMenu)
                Next
                ' The legend item is forced visible just before the test, so it is always added.
                If cm.MenuItems.Count > 0 Then cm.MenuItems.Add("-")
                mnuShowLegendItem.Visible = True
                mnuShowLegendItem.Shortcut = Shortcut.CtrlL
                mnuShowLegendItem.ShowShortcut = True
                If mnuShowLegendItem.Visible Then cm.MenuItems.Add(mnuShowLegendItem)
                mnuCopyToClipBoard.Shortcut = Shortcut.CtrlC
                mnuCopyToClipBoard.ShowShortcut = True
                cm.MenuItems.Add(mnuCopyToClipBoard)
                mnuZoomBox.Shortcut = Shortcut.CtrlZ
                mnuZoomBox.ShowShortcut = True
                cm.MenuItems.Add(mnuZoomBox)
                mnuResetRanges.Shortcut = Shortcut.CtrlA
                mnuResetRanges.ShowShortcut = True
                cm.MenuItems.Add(mnuResetRanges)
                ' The caption reflects the state at build time; mnuShowLabels_click flips it on
                ' later clicks.
                If View.DisplayLabels Then
                    mnuShowLabels.Text = "Hide Labels"
                Else
                    mnuShowLabels.Text = "Show Labels"
                End If

                cm.MenuItems.Add(mnuShowLabels)
                ' The max-data submenu is added only when this global switch is on; its items were
                ' put together once in Create_Menu_Items.
                If Singletons.ShowMaxData_menu Then
                    cm.MenuItems.Add(mnuShowMaxData)
                End If
                cm.MenuItems.Add("-")
                cm.MenuItems.Add(mnuHL_X_Y)
                cm.MenuItems.Add(mnuHLTireNum)
                cm.MenuItems.Add(mnuHLDNumber)
                ' Check marks are copied from the three highlight-mode fields each time the menu
                ' is rebuilt.
                mnuHL_X_Y.Checked = HL_X_Y
                mnuHLTireNum.Checked = HL_TireNum
                mnuHLDNumber.Checked = HL_DNumber
                cm.MenuItems.Add("-")

                ' Three layouts for the curve-fit submenu: with the global always-show switch
                ' every order including 1st order is offered; outside tire mode it appears only
                ' when haveCurveFits is True and leaves out 1st order; in tire mode it appears
                ' only for a TireGraph with curve fits.
                If Singletons.Always_Show_CurveFits Then
                    mnuOriginalLine.MenuItems.Add(mnuOriginalLineOne)
                    mnuOriginalLine.MenuItems.Add(mnuOriginalLineAll)
                    mnuSecondOrder.MenuItems.Add(mnuSecondOrderOne)
                    mnuSecondOrder.MenuItems.Add(mnuSecondOrderAll)
                    mnuThirdOrder.MenuItems.Add(mnuThirdOrderOne)
                    mnuThirdOrder.MenuItems.Add(mnuThirdOrderAll)
                    mnuFirstOrder.MenuItems.Add(mnuFirstOrderOne)
                    mnuFirstOrder.MenuItems.Add(mnuFirstOrderAll)
                    mnuCurveFit.MenuItems.Add(mnuOriginalLine)
                    mnuCurveFit.MenuItems.Add(mnuFirstOrder)
                    mnuCurveFit.MenuItems.Add(mnuSecondOrder)
                    mnuCurveFit.MenuItems.Add(mnuThirdOrder)
                    mnuCurveFit.MenuItems.Add(mnuHideCurveFitMax)
                    mnuCurveFit.Visible = True
                    cm.MenuItems.Add(mnuCurveFit)
                Else
                    If Not Singletons.inTireMode Then
                        If haveCurveFits() Then
                            mnuCurveFit.Visible = True
                            cm.MenuItems.Add(mnuUserSelectedPressures)
                            ' Added hidden here; Mouse_Click makes it visible on a right-click
                            ' when the analysis and tab conditions hold.
                            mnuUserSelectedPressures.Visible = False
                            cm.MenuItems.Add(mnuCurveFit)
                            mnuCurveFit.MenuItems.Add(mnuOriginalLine)
                            mnuCurveFit.MenuItems.Add(mnuSecondOrder)
                            mnuCurveFit.MenuItems.Add(mnuThirdOrder)
                            mnuCurveFit.MenuItems.Add(mnuHideCurveFitMax)

                            mnuOriginalLine.MenuItems.Add(mnuOriginalLineOne)
                            mnuOriginalLine.MenuItems.Add(mnuOriginalLineAll)
                            mnuSecondOrder.MenuItems.Add(mnuSecondOrderOne)
                            mnuSecondOrder.MenuItems.Add(mnuSecondOrderAll)
                            mnuThirdOrder.MenuItems.Add(mnuThirdOrderOne)
                            mnuThirdOrder.MenuItems.Add(mnuThirdOrderAll)

                        Else
                            mnuCurveFit.Visible = False
                        End If
                    Else
                        If TypeOf graph Is TireGraph Then
                            ' The count check skips building the submenus once the Show Original
                            ' submenu already holds its two items.
                            If haveCurveFits() Then
                                If Not mnuOriginalLine.MenuItems.Count = 2 Then
                                    mnuOriginalLine.MenuItems.Add(mnuOriginalLineOne)
                                    mnuOriginalLine.MenuItems.Add(mnuOriginalLineAll)
                                    mnuSecondOrder.MenuItems.Add(mnuSecondOrderOne)
                                    mnuSecondOrder.MenuItems.Add(mnuSecondOrderAll)
                                    mnuThirdOrder.MenuItems.Add(mnuThirdOrderOne)
                                    mnuThirdOrder.MenuItems.Add(mnuThirdOrderAll)
                                    mnuFirstOrder.MenuItems.Add(mnuFirstOrderOne)
                                    mnuFirstOrder.MenuItems.Add(mnuFirstOrderAll)

                                    mnuCurveFit.MenuItems.Add(mnuOriginalLine)
                                    mnuCurveFit.MenuItems.Add(mnuFirstOrder)
                                    mnuCurveFit.MenuItems.Add(mnuSecondOrder)
                                    mnuCurveFit.MenuItems.Add(mnuThirdOrder)
                                End If
                                mnuCurveFit.Visible = True
                                cm.MenuItems.Add(mnuCurveFit)
                            End If
                        End If
                    End If
                End If
                cm.MenuItems.Add(mnuEditGraphImageProperties)
                cm.MenuItems.Add(mnuSaveCurrentGraphImage)
                cm.MenuItems.Add(mnuSaveCurrentTabImages)
                cm.MenuItems.Add(mnuSaveAllTabImages)
                ' The assembled menu is stored on the base control, which is what the getter
                ' returns.
                MyBase.ContextMenu = cm
            Catch ex As Exception
                Dim msg As String = "QUASATOR_GraphVisualization.ContextMenu"
                WriteErrorLog(msg, ex)
            End Try
        End Set
        Get
            Return MyBase.ContextMenu
        End Get
    End Property
    ''' <summary>
    ''' An unset graph or a graph without lines reports True, so check marks and isOriginalLineAll
    ''' treat empty graphs as showing their original lines.
    ''' </summary>
    Public Property Show_Original As Boolean
        Get
            If graph Is Nothing Then
                Return True
            ElseIf graph.LineCount = 0 Then
                Return True
            Else
                Return _ShowOriginalLines
            End If
        End Get
        Set(value As Boolean)
            ' The flag is stored even when no graph is set, so a later SetGraph followed by
            ' Update_Show_Original still applies it.
            _ShowOriginalLines = value
            If graph Is Nothing Then Exit Property
            For i As Integer = 0 To graph.LineCount - 1
                Dim line As TireLine = graph.Line(i)
                ' Curve-fit lines are left alone; every other line's IsActive follows the flag.
                ' When hiding, those lines have just become inactive, so the line-type branch
                ' below is skipped for them.
                If Not TypeOf graph.Line(i) Is CurveFitLine Then line.IsActive = _ShowOriginalLines
                If graph.Line(i).IsActive AndAlso Not TypeOf graph.Line(i) Is CurveFitLine Then
                    If _ShowOriginalLines Then
                        ' A line made visible again with LineType None is given Solid so it is
                        ' actually drawn; any other type the user chose is kept.
                        If LineTypes.None = line.Appearance.LineType Then
                            line.Appearance.LineType = LineTypes.Solid
                        End If
                    Else
                        line.Appearance.LineType = LineTypes.None
                    End If
                End If
            Next
        End Set
    End Property
    ''' <summary>
    ''' True only if every graph control in the current grid shows its original lines; with no grid,
    ''' or no graph controls in it, the answer is True.
    ''' </summary>
    Public ReadOnly Property isOriginalLineAll As Boolean
        Get
            Dim grid As TORDENEX_Grid2 = CurrentGrid()
            If grid Is Nothing Then Return True
            For col As Integer = 0 To grid.slotLength - 1
                For Each ctrl As Control In grid.Slots(col).Controls
                    If TypeOf ctrl Is QUASATOR_GraphVisualization Then
                        Dim gvis As QUASATOR_GraphVisualization = ctrl
                        If Not gvis.Show_Original Then Return False
                    End If
                Next
            Next
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Applies the stored flag to the line types of active non-curve-fit lines without changing
    ''' which lines are active.
    ''' </summary>
    Public Sub Update_Show_Original()
        If graph Is Nothing Then Exit Sub
        For i = 0 To graph.LineCount - 1
            If graph.Line(i).IsActive AndAlso Not TypeOf graph.Line(i) Is CurveFitLine Then
                Dim line As TireLine = graph.Line(i)
                If _ShowOriginalLines Then
                    If LineTypes.None = line.Appearance.LineType Then
                        line.Appearance.LineType = LineTypes.Solid
                    End If
                Else
                    line.Appearance.LineType = LineTypes.None
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs before the context menu opens on a right-click and after returning from full screen, so
    ''' check marks match this graph and, for the "All Graphs" items, all of its peers.
    ''' </summary>
    Public Sub Update_ContextMenu()
        mnuOriginalLineAll.Checked = isOriginalLineAll
        mnuOriginalLineOne.Checked = Show_Original
        mnuShowMaxDataOne.Checked = ShowMaxData
        ' With the Shared defaults the caption ends in "[902 x 610]".
        mnuEditGraphImageProperties.Text = "Edit Graph Image Properties [" + SaveGraph_Width.ToString + " x " + SaveGraph_Height.ToString + "]"
        ' Both flags start True and are ANDed over every graph in the grid, so a single graph
        ' without max data clears the "All Graphs" check; with no grid both end False.
        Dim allShowMaxData As Boolean = True
        Dim allShowMaxDataLabels As Boolean = True
        Dim myGrid As TORDENEX_Grid2 = CurrentGrid()
        If myGrid IsNot Nothing Then
            For col As Integer = 0 To myGrid.slotLength - 1
                For Each ctrl As Control In myGrid.Slots(col).Controls
                    If TypeOf ctrl Is QUASATOR_GraphVisualization Then
                        Dim gvis As QUASATOR_GraphVisualization = ctrl
                        allShowMaxData = allShowMaxData And gvis.ShowMaxData
                        allShowMaxDataLabels = allShowMaxDataLabels And gvis.ShowMaxDataLabels
                    End If
                Next
            Next
        Else
            allShowMaxData = False
            allShowMaxDataLabels = False
        End If

        mnuShowMaxDataAll.Checked = allShowMaxData
        mnuShowMaxDataLabels.Checked = allShowMaxDataLabels

        If Singletons.CF_HideMaxLabels Then
            mnuHideCurveFitMax.Text = "Show Curve Fit Max Labels"
        Else
            mnuHideCurveFitMax.Text = "Hide Curve Fit Max Labels"
        End If
    End Sub

    ''' <summary>
    ''' With no graph set, OnPaint draws a red cross and "No graph object set" instead of a plot.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        gVis_Ctr += 1
        ' First instance: the counter becomes 1 and the ID 8, whose low bits 0 mark the default
        ' constructor.
        gVis_ID = (gVis_Ctr * 8)
        CommonNew()
        Me.graph = Nothing
    End Sub
    ''' <summary>
    ''' Sets the graph at construction so the RedrawGraphEvent subscription exists right away.
    ''' </summary>
    Public Sub New(ByVal g As QUASATOR_GraphInterface)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        gVis_Ctr += 1
        ' Second instance made this way: the counter becomes 2 and the ID 16 Or 1 = 17.
        gVis_ID = (gVis_Ctr * 8) Or 1
        CommonNew()
        Me.SetGraph(g)
    End Sub
    ''' <summary>
    ''' Makes an independent copy of another control. The counter is not advanced, and CommonNew
    ''' runs before anything is copied because it replaces the view and menus that the later
    ''' assignments then overwrite.
    ''' </summary>
    Public Sub New(ByVal from As QUASATOR_GraphVisualization)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        gVis_ID = from.gVis_ID Or 2
        CommonNew()
        If from.GraphObject IsNot Nothing Then
            ' The interface is looked up by name; when the graph implements ICloneable it is
            ' cloned, otherwise both controls hold the same graph object and both subscribe to its
            ' events.
            If from.GraphObject.GetType.GetInterface(GetType(ICloneable).Name) IsNot Nothing Then
                Me.SetGraph(CType(CType(from.GraphObject, ICloneable).Clone, QUASATOR_GraphInterface))
            Else
                Me.SetGraph(from.GraphObject)
            End If
        End If
        ' The View setter clones once more, so neither control shares settings with the other.
        Me.View = CType(from.View.Clone, QUASATOR_GraphViewSettings)
        ' A new legend is made through ShowLegend instead of copying the control, then its
        ' autoposition, normalized location and dock are taken from the source.
        If from.legend IsNot Nothing Then
            ShowLegend(from.legend.LegendVisible)
            legend.AutoPosition = from.legend.AutoPosition
            legend.NormalizedLocation = from.legend.NormalizedLocation
            legend.Dock = from.legend.Dock
        End If

        If from.GraphObject IsNot Nothing Then
            If TypeOf from.graph Is TireGraph Then
                ' Highlight slots are copied element by element with the HL_Point copy
                ' constructor, so moving a highlight in one control does not move it in the other.
                ReDim Preserve Me.tt_View(UBound(from.tt_View))
                For LV = 0 To UBound(from.tt_View)
                    If from.tt_View(LV) IsNot Nothing Then
                        Me.tt_View(LV) = New HL_Point(from.tt_View(LV))
                    End If
                Next
            End If
        End If
        Me.HL_X_Y = from.HL_X_Y
        Me.HL_DNumber = from.HL_DNumber
        Me.HL_TireNum = from.HL_TireNum
        Me.CF_MaxShown = from.CF_MaxShown
        Me.isTireIndexed = from.isTireIndexed
        Me._ShowOriginalLines = from._ShowOriginalLines
        Me.ShowMaxData = from.ShowMaxData
        Me.MaxDataLN = from.MaxDataLN
        Me.ShowMaxDataLabels = from.ShowMaxDataLabels
        ' Replaces the Shared default size that Create_Menu_Items set during CommonNew.
        SaveGraph_Width = from.SaveGraph_Width
        SaveGraph_Height = from.SaveGraph_Height

    End Sub
    ''' <summary>
    ''' Setup shared by all three constructors: a fresh view, highlight slot 0, the max-data timer,
    ''' paint styles and menu items. It must run before a graph or view is assigned, because it
    ''' replaces _view.
    ''' </summary>
    Private Sub CommonNew()
        _view = New QUASATOR_GraphViewSettings
        Me.tt_View(0) = New HL_Point
        ' One-shot use: StartMaxDataTimer enables it and TimerTick disables it after the first
        ' tick, which marks the end of the green "just selected" display.
        MaxDataTimer = New Timer()
        MaxDataTimer.Interval = MaxDataInterval
        AddHandler MaxDataTimer.Tick, AddressOf TimerTick
        ' UserPaint, AllPaintingInWmPaint and Opaque, together with the empty OnPaintBackground,
        ' mean the control is painted only from bufferBmp with no background erase. ResizeRedraw
        ' is off because the SizeChanged handler invalidates, and OnPaint recreates the buffer
        ' when the size differs.
        Me.SetStyle(ControlStyles.ResizeRedraw, False)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.Opaque, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.Cursor = Cursors.Default
        Create_Menu_Items()
    End Sub
    ''' <summary>
    ''' Menu items are created once per instance and reused by every ContextMenu assignment. The
    ''' Show Max Data submenu is fixed here, while the curve-fit submenus are filled in by the
    ''' ContextMenu setter.
    ''' </summary>
    Private Sub Create_Menu_Items()
        mnuShowLegendItem = New MenuItem("Show Legend")
        mnuCopyToClipBoard = New MenuItem("Copy To Clipboard")
        mnuZoomBox = New MenuItem("Zoom Box")
        mnuResetRanges = New MenuItem("Autoscale Graph")
        mnuOriginalRanges = New MenuItem("Restore Original Ranges")
        mnuOriginalRanges.Shortcut = Shortcut.CtrlM
        mnuOriginalRanges.ShowShortcut = True
        mnuShowLabels = New MenuItem("Show Labels")
        mnuShowLabels.Shortcut = Shortcut.CtrlV
        mnuShowLabels.ShowShortcut = True
        mnuCurveFit = New MenuItem("Curve Fit Line / Show Max")
        mnuOriginalLine = New MenuItem("Show Original Lines")
        mnuFirstOrder = New MenuItem("Show 1st Order Line")
        mnuSecondOrder = New MenuItem("Show 2nd Order Lines")
        mnuThirdOrder = New MenuItem("Show 3rd Order Lines")
        mnuFirstOrderOne = New MenuItem("This Graph")
        mnuFirstOrderAll = New MenuItem("All Graphs")
        mnuSecondOrderOne = New MenuItem("This Graph")
        mnuSecondOrderAll = New MenuItem("All Graphs")
        mnuThirdOrderOne = New MenuItem("This Graph")
        mnuThirdOrderAll = New MenuItem("All Graphs")
        mnuOriginalLineOne = New MenuItem("This Graph")
        mnuOriginalLineAll = New MenuItem("All Graphs")
        mnuHideCurveFitMax = New MenuItem("Hide CurveFit Max Labels")
        mnuHL_X_Y = New MenuItem("Highlight Points - No Label")
        mnuHLTireNum = New MenuItem("Highlight Points - Tire Number")
        mnuHLDNumber = New MenuItem("Highlight Points - Tire Construction")
        mnuShowMaxData = New MenuItem("Show Max Data")
        mnuShowMaxDataOne = New MenuItem("This Graph")
        mnuShowMaxDataAll = New MenuItem("All Graphs")
        mnuShowMaxDataResetOne = New MenuItem("Reset This MaxData")
        mnuShowMaxDataResetAll = New MenuItem("Reset All MaxData")
        mnuShowMaxDataLabels = New MenuItem("Show MaxData Labels")
        ' These five items form a fixed submenu; the "All Graphs" and labels items act on every
        ' graph in the current grid.
        mnuShowMaxData.MenuItems.Add(mnuShowMaxDataOne)
        mnuShowMaxData.MenuItems.Add(mnuShowMaxDataAll)
        mnuShowMaxData.MenuItems.Add(mnuShowMaxDataResetOne)
        mnuShowMaxData.MenuItems.Add(mnuShowMaxDataResetAll)
        mnuShowMaxData.MenuItems.Add(mnuShowMaxDataLabels)
        mnuUserSelectedPressures = New MenuItem("User Selected Pressures")
        mnuEditGraphImageProperties = New MenuItem("Edit Graph Image Properties")
        mnuSaveCurrentGraphImage = New MenuItem("Save Current Graph Image")
        mnuSaveCurrentTabImages = New MenuItem("Save Current Tab Images")
        mnuSaveAllTabImages = New MenuItem("Save All Tab Images")

        ' Seeds this instance's export size from the Shared last-used values.
        SaveGraph_Width = LastSaveGraph_Width
        SaveGraph_Height = LastSaveGraph_Height
    End Sub
    ''' <summary>
    ''' Reads and writes the Shared Last_Width and Last_Height as one Size.
    ''' </summary>
    Public Shared Property NewDefaultSize As Size
        Set(value As Size)
            Last_Width = value.Width
            Last_Height = value.Height
        End Set
        Get
            Return New Size(Last_Width, Last_Height)
        End Get
    End Property
    Public Shared Last_Width As Integer = 431
    Public Shared Last_Height As Integer = 412

    ''' <summary>
    ''' Shared, so a drag started in one instance is seen by all. mnuZoomBox sets it to 2; MouseUp
    ''' and Plot_Graph set it back to 0.
    ''' </summary>
    Public Shared Zoom_Drag As Integer = 0 ' 2 = mouse down and dragging, 1 = mouse down and not dragging 0 = mouse up
    ''' <summary>
    ''' Milliseconds; a chosen max-data point stays green and labelled for 5 seconds.
    ''' </summary>
    Private Shared MaxDataInterval As Integer = 5000

    ''' <summary>
    ''' Shown in a property grid under "Data"; the setter goes through SetGraph so event wiring
    ''' stays correct.
    ''' </summary>
    <ComponentModel.Category("Data")>
    <ComponentModel.TypeConverter(GetType(ExpandableObjectConverter))>
    <ComponentModel.Browsable(True)>
    Public Property GraphObject As QUASATOR_GraphInterface
        Set(value As QUASATOR_GraphInterface)
            SetGraph(value)
        End Set
        Get
            Return graph
        End Get
    End Property
    <ComponentModel.Category("View Properties")>
    <ComponentModel.Browsable(True)>
    Public Property View As QUASATOR_GraphViewSettings
        Set(value As QUASATOR_GraphViewSettings)
            ' The value is cloned, so later changes to the caller's object do not reach this
            ' control; a Nothing value fails here.
            _view = CType(value.Clone, QUASATOR_GraphViewSettings)
            SetDirty()
        End Set
        Get
            Return _view
        End Get
    End Property


    <ComponentModel.Category("View Properties")>
    <ComponentModel.Browsable(True)>
    <ComponentModel.TypeConverter(GetType(LineAppearanceArrayConverter))>
    Public Property Appearances As QUASATOR_LineAppearanceInterface()
        Set(value As QUASATOR_LineAppearanceInterface())
            ' Copies colour, width and marker settings pairwise up to the shorter of the two
            ' lengths; extra entries on either side are ignored.
            If graph IsNot Nothing And value IsNot Nothing Then
                For i As Integer = 0 To Math.Min(graph.LineCount, value.Length) - 1
                    graph.Line(i).Appearance.LineColor = value(i).LineColor
                    graph.Line(i).Appearance.LineWidth = value(i).LineWidth
                    graph.Line(i).Appearance.MarkerSize = value(i).MarkerSize
                    graph.Line(i).Appearance.MarkerType = value(i).MarkerType
                    ' Setting IsDirty makes OnPaint redraw the buffer, since it ORs each active
                    ' line's Appearance.IsDirty into its redraw decision.
                    graph.Line(i).Appearance.IsDirty = True
                Next
            End If
        End Set
        Get
            ' Returns Nothing rather than an empty array when there is no graph or it has no
            ' lines.
            If graph Is Nothing Then Return Nothing
            If graph.LineCount = 0 Then Return Nothing
            Dim g(graph.LineCount - 1) As QUASATOR_LineAppearanceInterface
            For l As Integer = 0 To graph.LineCount - 1
                g(l) = graph.Line(l).Appearance
            Next
            Return g
        End Get
    End Property

    <Browsable(False)>
    Public ReadOnly Property DisplayInformation As GraphDisplayInfo
        Get
            Return displayInfo
        End Get
    End Property
    ''' <summary>
    ''' Plot area, axis minimum and maximum, and data units per pixel from the last DrawGraphDirect
    ''' call. Mouse picking, highlight drawing and zoom all convert through it, and a zero xPerPixel
    ''' or yPerPixel is treated as "nothing drawn yet".
    ''' </summary>
    Public displayInfo As GraphDisplayInfo 'DrawGraphDirect returns this
    ''' <summary>
    ''' Shared rubber-band rectangle in client pixels; set on mouse-down, grown on mouse-move and
    ''' normalized on mouse-up.
    ''' </summary>
    Private Shared selRect As Rectangle
    Public previousIndex As Integer = -1
    ''' <summary>
    ''' Copy of bufferBmp that the rubber band is drawn onto, so the real buffer stays clean during
    ''' a drag.
    ''' </summary>
    Private m_TempBitmap As Bitmap
    Private m_Gr As Graphics
    Private m_Pen As Pen
    ''' <summary>
    ''' Takes bufferBmp's value at construction and is reassigned to it on each drag move.
    ''' </summary>
    Public Graph_BM As Bitmap = bufferBmp
    ''' <summary>
    ''' Range strings saved on the first zoom, index 0 for X and index 1 for Y, so Restore Original
    ''' Ranges can undo any number of nested zooms.
    ''' </summary>
    Public originalRangemin() As String = New String(2) {}
    Public originalrangemax() As String = New String(2) {}
    ''' <summary>
    ''' 0 until the first zoom saves the original ranges, then 1 until they are restored.
    ''' </summary>
    Public zoomed As Integer = 0
    ''' <summary>
    ''' Starts from an empty filter and includes only the "View Properties" category plus
    ''' GraphObject; GetFilterSpec returns it until SetFilterSpec replaces it.
    ''' </summary>
    Public Shared Function DefaultFilterSpec() As TORDENEX_IFilteredProperties.FilterSpec
        Dim fs As New TORDENEX_IFilteredProperties.FilterSpec
        fs.initiallyEmpty = True
        fs.categories_included = {"View Properties"}
        fs.properties_included = {"GraphObject"}
        Return fs
    End Function
    Private _filter As TORDENEX_IFilteredProperties.FilterSpec = DefaultFilterSpec()
    ''' <summary>
    ''' Flips DisplayLabels and the caption together, then redraws through RedrawGraph, which acts
    ''' only when graph is its own sender.
    ''' </summary>
    Private Sub mnuShowLabels_click(sender As Object, e As EventArgs) Handles mnuShowLabels.Click
        If View.DisplayLabels Then
            View.DisplayLabels = False
            mnuShowLabels.Text = "Show Labels"
        Else
            View.DisplayLabels = True
            mnuShowLabels.Text = "Hide Labels"

        End If
        RedrawGraph(graph)
    End Sub

#Region "Legend Stuff"
    ''' <summary>
    ''' Does nothing if a legend already exists. A new legend is hidden, draggable, transparent and
    ''' autopositioned; for a contour graph it is a strip as wide as the control and 64 pixels high.
    ''' </summary>
    Private Sub CreateLegend()
        If legend IsNot Nothing Then Exit Sub
        legend = New QUASATOR_GraphLegend(Me.graph, DockStyle.None)
        If TypeOf graph Is QUASATOR_ContourGraph Then
            legend.Size = New Size(Me.Width, 64)
        End If
        legend.Draggable = True
        legend.SetTransparency(True)
        legend.AutoPosition = True
        legend.Visible = False
        Me.Controls.Add(legend)
        SetDirty()
    End Sub
    ''' <summary>
    ''' Same as the other overload but with an initial dock style and no contour sizing.
    ''' </summary>
    Private Sub CreateLegend(ByVal _DockStyle As DockStyle)
        If legend IsNot Nothing Then Exit Sub
        legend = New QUASATOR_GraphLegend(Me.graph, _DockStyle)
        legend.Draggable = True
        legend.SetTransparency(True)
        legend.AutoPosition = True
        legend.Visible = False
        Me.Controls.Add(legend)
        SetDirty()
    End Sub
    ''' <summary>
    ''' Creates the legend if needed, marks it dirty and renders its bitmap with a Graphics from
    ''' this control; OnPaint and the export path then copy legend.bmp into the graph buffer.
    ''' </summary>
    Public Sub Redraw_Legend()
        If legend Is Nothing Then CreateLegend()
        legend.SetDirty()
        Using lg As Graphics = Me.CreateGraphics
            legend.UpdateBufferBmp(lg)
        End Using
    End Sub
    ''' <summary>
    ''' Visibility is set before redrawing, so the legend bitmap is rendered in its new state.
    ''' </summary>
    Public Sub ShowLegend(ByVal show As Boolean)
        If legend Is Nothing Then CreateLegend()
        legend.Visible = show
        Redraw_Legend()
    End Sub
    ''' <summary>
    ''' The dock style is used only when the legend has to be created; an existing legend keeps its
    ''' dock.
    ''' </summary>
    Public Sub ShowLegend(ByVal show As Boolean, ByVal _DockStyle As DockStyle)
        If legend Is Nothing Then
            CreateLegend(_DockStyle)
            legend.Visible = show
        Else
            legend.Visible = show
        End If
        Redraw_Legend()
    End Sub

    ''' <summary>
    ''' Creates a legend with the requested dock if there is none, then sets the dock anyway so an
    ''' existing legend moves too.
    ''' </summary>
    Public Sub DockLegend(ByVal loc As DockStyle)
        If legend Is Nothing Then CreateLegend(loc)
        legend.Dock = loc
        Redraw_Legend()
    End Sub

    ''' <summary>
    ''' Docking changes the area that OnPaint subtracts from the plot, so the buffer must be
    ''' rebuilt.
    ''' </summary>
    Private Sub legend_DockChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles legend.DockChanged
        SetDirty()
    End Sub

    ''' <summary>
    ''' When the legend ends up under another parent or none, this control drops its reference, so
    ''' the next ShowLegend creates a new one; while it stays here it gets the legend context menu.
    ''' </summary>
    Private Sub legend_ParentChanged(sender As Object, e As EventArgs) Handles legend.ParentChanged
        If legend.Parent IsNot Me Then
            legend.ContextMenu = Nothing
            legend = Nothing
        Else
            legend.ContextMenu = mnu_LegendMenu
        End If
    End Sub


    ''' <summary>
    ''' The legend menu handlers find their legend through the menu's SourceControl and act only
    ''' when that control is a QUASATOR_GraphLegend.
    ''' </summary>
    Private Sub mnu_Autoposition_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_Autoposition.Click
        Dim mi As MenuItem = sender
        Dim ctx As ContextMenu = mi.GetContextMenu
        Dim ctrol As Control = ctx.SourceControl
        If TypeOf ctrol Is QUASATOR_GraphLegend Then
            Dim l As QUASATOR_GraphLegend = ctrol
            l.HandleAutoposition(sender, e)
            Refresh_Graph()
        End If
        Return
    End Sub

    ''' <summary>
    ''' The legend handles its own dock toggle; its DockChanged event then marks this control dirty.
    ''' </summary>
    Private Sub mnu_DockLegend_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_DockLegend.Click
        Dim mi As MenuItem = sender
        Dim ctx As ContextMenu = mi.GetContextMenu
        Dim ctrol As Control = ctx.SourceControl
        If TypeOf ctrol Is QUASATOR_GraphLegend Then
            Dim l As QUASATOR_GraphLegend = ctrol
            l.HandleDock(sender, e)
        End If
        Return
    End Sub


    ''' <summary>
    ''' Before the legend menu opens, the autoposition check and the dock caption are synced with
    ''' the legend that opened it.
    ''' </summary>
    Private Sub mnu_LegendMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_LegendMenu.Popup
        Dim cm As ContextMenu = sender
        Dim ctrol As Control = cm.SourceControl
        Dim l As QUASATOR_GraphLegend

        If TypeOf ctrol Is QUASATOR_GraphLegend Then
            l = ctrol
            mnu_Autoposition.Checked = l.AutoPosition
            If l.Dock = DockStyle.None Then
                mnu_DockLegend.Text = "Dock Legend"
            Else
                mnu_DockLegend.Text = "Undock Legend"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hiding raises VisibleChanged, whose handler updates the Show/Hide caption and repaints.
    ''' </summary>
    Private Sub mnu_HideLegend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_HideLegend.Click
        legend.Visible = False
    End Sub


    ''' <summary>
    ''' The first use creates and shows the legend; later uses toggle it. A legend that becomes
    ''' visible while docked at the bottom is re-laid out through FixBottomDocking before the graph
    ''' repaints.
    ''' </summary>
    Private Sub mnuShowLegendItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowLegendItem.Click
        If legend Is Nothing Then
            ShowLegend(True)

        Else
            ShowLegend(Not legend.Visible)
            If legend.Visible And legend.Dock = DockStyle.Bottom Then
                FixBottomDocking()
                Refresh_Graph()
            End If
        End If
        Redraw_Legend()
    End Sub

    ''' <summary>
    ''' The caption follows LegendVisible, and the graph is repainted because the legend's docked
    ''' area changes the plot area.
    ''' </summary>
    Private Sub legend_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles legend.VisibleChanged
        If legend IsNot Nothing Then
            If legend.LegendVisible Then
                mnuShowLegendItem.Text = "Hide Legend"
            Else
                mnuShowLegendItem.Text = "Show Legend"
            End If
            Redraw_Legend()
        Else
            mnuShowLegendItem.Text = "Show Legend"
        End If
        mnuShowLegendItem.Visible = True
        SetDirty()
        Me.Refresh()
    End Sub


    ''' <summary>
    ''' Undocks, redraws the legend bitmap and docks it again, forcing the layout to be recomputed
    ''' from the legend's current size; this runs after visibility changes, exports and returning
    ''' from full screen.
    ''' </summary>
    Private Sub FixBottomDocking()
        If legend Is Nothing Then Exit Sub
        If legend.Visible Then
            If legend.Dock = DockStyle.Bottom Then
                legend.Dock = DockStyle.None
                Redraw_Legend()
                legend.Dock = DockStyle.Bottom
            End If
        End If
    End Sub
#End Region
#Region "RedrawGraph"
    ''' <summary>
    ''' The old graph's handler is removed before the new one is attached, so a replaced graph no
    ''' longer calls RedrawGraph and the new graph is never subscribed twice.
    ''' </summary>
    Public Sub SetGraph(ByVal g As QUASATOR_GraphInterface)
        If Me.graph IsNot Nothing Then RemoveHandler Me.graph.RedrawGraphEvent, AddressOf RedrawGraph
        Me.graph = g
        If legend IsNot Nothing Then legend.Graph = g
        If Me.graph IsNot Nothing Then AddHandler Me.graph.RedrawGraphEvent, AddressOf RedrawGraph
    End Sub
    ''' <summary>
    ''' Only marks the buffer stale and queues a paint; the drawing happens in the next OnPaint.
    ''' </summary>
    Public Sub SetDirty()
        forceRedraw = True
        Me.Invalidate()
    End Sub
    ''' <summary>
    ''' Off-screen image the size of the control. It is set to Nothing when the control is hidden
    ''' and before exports, which makes OnPaint create a new one at the current size.
    ''' </summary>
    Public bufferBmp As System.Drawing.Bitmap


    ''' <summary>
    ''' Handler for the graph's RedrawGraphEvent, also called directly after zooms and label
    ''' changes; it acts only when the sender is the current graph. For a TireGraph it first resyncs
    ''' the pressure selection with the tires now loaded, then marks the buffer dirty.
    ''' </summary>
    Public Sub RedrawGraph(ByVal sender As QUASATOR_GraphInterface)
        If graph Is sender And graph IsNot Nothing Then
            If TypeOf graph Is TireGraph Then

                Try
                    ' Each of the four tire slots is compared by DisplayName with the tires the
                    ' graph now holds; a mismatch means the selection refers to a different tire.
                    If pressSelection IsNot Nothing And CType(graph, TireGraph).CommonDataObject.tires IsNot Nothing Then
                        If pressSelection.tires(0) IsNot Nothing Then
                            If pressSelection.tires(0).DisplayName <> CType(graph, TireGraph).CommonDataObject.tires(0).DisplayName Then
                                ' The check list is rebuilt with one True per point of the first
                                ' line, so a 12-point line gives entries 0 to 11, all selected,
                                ' and the graph's own point mask is reset to match.
                                ReDim pressSelection.lfChecks(Me.graph.Line(0).GetPoints.Length - 1)
                                ReDim CType(graph, TireGraph).pointsTurnedOnArray(Me.graph.Line(0).points.Length - 1)
                                CType(graph, TireGraph).isAllPoints = False
                                For lfCounter As Integer = 0 To pressSelection.lfChecks.Length - 1
                                    pressSelection.lfChecks(lfCounter) = True
                                    CType(graph, TireGraph).pointsTurnedOnArray(lfCounter) = True
                                Next
                                ' Passing False keeps setupPointSelect from calling RedrawGraph
                                ' again, which would re-enter this method.
                                setupPointSelect(Me, False)
                            End If
                        End If

                        If pressSelection.tires(1) IsNot Nothing Then

                            If pressSelection.tires(1).DisplayName <> CType(graph, TireGraph).CommonDataObject.tires(1).DisplayName Then
                                ReDim pressSelection.rfChecks(Me.graph.Line(0).GetPoints.Length - 1)
                                ReDim CType(graph, TireGraph).pointsTurnedOnArray(Me.graph.Line(0).points.Length - 1)
                                CType(graph, TireGraph).isAllPoints = False
                                For rfCounter As Integer = 0 To pressSelection.rfChecks.Length - 1
                                    pressSelection.rfChecks(rfCounter) = True
                                    CType(graph, TireGraph).pointsTurnedOnArray(rfCounter) = True
                                Next
                                setupPointSelect(Me, False)
                            End If
                        End If

                        If pressSelection.tires(2) IsNot Nothing Then

                            If pressSelection.tires(2).DisplayName <> CType(graph, TireGraph).CommonDataObject.tires(2).DisplayName Then
                                ReDim pressSelection.lrChecks(Me.graph.Line(0).GetPoints.Length - 1)
                                ReDim CType(graph, TireGraph).pointsTurnedOnArray(Me.graph.Line(0).points.Length - 1)
                                CType(graph, TireGraph).isAllPoints = False
                                For lrCounter As Integer = 0 To pressSelection.lrChecks.Length - 1
                                    pressSelection.lrChecks(lrCounter) = True
                                    CType(graph, TireGraph).pointsTurnedOnArray(lrCounter) = True
                                Next
                                setupPointSelect(Me, False)
                            End If
                        End If

                        If pressSelection.tires(3) IsNot Nothing Then

                            If pressSelection.tires(3).DisplayName <> CType(graph, TireGraph).CommonDataObject.tires(3).DisplayName Then
                                ReDim pressSelection.rrChecks(Me.graph.Line(0).GetPoints.Length - 1)
                                ReDim CType(graph, TireGraph).pointsTurnedOnArray(Me.graph.Line(0).points.Length - 1)
                                CType(graph, TireGraph).isAllPoints = False
                                For rrCounter As Integer = 0 To pressSelection.rrChecks.Length - 1
                                    pressSelection.rrChecks(rrCounter) = True
                                    CType(graph, TireGraph).pointsTurnedOnArray(rrCounter) = True
                                Next
                                setupPointSelect(Me, False)
                            End If
                        End If

                    End If
                Catch ex As Exception
                    ' The ID is split into creation kind and count; ID 25 is logged as "gVis#1:3".
                    WriteErrorLog("gVis#" & (gVis_ID Mod 8).ToString & ":" &
                           (gVis_ID \ 8).ToString, ex)
                End Try
            ElseIf TypeOf graph Is QUASATOR_ContourGraph Then
            End If

            SetDirty()
            Me.Invalidate()
        Else
            ' Reached when an event arrives from a graph that is no longer the current one, or
            ' when graph is Nothing.
            WriteErrorLog("Error in GVis:ReDrawGraph: Graph is not sender", Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Same as SetDirty; use it wherever only a repaint of the current state is wanted.
    ''' </summary>
    Public Sub Refresh_Graph()
        SetDirty()
        Me.Invalidate()
    End Sub
#End Region
    ''' <summary>
    ''' Paints from bufferBmp and rebuilds it first when needed: a new or resized buffer,
    ''' forceRedraw, or any active line, line appearance or view flagged dirty. A rebuild clears to
    ''' white, lets the graph update, draws the plot outside the docked legend area (for contour
    ''' graphs possibly from a per-tire, per-state cache), then adds highlights and the legend. Only
    ''' the invalidated clip region is copied to the screen.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' The flag is captured and then cleared, so any SetDirty during this paint sets it again
        ' and queues another paint.
        Dim f As Boolean = forceRedraw
        Dim bmpWidth As Integer = Me.Width
        Dim bmpHeight As Integer = Me.Height
        ' Checked before any bitmap is made, since a Bitmap cannot have a zero width or height; a
        ' minimized or collapsed control draws nothing.
        If Me.Width = 0 Or Me.Height = 0 Then Exit Sub
        forceRedraw = False

        If graph Is Nothing Then
            Using bgBrush As New SolidBrush(Me.BackColor)
                e.Graphics.FillRectangle(bgBrush, 0, 0, Me.Width, Me.Height)
            End Using
            e.Graphics.DrawLine(Pens.Red, 0, 0, Me.Width, Me.Height)
            e.Graphics.DrawLine(Pens.Red, 0, Me.Height, Me.Width, 0)
            e.Graphics.DrawString("No graph object set", Me.Font, Brushes.Black, 0, 0)
            Exit Sub
        End If
        ' Destroy the buffer if we need to change its size.
        If bufferBmp Is Nothing OrElse (bufferBmp.Width <> bmpWidth OrElse bufferBmp.Height <> bmpHeight) Then
            f = True
            If bufferBmp IsNot Nothing Then
                ' The old image is disposed and a collection forced to release the previous
                ' buffer's memory before a new one is allocated.
                bufferBmp.Dispose()
                GC.Collect()
            End If
            ' Made with the screen Graphics so the buffer shares its resolution.
            bufferBmp = New Bitmap(bmpWidth, bmpHeight, e.Graphics)
        End If

        ' Draw onto the buffer if it is new or if this control needs full redraw.
        If Not f And graph IsNot Nothing Then
            For i As Integer = 0 To graph.LineCount - 1
                If graph.Line(i).IsActive Then
                    If graph.Line(i).IsDirty() Then
                        f = True
                        graph.Line(i).GetPoints() 'updates stuff
                    End If
                    ' One dirty appearance or a dirty view is enough to redraw the whole buffer.
                    f = f Or graph.Line(i).Appearance.IsDirty Or Me.View.IsDirty
                End If
            Next
        End If
        Dim c As QUASATOR_ContourGraph = Nothing
        If TypeOf graph Is QUASATOR_ContourGraph Then
            c = CType(graph, QUASATOR_ContourGraph)
        End If
        ' True only for a contour graph whose cached bitmap for this tire and state carries the
        ' current hash; then DrawGraphDirect is skipped and the cached bitmap is shown.
        Dim gotNewGraph As Boolean = False
        If f Then
            If bufferBmp Is Nothing Then bufferBmp = New Bitmap(Me.Width, Me.Height)
            Dim bb As Graphics = Graphics.FromImage(bufferBmp)
            bb.Clear(Color.White)
            ' The graph updates its own data before drawing starts.
            graph.UpdateSub()

            Dim r As Rectangle = New Rectangle(0, 0, bmpWidth, bmpHeight)
            If legend IsNot Nothing Then

                ' The plot rectangle is reduced by the docked legend's area so the two do not
                ' overlap.
                If legend.Visible Then r = legend.SubtractDockedArea(bb, r) 'Removes area covered by the legend
            End If
            Try
                If TypeOf graph Is QUASATOR_ContourGraph Then
                    ' With no current state the paint ends here and nothing is copied to the
                    ' screen.
                    If c.CommonDataObject.currentStateIndex = -1 Then Exit Sub
                    ' The cache has 4 tire rows (0 to 3) and one column per state; ReDim Preserve
                    ' keeps the existing entries, and only the last dimension can change size.
                    ReDim Preserve contourMatrix(3, c.CommonDataObject.StateCount - 1)
                    If contourMatrix(c.tireIndex, c.CommonDataObject.currentStateIndex) Is Nothing Then
                        gotNewGraph = False
                    ElseIf contourMatrix(c.tireIndex, c.CommonDataObject.currentStateIndex).contourHash = c.GetHash Then
                        gotNewGraph = True
                    Else
                        gotNewGraph = False
                    End If
                    ' Records, per tire index, whether the cache was used on this paint.
                    contourUpdateBoolean(c.tireIndex) = gotNewGraph
                End If

                ' In full-screen mode the cache is bypassed and the graph is always drawn afresh.
                If gotNewGraph = False Or inFullScreen Then
                    displayInfo = DrawGraphDirect(graph, View, bb, r)
                Else
                    If TypeOf graph Is QUASATOR_ContourGraph Then

                        ' A per-tire forceContour request redraws once even on a cache hit and is
                        ' then cleared.
                        If forceContour(c.tireIndex) Then
                            displayInfo = DrawGraphDirect(graph, View, bb, r)
                            forceContour(c.tireIndex) = False
                        End If
                    End If
                End If
            Catch ex As Exception
                Dim msg As String = "QUASATOR_GraphVisualization.OnPaint"
                WriteErrorLog(msg, ex)
                Exit Sub
            End Try

            ' set up Legend info and display it and add it to the graph bitmap
            If legend IsNot Nothing Then
                ' The legend receives the new plot area and default position for its
                ' autopositioning.
                legend.GraphArea = displayInfo.graphArea
                legend.DefaultPosition = displayInfo.autoPosition
            End If
            ' Highlight slots are recomputed for the current lines before being drawn into the
            ' buffer; DrawHighlightedPoints also copies the buffer to the screen.
            Highlight_Points()
            DrawHighlightedPoints()
            If legend IsNot Nothing Then
                If legend.Visible Then
                    Redraw_Legend()
                    If legend.bmp IsNot Nothing Then

                        ' The legend bitmap is copied into the buffer at the legend's location, so
                        ' exports and clipboard copies include it.
                        Dim a As Graphics = Graphics.FromImage(legend.bmp)
                        bb.DrawImage(legend.bmp, legend.Location)
                        a.Dispose()
                    End If

                End If
            End If
            Try
                ' For an on-screen contour graph, the paint waits, pumping messages with DoEvents,
                ' until the contour thread matching tireIndex 0 to 3 has stopped. When printing,
                ' or for other graph types, the buffer Graphics is disposed instead.
                If TypeOf Me.graph Is QUASATOR_ContourGraph And inPrinting = False Then
                    Dim g As QUASATOR_ContourGraph = Me.GraphObject
                    If g.tireIndex = 0 And contourThread1 IsNot Nothing Then
                        While contourThread1.ThreadState <> System.Threading.ThreadState.Stopped
                            Application.DoEvents()
                        End While
                    ElseIf g.tireIndex = 1 And contourThread2 IsNot Nothing Then
                        While contourThread2.ThreadState <> System.Threading.ThreadState.Stopped
                            Application.DoEvents()
                        End While
                    ElseIf g.tireIndex = 2 And contourThread3 IsNot Nothing Then
                        While contourThread3.ThreadState <> System.Threading.ThreadState.Stopped
                            Application.DoEvents()
                        End While
                    ElseIf g.tireIndex = 3 And contourThread4 IsNot Nothing Then
                        While contourThread4.ThreadState <> System.Threading.ThreadState.Stopped
                            Application.DoEvents()
                        End While
                    End If
                Else 'print or save file
                    bb.Dispose() ' Fixes crash in contour plot for 2nd tire / print and 3rd-4th / print
                End If
            Catch exNew As Exception
                Dim msg As String = "QUASATOR_GraphVisualization.OnPaint"
                WriteErrorLog(msg, exNew)
            End Try

        End If
        ' Draw from the buffer to the screen.
        Try
            ' On a cache hit the cached bitmap replaces the buffer before the copy to the screen.
            If gotNewGraph And Not inFullScreen Then
                If contourMatrix(c.tireIndex, c.CommonDataObject.currentStateIndex) IsNot Nothing Then
                    bufferBmp = contourMatrix(c.tireIndex, c.CommonDataObject.currentStateIndex).contourBmp
                End If
            End If
            If bufferBmp Is Nothing Then
                bufferBmp = New Bitmap(Me.Width, Me.Height)
            End If
            ' Only the invalidated region is copied, at the same position in source and target.
            e.Graphics.DrawImage(bufferBmp, e.ClipRectangle, e.ClipRectangle, GraphicsUnit.Pixel)
            If TypeOf Me.graph Is QUASATOR_ContourGraph Then
                ' After every contour paint the bitmap on screen is stored with the current hash
                ' and state, so an unchanged contour on the next paint is served from the cache.
                contourMatrix(c.tireIndex, c.CommonDataObject.currentStateIndex) = New contourData(c.GetHash, bufferBmp, c.stateIndex)
            End If
        Catch exNew As Exception
            Dim msg As String = "QUASATOR_GraphVisualization.OnPaint"
            WriteErrorLog(msg, exNew)
        End Try
    End Sub
    ''' <summary>
    ''' Runs OnPaint outside the normal paint cycle on a Graphics from this control, so bufferBmp
    ''' exists before an export reads it.
    ''' </summary>
    Private Sub CreateBitmap()
        Dim rec As New Rectangle(Me.Location.X, Me.Location.Y, Me.Width, Me.Height)
        Dim grp As Graphics = Me.CreateGraphics
        Dim g As New PaintEventArgs(grp, rec)
        OnPaint(g)
        grp.Dispose()
    End Sub
    ''' <summary>
    ''' Makes sure a buffer exists, recomputes highlights, repaints at once with Refresh, draws the
    ''' highlights and legend into the buffer and returns a new Bitmap copied from it. The caller
    ''' owns the copy and can save or dispose it while the buffer goes on changing; the result is
    ''' Nothing when no buffer could be made.
    ''' </summary>
    Public Function CreateGraphBitmap() As Bitmap
        If IsNothing(bufferBmp) Then CreateBitmap() ' If we're in fullscreen we need to recreate.
        Call Highlight_Points()
        SetDirty()
        ' Refresh paints synchronously, so the buffer is current before highlights and the legend
        ' are added.
        Me.Refresh()
        DrawHighlightedPoints()
        If IsNothing(bufferBmp) Then Return Nothing
        Dim a As Graphics = Graphics.FromImage(bufferBmp)
        If legend IsNot Nothing Then
            If legend.Visible Then
                Redraw_Legend()
                If legend.bmp IsNot Nothing Then

                    Dim g As Graphics = Graphics.FromImage(legend.bmp)
                    a.DrawImage(legend.bmp, legend.Location)
                    g.Dispose()

                End If
            End If
        End If
        a.Dispose()
        ' New Bitmap(image) copies the pixels, so later paints do not alter the returned image.
        Dim bm As Bitmap = New Bitmap(bufferBmp)
        Return bm
    End Function
    ''' <summary>
    ''' Nothing is placed on the clipboard if no bitmap could be produced.
    ''' </summary>
    Private Sub mnuCopyToClipBoard_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCopyToClipBoard.Click
        Dim bm As Bitmap = CreateGraphBitmap()
        If IsNothing(bm) Then Exit Sub
        Clipboard.SetDataObject(bm)
    End Sub

    ''' <summary>
    ''' Printing entry point. The graph is drawn straight into the printer Graphics inside the
    ''' bounds minus any docked legend, then the buffer with the legend added is drawn scaled over
    ''' the whole bounds.
    ''' </summary>
    Public Sub Print_Draw(ByVal g As Graphics, ByVal bounds As Rectangle) Implements TORDENEX_Printable.Print_Draw
        Dim r As Rectangle = bounds
        ' While inPrinting is True, OnPaint skips the contour-thread wait and disposes its buffer
        ' Graphics.
        inPrinting = True
        If legend IsNot Nothing Then
            If legend.Visible Then r = legend.SubtractDockedArea(g, bounds)
        End If
        If bufferBmp Is Nothing Then bufferBmp = New Bitmap(Me.Width, Me.Height, g)
        If legend IsNot Nothing Then
            If legend.Visible Then r = legend.SubtractDockedArea(g, bounds)
        End If
        ' This local GraphDisplayInfo hides the field, so printing does not change the scale used
        ' for mouse picking on screen.
        Dim displayInfo As GraphDisplayInfo = DrawGraphDirect(GraphObject, View, g, r)
        Refresh_Graph()
        Dim a As Graphics = Graphics.FromImage(bufferBmp)
        If legend IsNot Nothing Then
            If legend.Visible Then
                Redraw_Legend()
                If legend.bmp IsNot Nothing Then

                    Dim h As Graphics = Graphics.FromImage(legend.bmp)
                    a.DrawImage(legend.bmp, legend.Location)

                End If
            End If
        End If

        ' The buffer keeps the control's pixel size and is stretched or shrunk to the print
        ' bounds.
        g.DrawImage(bufferBmp, bounds.X, bounds.Y, bounds.Width, bounds.Height)
        If TypeOf graph Is QUASATOR_ContourGraph Then
            Refresh_Graph()
        End If
    End Sub


    Protected Overrides Sub OnPaintBackground(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        ' Leave this empty to avoid useless background erasing with FillRectangle.
    End Sub
    Private Sub QUASATOR_GraphVisualization_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SizeChanged
        ' Recreate the buffer on the next Paint event.
        Me.Invalidate()
    End Sub
    ''' <summary>
    ''' Hooks around the standard load and save: the load pre-hook creates the graph object from the
    ''' stream, and the post-hooks read or write extra data after the standard fields.
    ''' </summary>
    Public Delegate Function gvis_load_pre_func(ByVal br As BinaryReader, ByVal args() As Object) As QUASATOR_GraphInterface
    Public Delegate Sub gvis_load_sub(ByVal g As QUASATOR_GraphInterface, ByVal br As BinaryReader, ByVal args() As Object)
    Public Delegate Sub gvis_save_sub(ByVal g As QUASATOR_GraphInterface, ByVal bw As BinaryWriter, ByVal args() As Object)
    ''' <summary>
    ''' Reads the layout GVis_Save writes: optional graph data, the view, a legend block and, when
    ''' the template version is set, four max-data and export-size fields, then the post-hook. If
    ''' f_pre is missing or returns Nothing, no graph data is read and SetGraph ends with Nothing.
    ''' </summary>
    Public Sub GVis_Load(ByVal br As BinaryReader, ByVal f_pre As gvis_load_pre_func, ByVal pre_args() As Object, ByVal f_post As gvis_load_sub, ByVal post_args() As Object)
        Dim g As QUASATOR_GraphInterface = Nothing
        ' The graph's own Load must consume exactly what its Save wrote, or every later field is
        ' read from the wrong position.
        If f_pre IsNot Nothing Then
            g = f_pre(br, pre_args)
            If g IsNot Nothing Then
                g.Load(br)
            End If
        End If
        View.ReadBinary(br)
        If br.ReadBoolean Then 'Legend
            ' Legend block order: dock as Int32, visible, autoposition, then two Singles.
            ' Arguments are evaluated left to right, so PointF gets X and then Y, matching the
            ' write order.
            DockLegend(br.ReadInt32)
            ShowLegend(br.ReadBoolean)
            legend.AutoPosition = br.ReadBoolean
            legend.NormalizedLocation = New PointF(br.ReadSingle, br.ReadSingle)
        End If
        ' The last four fields are read only when Singletons.Template_Version is not empty.
        If Singletons.Template_Version <> "" Then
            ShowMaxData = br.ReadBoolean
            ShowMaxDataLabels = br.ReadBoolean
            SaveGraph_Width = br.ReadInt32
            SaveGraph_Height = br.ReadInt32
        End If
        ' The post-hook receives the graph before SetGraph attaches it to this control.
        If f_post IsNot Nothing Then f_post(g, br, post_args)
        SetGraph(g)
    End Sub
    ''' <summary>
    ''' Writes the layout GVis_Load reads. With autosaveGraph False the graph data is left to the
    ''' caller's hooks; with True a graph must be set, since graph.Save is called on it.
    ''' </summary>
    Public Sub GVis_Save(ByVal bw As BinaryWriter, ByVal f_pre As gvis_save_sub, ByVal pre_args() As Object, ByVal f_post As gvis_save_sub, ByVal post_args() As Object, Optional ByVal autosaveGraph As Boolean = True)

        If f_pre IsNot Nothing Then f_pre(graph, bw, pre_args)
        If autosaveGraph Then
            graph.Save(bw)
        End If
        View.WriteBinary(bw)
        If legend IsNot Nothing Then
            bw.Write(True)
            ' Dock is stored as an Int32 and handed back to DockLegend on load.
            bw.Write(CInt(legend.Dock))
            bw.Write(CBool(legend.LegendVisible))
            bw.Write(CBool(legend.AutoPosition))
            bw.Write(CSng(legend.NormalizedLocation.X))
            bw.Write(CSng(legend.NormalizedLocation.Y))
        Else
            bw.Write(False)
        End If
        ' Always written, whatever the template version.
        bw.Write(ShowMaxData)
        bw.Write(ShowMaxDataLabels)
        bw.Write(SaveGraph_Width)
        bw.Write(SaveGraph_Height)

        If f_post IsNot Nothing Then f_post(graph, bw, post_args)
    End Sub

    ''' <summary>
    ''' Every ancestor currently hooked for ParentChanged and VisibleChanged, kept so the hooks can
    ''' be removed when the chain changes.
    ''' </summary>
    Private _parents As New ArrayList
    ''' <summary>
    ''' Not Nothing while the control is in the full-screen window; holds the container it returns
    ''' to.
    ''' </summary>
    Private _revertControl As Control = Nothing
    Private _placeholder As Label
    ''' <summary>
    ''' Effective visibility is this control's Visible ANDed with every hooked ancestor's. When it
    ''' is False, bufferBmp is disposed to free memory and OnPaint builds a new one the next time
    ''' the control is shown.
    ''' </summary>
    Private Sub QUASATOR_GraphVisualization_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        Dim vis As Boolean = Me.Visible
        For Each child As Control In _parents
            vis = vis And child.Visible
        Next
        If vis = False Then
            'Using dispose if we can't see it. efficiency/precaution.
            Dim didDispose As Boolean = False
            ' A collection is forced only when a buffer was actually released.
            If Me.bufferBmp IsNot Nothing Then Me.bufferBmp.Dispose() : Me.bufferBmp = Nothing : didDispose = True
            If didDispose Then GC.Collect
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' The same handler serves this control and its ancestors: each time any of them is reparented,
    ''' the old hooks are removed and the whole ancestor chain is hooked again, so hiding a tab page
    ''' or moving the control is noticed.
    ''' </summary>
    Private Sub QUASATOR_GraphVisualization_ParentChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ParentChanged
        For Each Child As Control In _parents
            RemoveHandler Child.ParentChanged, AddressOf QUASATOR_GraphVisualization_ParentChanged
            RemoveHandler Child.VisibleChanged, AddressOf QUASATOR_GraphVisualization_VisibleChanged
        Next
        ' Cleared before rebuilding, so no ancestor is hooked twice.
        _parents.Clear()
        Dim prnt As Control = Me.Parent
        ' Walks up to the top-level parent, hooking each ancestor on the way.
        Do Until prnt Is Nothing
            AddHandler prnt.ParentChanged, AddressOf QUASATOR_GraphVisualization_ParentChanged
            AddHandler prnt.VisibleChanged, AddressOf QUASATOR_GraphVisualization_VisibleChanged
            _parents.Add(prnt)
            prnt = prnt.Parent
        Loop
        ' Rechecks visibility at once for the new chain.
        QUASATOR_GraphVisualization_VisibleChanged(Me, EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' A graph is deleted by disposing it (TORDENEX_Grid2.DeleteItem), so Deleted is raised then.
    ''' </summary>
    Private Sub QUASATOR_GraphVisualization_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        ' Removal from the grid is done by disposing, so this is where subscribers hear about it.
        RaiseEvent Deleted(Me)
    End Sub
    Public inFullScreen As Boolean = False ' Indicates this graph is currently in the "double clicked" state.
    Public fullScreenParentForm As Form = Nothing
    ''' <summary>
    ''' Only marks the buffer stale; the view change shows on the next paint.
    ''' </summary>
    Private Sub _view_ViewChangedEvent(ByVal sender As Object, ByVal e As EventArgs) Handles _view.ViewChangedEvent
        forceRedraw = True
    End Sub
    ''' <summary>
    ''' The first double-click moves the control into a full-screen window and leaves a placeholder
    ''' label with the same geometry in its old container; closing that window calls
    ''' SnapBackCallback. Double-clicks while it is open only repaint.
    ''' </summary>
    Private Sub QUASATOR_GraphVisualization_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DoubleClick
        If _revertControl Is Nothing Then
            fullScreenParentForm = ParentForm 'Store parent form for save
            inFullScreen = True
            _revertControl = Me.Parent
            ' The placeholder keeps the grid layout intact and records size, location, anchor and
            ' dock for the return.
            _placeholder = New Label()
            _placeholder.Text = "(currently open in fullsize window)"
            _placeholder.TextAlign = ContentAlignment.TopCenter
            _placeholder.Size = Me.Size
            _placeholder.Location = Me.Location
            _placeholder.Anchor = Me.Anchor
            _placeholder.Dock = Me.Dock
            Me.Parent.Controls.Add(_placeholder)

            Dim tmp As New QUASATOR_GVis_Fullscreen
            tmp.Text = GraphObject(0)
            ' Make full screen larger
            Dim tmpsize As Size = Form.ActiveForm.Size
            ' The window is three quarters of the active form in each direction; a 1200 x 800 form
            ' gives 900 x 600.
            tmpsize.Width = tmpsize.Width * 0.75
            tmpsize.Height = tmpsize.Height * 0.75
            tmp.Size = tmpsize

            ' The control is handed to the full-screen window before it is shown.
            tmp.GraphVisualization = Me

            ' Closing the window is the only way back; SnapBackCallback puts the control back into
            ' the container saved in _revertControl.
            AddHandler tmp.Closed, AddressOf SnapBackCallback
            tmp.Show()

        End If
        If legend IsNot Nothing AndAlso legend.Visible Then Redraw_Legend()
        Refresh_Graph()
    End Sub
    ''' <summary>
    ''' Reverses DoubleClick: the mode flags are cleared, the control returns to its old container,
    ''' and the placeholder's geometry is applied inside SuspendLayout/ResumeLayout so layout runs
    ''' once. The scale recorded in the full-screen window is discarded before the repaint.
    ''' </summary>
    Private Sub SnapBackCallback(ByVal sender As Object, ByVal e As EventArgs)
        fullScreenParentForm = Nothing
        inFullScreen = False
        ' Nothing more happens if the control was not in full screen.
        If _revertControl Is Nothing Then Exit Sub
        _revertControl.Controls.Add(Me)
        _revertControl = Nothing
        If _placeholder IsNot Nothing Then
            Me.SuspendLayout()
            Me.Size = _placeholder.Size
            Me.Location = _placeholder.Location
            Me.Anchor = _placeholder.Anchor
            Me.Dock = _placeholder.Dock
            Me.ResumeLayout()
            _placeholder.Dispose()
            _placeholder = Nothing
            ' These items are enabled again on return.
            mnuOriginalLineAll.Enabled = True
            mnuOriginalLineOne.Enabled = True
            mnuSecondOrderAll.Enabled = True
            mnuThirdOrderAll.Enabled = True
            Update_ContextMenu()
        End If
        ' Replaces the scale recorded at full-screen size, so mouse conversion waits for a fresh
        ' paint at the grid size.
        displayInfo = New GraphDisplayInfo
        ' Contour graphs refresh the whole page of contour graphs through a Shared call; other
        ' graphs redo bottom docking and repaint.
        If TypeOf graph Is QUASATOR_ContourGraph Then
            QUASATOR_ContourGraph.Update_PageContourGraphs()
        Else ' These are to fix the bug in the Legends where it covers the bottom edge of the graph
            FixBottomDocking()
            Refresh_Graph()
        End If
    End Sub
    Public MousePt As Point
    ''' <summary>
    ''' Handles MouseDown, with branches by priority: right button prepares the menu, an armed zoom
    ''' starts the rubber band, a highlight mode picks the nearest point on any active line, and
    ''' max-data mode picks the nearest point on an original line.
    ''' </summary>
    Private Sub Mouse_Click(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Try
            ' Control.MouseButtons gives the button state at the time of the call rather than
            ' e.Button.
            If Control.MouseButtons = Windows.Forms.MouseButtons.Right Then
                Update_ContextMenu()
                ' Tab-wide saves are hidden in full screen, where the control is not in its grid.
                mnuSaveCurrentTabImages.Visible = Not inFullScreen
                mnuSaveAllTabImages.Visible = Not inFullScreen
                ' AndAlso means the selected tab's title is looked up only when the curve-fit menu
                ' is visible and inAnalysis is 1; the title must contain "Crew ".
                If mnuCurveFit.Visible AndAlso
                        Singletons.inAnalysis = 1 AndAlso
                        Not Singletons.myMain.vehicleMode.ResultsTabs.SelectedTab.Text.IndexOf("Crew ") = -1 Then
                    mnuUserSelectedPressures.Visible = True
                End If
            ElseIf Zoom_Drag = 2 Then

                ' The Restore Original Ranges item is added to the menu only once.
                If Not Me.ContextMenu.MenuItems.IndexOf(Me.mnuOriginalRanges) > -1 Then
                    Me.ContextMenu.MenuItems.Add(Me.mnuOriginalRanges)
                End If


                ' Zooming needs a buffer to copy for the rubber band.
                If bufferBmp Is Nothing Then
                    Exit Sub
                Else
                    ' Ranges are saved only on the first zoom, so restoring after several zooms
                    ' returns to the view before any of them.
                    If zoomed = 0 Then
                        originalRangemin(0) = View.XRange.Min
                        originalRangemin(1) = View.YRange.Min
                        originalrangemax(0) = View.XRange.Max
                        originalrangemax(1) = View.YRange.Max
                        zoomed = 1
                    End If

                    MousePt.X = e.X
                    MousePt.Y = e.Y

                    ' Only the left button starts the rubber band, on a copy of the buffer so
                    ' MouseMove can draw over it without touching bufferBmp.
                    If e.Button = Windows.Forms.MouseButtons.Left Then
                        If Zoom_Drag > 0 Then
                            selRect.X = MousePt.X
                            selRect.Y = MousePt.Y
                            selRect.Height = 0
                            selRect.Width = 0
                            If Not (m_TempBitmap Is Nothing) Then
                                m_TempBitmap.Dispose()
                            End If
                            ' A new copy is taken for each drag, so the rubber band starts from
                            ' the latest plot.
                            m_TempBitmap = New Bitmap(bufferBmp)
                            If Not (m_Gr Is Nothing) Then
                                m_Gr.Dispose()
                            End If
                            m_Gr = Graphics.FromImage(m_TempBitmap)

                            m_Pen = New Pen(Color.Black)
                            m_Pen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
                            Zoom_Drag = 2
                        End If
                    End If
                End If
            ElseIf HL_DNumber Or HL_X_Y Or HL_TireNum Then
                ' The synchronous Refresh makes displayInfo match the current drawing before the
                ' mouse position is converted to data units.
                Dim Pt As Point = Me.PointToClient(Control.MousePosition)
                SetDirty()

                Me.Refresh()

                ' No conversion is possible before a first paint has set the scale.
                If (displayInfo.xPerPixel = 0) Or (displayInfo.yPerPixel = 0) Then Exit Sub
                ' Worked example: with plot Left 50, xPerPixel 0.1 and xmin 0, mouse X 150 gives
                ' 10; with Top 20, yPerPixel 0.5 and ymax 100, mouse Y 120 gives 100 - 50 = 50. Y
                ' counts down from the top because screen rows grow downward.
                Dim X As Double = (Pt.X - displayInfo.graphArea.Left) * displayInfo.xPerPixel + displayInfo.xmin
                Dim Y As Double = displayInfo.ymax - (Pt.Y - displayInfo.graphArea.Top) * displayInfo.yPerPixel
                Dim nearestDistance As Double = Double.PositiveInfinity
                Dim nearestD As Double
                If displayInfo.graphArea.Contains(Pt.X, Pt.Y) And graph.LineCount > 0 Then
                    For LC As Integer = 0 To graph.LineCount - 1
                        If graph.Line(LC).IsActive Then
                            Dim data As PointDouble() = graph.Line(LC).GetPoints
                            ' Pixels per data unit are passed, so distances compare in screen
                            ' pixels whatever the axis scales.
                            Dim LN As Integer = FindNearestMarker(data, X, Y, 1 / displayInfo.xPerPixel, 1 / displayInfo.yPerPixel, nearestD)

                            ' A line wins only with a closer point; when all four ranges are fixed
                            ' numbers, points outside them are skipped and the best so far is
                            ' kept.
                            If nearestD < nearestDistance Then
                                Dim c As PointDouble = data(LN)
                                If View.XRange.Max <> "Auto" And View.XRange.Min <> "Auto" And
                                    View.YRange.Max <> "Auto" And View.YRange.Min <> "Auto" Then
                                    If c.x < Double.Parse(View.XRange.Min) Or c.x > Double.Parse(View.XRange.Max) Or
                                    c.y < Double.Parse(View.YRange.Min) Or c.y > Double.Parse(View.YRange.Max) Then
                                        Continue For
                                    End If
                                End If
                                nearestDistance = nearestD
                                ' Slot 0 is the user highlight; it stores line and point indexes
                                ' rather than coordinates, so it follows data that is
                                ' recalculated.
                                tt_View(0).lineNumber = LC
                                tt_View(0).lineIndex = LN
                                tt_View(0).isVisible = True
                            End If
                        End If
                    Next
                Else ' The mouse was not over the graphArea.
                    ' A click outside the plot area hides the highlight.
                    tt_View(0).isVisible = False
                    tt_View(0).lineNumber = -1
                End If

                SetDirty()
                ' Slots are recomputed now; the marker itself is drawn on the next paint.
                Highlight_Points()
            ElseIf ShowMaxData Then
                ' Max-data picking works like highlighting but ignores curve-fit lines and writes
                ' the result into the chosen line's own slot.
                Dim Pt As Point = Me.PointToClient(Control.MousePosition)
                SetDirty()

                Me.Refresh()

                If (displayInfo.xPerPixel = 0) Or (displayInfo.yPerPixel = 0) Then Exit Sub
                Dim X As Double = (Pt.X - displayInfo.graphArea.Left) * displayInfo.xPerPixel + displayInfo.xmin
                Dim Y As Double = displayInfo.ymax - (Pt.Y - displayInfo.graphArea.Top) * displayInfo.yPerPixel
                Dim nearestDistance As Double = Double.PositiveInfinity
                Dim nearestD As Double
                Dim LineNumber As Integer = 0
                Dim nearestLN As Integer = 0
                If displayInfo.graphArea.Contains(Pt.X, Pt.Y) And graph.LineCount > 0 Then
                    For LC As Integer = 0 To graph.LineCount - 1
                        ' Only original data lines can become the chosen max-data point.
                        If graph.Line(LC).IsActive AndAlso Not TypeOf graph.Line(LC) Is CurveFitLine Then
                            Dim data As PointDouble() = graph.Line(LC).GetPoints
                            Dim LN As Integer = 0
                            data = graph.Line(LC).GetPoints
                            LN = FindNearestMarker(data, X, Y, 1 / displayInfo.xPerPixel, 1 / displayInfo.yPerPixel, nearestD)

                            If nearestD < nearestDistance Then
                                Dim c As PointDouble = data(LN)
                                If View.XRange.Max <> "Auto" And View.XRange.Min <> "Auto" And
                                    View.YRange.Max <> "Auto" And View.YRange.Min <> "Auto" Then
                                    If c.x < Double.Parse(View.XRange.Min) Or c.x > Double.Parse(View.XRange.Max) Or
                                    c.y < Double.Parse(View.YRange.Min) Or c.y > Double.Parse(View.YRange.Max) Then
                                        Continue For
                                    End If
                                End If
                                nearestDistance = nearestD
                                LineNumber = LC
                                nearestLN = LN
                            End If
                        End If
                    Next
                    MaxDataLN = LineNumber + 1
                    tt_View(MaxDataLN).lineNumber = LineNumber
                    tt_View(MaxDataLN).lineIndex = nearestLN
                    tt_View(MaxDataLN).DisplayFlag = HL_Point.TT_DisplayFlag.DF_MaxData
                    tt_View(MaxDataLN).isVisible = True
                    ' The chosen point is shown green and labelled until the timer ticks.
                    StartMaxDataTimer()
                    SetDirty()
                    Highlight_Points()
                End If
            End If
        Catch ex As Exception
            Dim msg As String = "QUASATOR_GraphVisualization.mouseClick"
            WriteErrorLog(msg, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Runs only while the left button is down and a zoom is armed. Each move repaints the buffer
    ''' copy, then a translucent red fill (alpha 50) and a dashed outline. Min and Abs allow
    ''' dragging left or up, and the result goes straight to the screen without invalidating, so
    ''' bufferBmp is unchanged.
    ''' </summary>
    Private Sub Graph_panel_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If Zoom_Drag = 0 Or Not (e.Button = Windows.Forms.MouseButtons.Left) Then Exit Sub
        Graph_BM = bufferBmp
        If (Zoom_Drag > 1) Then
            ' Width and height can go negative here; MouseUp normalizes them.
            selRect.Width = e.X - selRect.X
            selRect.Height = e.Y - selRect.Y
            ' Starting from a clean copy of the buffer each time erases the previous rectangle.
            m_Gr.DrawImage(Graph_BM, 0, 0)
            ' The Dim has no type, so the brush's type is inferred from the New expression.
            Dim myBrush = New SolidBrush(Color.FromArgb(50, 255, 0, 0))
            m_Gr.FillRectangle(myBrush, Math.Min(selRect.X, e.X), Math.Min(selRect.Y, e.Y), Math.Abs(e.X - selRect.X), Math.Abs(e.Y - selRect.Y))
            myBrush.Dispose()
            m_Gr.DrawRectangle(m_Pen, Math.Min(selRect.X, e.X), Math.Min(selRect.Y, e.Y), Math.Abs(e.X - selRect.X), Math.Abs(e.Y - selRect.Y))
            ' Drawn directly to the control; the next real paint from bufferBmp removes the rubber
            ' band.
            Using sg As Graphics = Me.CreateGraphics
                sg.DrawImage(m_TempBitmap, 0, 0)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Ends a zoom drag. A drag shorter than 2 pixels in either direction is dropped; otherwise the
    ''' rectangle is normalized to a positive size and applied by Plot_Graph.
    ''' </summary>
    Private Sub Graph_panel_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If Zoom_Drag > 0 Then
            If Zoom_Drag > 1 Then
                ' Too small to zoom, so the drag is cancelled and the view is unchanged.
                If Math.Abs(e.X - selRect.X) < 2 Or Math.Abs(e.Y - selRect.Y) < 2 Then
                    Zoom_Drag = 0
                    Exit Sub
                End If
            End If

            ' Worked example: pressing at (200, 150) and releasing at (120, 90) gives X 120, width
            ' 80, Y 90, height 60.
            If (selRect.X > e.X) Then
                Dim startPos As Integer = selRect.X
                selRect.X = e.X
                selRect.Width = startPos - e.X
            Else
                selRect.Width = e.X - selRect.X
            End If

            If (selRect.Y > e.Y) Then
                Dim startPos As Integer = selRect.Y
                selRect.Y = e.Y
                selRect.Height = startPos - e.Y
            Else
                selRect.Height = e.Y - selRect.Y
            End If
            ' Plot_Graph resets it too.
            If Zoom_Drag > 1 Then Zoom_Drag = 0
            Plot_Graph()
            Me.Cursor = Cursors.Default
        End If
    End Sub



    ''' <summary>
    ''' Arms the zoom; the next left press starts the rubber band and the crosshair cursor signals
    ''' the mode until MouseUp.
    ''' </summary>
    Private Sub mnuZoomBox_click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuZoomBox.Click
        Zoom_Drag = 2
        Me.Cursor = Cursors.Cross
    End Sub
    ''' <summary>
    ''' Returns the index of the point nearest to (x, y), with distance measured after scaling each
    ''' axis difference by its multiplier, so passing pixels per unit gives pixel distances. Ties
    ''' keep the earlier point. With Nothing the result is 0 and bestDistance is left as the caller
    ''' had it; with an empty array the result is 0 and bestDistance is infinity.
    ''' </summary>
    Private Function FindNearestMarker(ByVal data() As PointDouble, ByVal x As Double, ByVal y As Double, ByVal xmult As Double, ByVal ymult As Double, ByRef bestDistance As Double) As Integer
        Dim distanceSqr As Double
        Dim best As Integer = 0
        ' bestDistance is not reset on this path.
        If data Is Nothing Then Return 0
        distanceSqr = Double.PositiveInfinity
        bestDistance = Double.PositiveInfinity
        For i = 0 To data.Length - 1
            ' Example: differences of 0.5 and 0.3 units with multipliers of 10 pixels per unit
            ' give sqrt(25 + 9), about 5.83 pixels.
            distanceSqr = Math.Sqrt(((x - data(i).x) * xmult) ^ 2 + ((y - data(i).y) * ymult) ^ 2)
            ' The strict comparison keeps the first of equally distant points.
            If distanceSqr < bestDistance Then
                bestDistance = distanceSqr
                best = i
            End If
        Next
        Return best
    End Function

    ''' <summary>
    ''' Converts the normalized selection rectangle to data units with the last paint's scale,
    ''' stores the result as fixed range strings and redraws.
    ''' </summary>
    Public Sub Plot_Graph()
        System.GC.Collect()
        Dim xStart As Double
        Dim xEnd As Double
        Dim yStart As Double
        Dim yEnd As Double
        ' Example: Left 50, xPerPixel 0.1 and xmin 0 with X 100 and width 80 give an X range of 5
        ' to 13; Top 20, yPerPixel 0.5 and ymax 100 with Y 40 and height 60 give yStart 90 and
        ' yEnd 60.
        xStart = (selRect.X - displayInfo.graphArea.Left) * displayInfo.xPerPixel + displayInfo.xmin
        yStart = displayInfo.ymax - (selRect.Y - displayInfo.graphArea.Top) * displayInfo.yPerPixel
        xEnd = ((selRect.X + selRect.Width) - displayInfo.graphArea.Left) * displayInfo.xPerPixel + displayInfo.xmin
        yEnd = displayInfo.ymax - ((selRect.Y + selRect.Height) - displayInfo.graphArea.Top) * displayInfo.yPerPixel

        View.XRange.Min = xStart.ToString
        View.XRange.Max = xEnd.ToString
        ' The top edge maps to the larger value, so yEnd becomes the minimum and yStart the
        ' maximum.
        View.YRange.Min = yEnd.ToString
        View.YRange.Max = yStart.ToString
        Zoom_Drag = 0
        RedrawGraph(graph)
    End Sub

    ''' <summary>
    ''' Switches all four limits to automatic; the ranges saved before zooming stay for Restore
    ''' Original Ranges.
    ''' </summary>
    Private Sub mnuResetRanges_click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuResetRanges.Click
        View.XRange.Max_Automatic = True
        View.XRange.Min_Automatic = True
        View.YRange.Max_Automatic = True
        View.YRange.Min_Automatic = True
        Refresh_Graph()
    End Sub

    ''' <summary>
    ''' Puts back the range strings saved on the first zoom, removes the menu item and clears zoomed
    ''' so the next zoom saves afresh.
    ''' </summary>
    Private Sub mnuOriginalRanges_click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuOriginalRanges.Click
        'Returns the display back to the original ranges.
        View.XRange.Min = originalRangemin(0)
        View.XRange.Max = originalrangemax(0)
        View.YRange.Min = originalRangemin(1)
        View.YRange.Max = originalrangemax(1)
        RedrawGraph(graph)
        ' Removed so the item appears only while a zoom can be undone.
        ContextMenu.MenuItems.Remove(mnuOriginalRanges)
        zoomed = 0
    End Sub

#Region "Get/Set Filter Spec"
    ''' <summary>
    ''' Returns the spec set by SetFilterSpec or, by default, DefaultFilterSpec.
    ''' </summary>
    Public Function GetFilterSpec() As TORDENEX_IFilteredProperties.FilterSpec Implements TORDENEX_IFilteredProperties.GetFilterSpec
        Return _filter
    End Function
    Public Sub SetFilterSpec(ByVal Value As TORDENEX_IFilteredProperties.FilterSpec)
        _filter = Value
    End Sub
#End Region

#Region "CurveFits"
    ''' <summary>
    ''' When True, Highlight_Points marks the highest point of each active, drawn curve-fit line;
    ''' set by the curve-fit order handlers.
    ''' </summary>
    Public CF_MaxShown As Boolean = False
    ''' <summary>
    ''' Decides whether curve fits apply to this graph, in order: non-TireGraph graphs never do; the
    ''' Show_CTmenu switch forces yes; tire mode forces no; otherwise the y-axis type must be listed
    ''' alone or paired with the x-axis in the CurveFitLine tables.
    ''' </summary>
    Public Function haveCurveFits() As Boolean
        If Not TypeOf graph Is TireGraph Then Return False
        ' This switch wins over the tire-mode and axis checks below.
        If Singletons.Show_CTmenu = True Then Return True
        If Singletons.inTireMode Then Return False
        Dim yaxis As Integer = CType(graph, TireGraph).YAxisType
        Dim xAxis As Integer = CType(graph, TireGraph).XAxisType
        ' A y-axis type in this list qualifies whatever the x-axis is.
        If Array.IndexOf(CurveFitLine.Y_CurveFitTypes, yaxis) >= 0 Then Return True
        ' The pair table is flat: even entries hold a y-axis type and the following odd entry the
        ' value compared against 32 + the x-axis type.
        For i As Integer = 0 To UBound(CurveFitLine.Y_X_CurveFitTypes) Step 2
            If CurveFitLine.Y_X_CurveFitTypes(i + 1) = 32 + xAxis _
                     And CurveFitLine.Y_X_CurveFitTypes(i) = yaxis Then Return True
        Next
        Return False
    End Function


    ''' <summary>
    ''' True only when curve fits apply and at least one CurveFitLine already exists; the order
    ''' handlers use it to choose between creating fits and updating them.
    ''' </summary>
    Private Function AnyCurveFitLines() As Boolean
        If Not TypeOf graph Is TireGraph Then Return False
        If Not haveCurveFits() Then Return False
        For i As Integer = 0 To graph.LineCount - 1
            If TypeOf graph.Line(i) Is CurveFitLine Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Toggles the 1st-order check for this graph and clears the other orders when turning on. If
    ''' no fits exist yet, one CurveFitLine of order 1 is created per original line, active
    ''' according to the check; existing fit lines are switched off and set to order 1.
    ''' </summary>
    Private Sub mnuFirstOrderOne_Click(sender As Object, e As EventArgs) Handles mnuFirstOrderOne.Click
        Dim cksetting As Boolean
        cksetting = Not mnuFirstOrderOne.Checked
        mnuFirstOrderOne.Checked = cksetting
        ' Orders are mutually exclusive, so turning one on clears the others' checks.
        If cksetting Then
            mnuSecondOrderOne.Checked = False
            mnuSecondOrderAll.Checked = False
            mnuThirdOrderOne.Checked = False
            mnuThirdOrderAll.Checked = False
        End If
        ' The bound is fixed before the loop, so fit lines added inside it are not visited.
        Dim c As Integer = graph.LineCount - 1
        Dim anyC As Boolean = AnyCurveFitLines() ' only plot one curve fit at a time
        For l As Integer = 0 To c
            ' anyC was computed once beforehand, so lines are either all created in this pass or
            ' all updated.
            If TypeOf graph.Line(l) Is CurveFitLine Then
                Dim cf As CurveFitLine = graph.Line(l)
                cf.IsActive = False
                cf.order = 1
            ElseIf TypeOf graph Is TireGraph Then
                If Not anyC Then
                    If haveCurveFits() Then
                        ' The fit takes its indexes from its source line, keeps a reference to
                        ' that line, and uses order 1 with no point mask.
                        Dim cc As New CurveFitLine(CType(graph, TireGraph), graph.Line(l).tireIndex, graph.Line(l).stateSource, graph.Line(l).camberIndex, graph.Line(l).loadIndex, graph.Line(l).slipAngleIndex, graph.Line(l).slipRatioIndex, graph.Line(l), 1, Nothing, 0)
                        cc.IsActive = mnuFirstOrderOne.Checked
                        ' The fit copies its source line's appearance but uses open circles as
                        ' markers.
                        cc.Appearance = CType(graph.Line(l).Appearance.Clone(), Tireopt_LineAppearance)
                        cc.Appearance.MarkerType = MarkerTypes.OpenCircle
                        CType(graph, TireGraph).lines.Add(cc)
                    End If
                End If
            End If
        Next
        ' Curve-fit maximum markers follow the new check state.
        CF_MaxShown = cksetting
        Refresh_Graph()
    End Sub
    ''' <summary>
    ''' Applies 1st order to this graph and then to every graph in the current grid. Graphs without
    ''' fits get new order-1 fits; TireGraphs with fits have them set active according to the check
    ''' and order 1, and a PressureOptimizationGraph's fits are switched off. If this control is
    ''' itself in the grid it is processed twice, and the second pass finds fits already present, so
    ''' none are duplicated.
    ''' </summary>
    Private Sub mnuFirstOrderAll_Click(sender As Object, e As EventArgs) Handles mnuFirstOrderAll.Click
        Dim cksetting As Boolean
        cksetting = Not mnuFirstOrderAll.Checked
        mnuFirstOrderAll.Checked = cksetting
        mnuFirstOrderOne.Checked = cksetting
        If cksetting Then
            mnuThirdOrderAll.Checked = False
            mnuThirdOrderOne.Checked = False
            mnuSecondOrderAll.Checked = False
            mnuSecondOrderOne.Checked = False
        End If
        Dim c As Integer = graph.LineCount - 1
        Dim anyC As Boolean = AnyCurveFitLines() ' only plot one curve fit at a time
        For l As Integer = 0 To c
            If TypeOf graph.Line(l) Is CurveFitLine Then
                Dim cf As CurveFitLine = graph.Line(l)
                cf.IsActive = False
                cf.order = 1
            ElseIf TypeOf graph Is TireGraph Then
                If Not anyC Then
                    If haveCurveFits() Then
                        Dim cc As New CurveFitLine(CType(graph, TireGraph), graph.Line(l).tireIndex, graph.Line(l).stateSource, graph.Line(l).camberIndex, graph.Line(l).loadIndex, graph.Line(l).slipAngleIndex, graph.Line(l).slipRatioIndex, graph.Line(l), 1, Nothing, 0)
                        cc.IsActive = mnuFirstOrderOne.Checked
                        cc.Appearance = CType(graph.Line(l).Appearance.Clone(), Tireopt_LineAppearance)
                        cc.Appearance.MarkerType = MarkerTypes.OpenCircle
                        CType(graph, TireGraph).lines.Add(cc)


                    End If
                End If
            End If
        Next
        ' Without a grid only this graph is changed.
        Dim myGrid As TORDENEX_Grid2 = CurrentGrid()
        If myGrid Is Nothing Then Exit Sub
        For i As Integer = 0 To myGrid.slotLength - 1
            For Each ctrl As Control In myGrid.Slots(i).Controls
                If TypeOf ctrl Is QUASATOR_GraphVisualization Then
                    Dim gvis As QUASATOR_GraphVisualization = ctrl
                    gvis.mnuFirstOrderOne.Checked = cksetting
                    gvis.mnuFirstOrderAll.Checked = cksetting
                    gvis.mnuSecondOrderAll.Checked = False
                    gvis.mnuSecondOrderOne.Checked = False
                    gvis.mnuThirdOrderOne.Checked = False
                    gvis.mnuThirdOrderAll.Checked = False
                    ' Each peer's own line count and fit state are used.
                    c = gvis.graph.LineCount - 1
                    anyC = gvis.AnyCurveFitLines() ' only plot one curve fit at a time
                    For le As Integer = 0 To c
                        ' Fits of a PressureOptimizationGraph are switched off rather than given
                        ' the check state.
                        If TypeOf gvis.graph.Line(le) Is CurveFitLine And TypeOf gvis.graph Is PressureOptimizationGraph Then
                            Dim cf As CurveFitLine = gvis.graph.Line(le)
                            cf.IsActive = False
                            cf.order = 1
                        ElseIf TypeOf gvis.graph Is TireGraph Then
                            ' A graph that already has fits gets only its existing fit lines
                            ' updated.
                            If Not anyC Then
                                If gvis.haveCurveFits Then
                                    Dim cc As New CurveFitLine(CType(gvis.graph, TireGraph), gvis.graph.Line(le).tireIndex, gvis.graph.Line(le).stateSource, gvis.graph.Line(le).camberIndex, gvis.graph.Line(le).loadIndex, gvis.graph.Line(le).slipAngleIndex, gvis.graph.Line(le).slipRatioIndex, gvis.graph.Line(le), 1, Nothing, 0)
                                    cc.Appearance = CType(gvis.graph.Line(le).Appearance.Clone(), Tireopt_LineAppearance)
                                    cc.Appearance.MarkerType = MarkerTypes.OpenCircle
                                    ' This control's check, which was just set to the new state,
                                    ' decides whether peer fits are shown.
                                    cc.IsActive = mnuFirstOrderOne.Checked
                                    CType(gvis.graph, TireGraph).lines.Add(cc)
                                End If
                            Else
                                If TypeOf gvis.graph.Line(le) Is CurveFitLine Then
                                    Dim cf As CurveFitLine = gvis.graph.Line(le)
                                    cf.IsActive = mnuFirstOrderOne.Checked
                                    cf.order = 1
                                End If
                            End If
                        End If

                    Next
                    gvis.CF_MaxShown = cksetting
                    gvis.Refresh_Graph()
                End If

            Next
        Next
    End Sub
    ''' <summary>
    ''' Toggles 2nd order for this graph: existing fits take the check state and order 2, and if
    ''' none exist they are created at order 2. Nothing is created for a non-TireGraph, because
    ''' haveCurveFits is False there.
    ''' </summary>
    Private Sub mnuSecondOrderOne_click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSecondOrderOne.Click
        Dim cksetting As Boolean
        cksetting = Not mnuSecondOrderOne.Checked
        mnuSecondOrderOne.Checked = cksetting
        If cksetting Then
            mnuThirdOrderOne.Checked = False
            mnuThirdOrderAll.Checked = False
            mnuFirstOrderOne.Checked = False
            mnuFirstOrderAll.Checked = False
        End If
        ' The bound is fixed before any fit lines are appended.
        Dim c As Integer = graph.LineCount - 1
        Dim anyC As Boolean = AnyCurveFitLines() ' only plot one curve fit at a time
        For l As Integer = 0 To c
            If TypeOf graph.Line(l) Is CurveFitLine Then
                Dim cf As CurveFitLine = graph.Line(l)
                cf.IsActive = cksetting
                cf.order = 2
            Else
                If Not anyC Then
                    If haveCurveFits() Then
                        Dim cc As New CurveFitLine(CType(graph, TireGraph), graph.Line(l).tireIndex, graph.Line(l).stateSource, graph.Line(l).camberIndex, graph.Line(l).loadIndex, graph.Line(l).slipAngleIndex, graph.Line(l).slipRatioIndex, graph.Line(l), 2, Nothing, 0)
                        cc.IsActive = cksetting
                        cc.Appearance = CType(graph.Line(l).Appearance.Clone(), Tireopt_LineAppearance)
                        cc.Appearance.MarkerType = MarkerTypes.OpenCircle
                        CType(graph, TireGraph).lines.Add(cc)
                    End If
                End If
            End If
        Next
        CF_MaxShown = cksetting
        Refresh_Graph()
    End Sub
    ''' <summary>
    ''' 2nd-order version of the grid-wide handler: this graph first, then every graph in the
    ''' current grid, where existing fits take the check state and order 2 and graphs without fits
    ''' get new ones.
    ''' </summary>
    Private Sub mnuSecondOrderAll_click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSecondOrderAll.Click
        Dim cksetting As Boolean
        cksetting = Not mnuSecondOrderAll.Checked
        mnuSecondOrderAll.Checked = cksetting
        mnuSecondOrderOne.Checked = cksetting
        If cksetting Then
            mnuThirdOrderOne.Checked = False
            mnuThirdOrderAll.Checked = False
            mnuFirstOrderOne.Checked = False
            mnuFirstOrderAll.Checked = False
        End If
        Dim c As Integer = graph.LineCount - 1
        Dim anyC As Boolean = AnyCurveFitLines() ' only plot one curve fit at a time
        For l As Integer = 0 To c
            If TypeOf graph.Line(l) Is CurveFitLine Then
                Dim cf As CurveFitLine = graph.Line(l)
                cf.IsActive = cksetting
                cf.order = 2
            Else
                If Not anyC Then
                    If haveCurveFits() Then
                        Dim cc As New CurveFitLine(CType(graph, TireGraph), graph.Line(l).tireIndex, graph.Line(l).stateSource, graph.Line(l).camberIndex, graph.Line(l).loadIndex, graph.Line(l).slipAngleIndex, graph.Line(l).slipRatioIndex, graph.Line(l), 2, Nothing, 0)
                        cc.IsActive = cksetting
                        cc.Appearance = CType(graph.Line(l).Appearance.Clone(), Tireopt_LineAppearance)
                        cc.Appearance.MarkerType = MarkerTypes.OpenCircle
                        CType(graph, TireGraph).lines.Add(cc)
                    End If
                End If
            End If
        Next
        CF_MaxShown = cksetting
        Refresh_Graph()
        ' Peers are updated after this graph has already repainted.
        Dim myGrid As TORDENEX_Grid2 = CurrentGrid()
        If myGrid Is Nothing Then Exit Sub
        For i As Integer = 0 To myGrid.slotLength - 1
            For Each ctrl As Control In myGrid.Slots(i).Controls
                If TypeOf ctrl Is QUASATOR_GraphVisualization Then
                    Dim gvis As QUASATOR_GraphVisualization = ctrl
                    gvis.mnuSecondOrderAll.Checked = cksetting
                    gvis.mnuSecondOrderOne.Checked = cksetting
                    gvis.mnuThirdOrderOne.Checked = False
                    gvis.mnuThirdOrderAll.Checked = False
                    gvis.mnuFirstOrderOne.Checked = False
                    gvis.mnuFirstOrderAll.Checked = False
                    c = gvis.graph.LineCount - 1
                    anyC = gvis.AnyCurveFitLines() ' only plot one curve fit at a time
                    For le As Integer = 0 To c
                        If TypeOf gvis.graph.Line(le) Is CurveFitLine Then
                            Dim cf As CurveFitLine = gvis.graph.Line(le)
                            cf.IsActive = cksetting
                            cf.order = 2
                        ElseIf TypeOf gvis.graph Is TireGraph Then
                            If Not anyC Then
                                If gvis.haveCurveFits Then
                                    Dim cc As New CurveFitLine(CType(gvis.graph, TireGraph), gvis.graph.Line(le).tireIndex, gvis.graph.Line(le).stateSource, gvis.graph.Line(le).camberIndex, gvis.graph.Line(le).loadIndex, gvis.graph.Line(le).slipAngleIndex, gvis.graph.Line(le).slipRatioIndex, gvis.graph.Line(le), 2, Nothing, 0)
                                    cc.Appearance = CType(gvis.graph.Line(le).Appearance.Clone(), Tireopt_LineAppearance)
                                    cc.Appearance.MarkerType = MarkerTypes.OpenCircle
                                    cc.IsActive = cksetting
                                    CType(gvis.graph, TireGraph).lines.Add(cc)
                                End If
                            Else
                                If TypeOf gvis.graph.Line(le) Is CurveFitLine Then
                                    Dim cf As CurveFitLine = gvis.graph.Line(le)
                                    cf.IsActive = cksetting
                                    cf.order = 2
                                End If
                            End If
                        End If

                    Next
                    gvis.CF_MaxShown = cksetting
                    gvis.Refresh_Graph()
                End If

            Next
        Next

    End Sub
    ''' <summary>
    ''' Toggles 3rd order for this graph; existing fits take the check state and order 3, otherwise
    ''' new order-3 fits are created.
    ''' </summary>
    Private Sub mnuThirdOrderOne_click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuThirdOrderOne.Click
        Dim cksetting As Boolean
        cksetting = Not mnuThirdOrderOne.Checked
        mnuThirdOrderOne.Checked = cksetting
        If cksetting Then
            mnuSecondOrderOne.Checked = False
            mnuSecondOrderAll.Checked = False
            mnuFirstOrderOne.Checked = False
            mnuFirstOrderAll.Checked = False
        End If
        Dim c As Integer = graph.LineCount - 1
        Dim anyC As Boolean = AnyCurveFitLines() ' only plot one curve fit at a time
        For l As Integer = 0 To c
            If TypeOf graph.Line(l) Is CurveFitLine Then
                Dim cf As CurveFitLine = graph.Line(l)
                cf.IsActive = cksetting
                cf.order = 3
            Else
                If Not anyC Then
                    If haveCurveFits() Then
                        Dim cc As New CurveFitLine(CType(graph, TireGraph), graph.Line(l).tireIndex, graph.Line(l).stateSource, graph.Line(l).camberIndex, graph.Line(l).loadIndex, graph.Line(l).slipAngleIndex, graph.Line(l).slipRatioIndex, graph.Line(l), 3, Nothing, 0)
                        cc.Appearance = CType(graph.Line(l).Appearance.Clone(), Tireopt_LineAppearance)
                        cc.Appearance.MarkerType = MarkerTypes.OpenCircle
                        cc.IsActive = cksetting
                        CType(graph, TireGraph).lines.Add(cc)
                    End If
                End If
            End If
        Next
        CF_MaxShown = cksetting
        Refresh_Graph()
    End Sub
    ''' <summary>
    ''' 3rd-order version of the grid-wide handler, following the same create-or-update rule for
    ''' each graph in the current grid.
    ''' </summary>
    Private Sub mnuThirdOrderAll_click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuThirdOrderAll.Click
        Dim cksetting As Boolean
        cksetting = Not mnuThirdOrderAll.Checked
        mnuThirdOrderAll.Checked = cksetting
        mnuThirdOrderOne.Checked = cksetting
        If cksetting Then
            mnuSecondOrderOne.Checked = False
            mnuSecondOrderAll.Checked = False
            mnuFirstOrderOne.Checked = False
            mnuFirstOrderAll.Checked = False
        End If
        Dim c As Integer = graph.LineCount - 1
        Dim anyC As Boolean = AnyCurveFitLines() ' only plot one curve fit at a time
        For l As Integer = 0 To c
            If TypeOf graph.Line(l) Is CurveFitLine Then
                Dim cf As CurveFitLine = graph.Line(l)
                cf.IsActive = cksetting
                cf.order = 3
            Else
                If Not anyC Then
                    If haveCurveFits() Then
                        Dim cc As New CurveFitLine(CType(graph, TireGraph), graph.Line(l).tireIndex, graph.Line(l).stateSource, graph.Line(l).camberIndex, graph.Line(l).loadIndex, graph.Line(l).slipAngleIndex, graph.Line(l).slipRatioIndex, graph.Line(l), 3, Nothing, 0)
                        cc.Appearance = CType(graph.Line(l).Appearance.Clone(), Tireopt_LineAppearance)
                        cc.Appearance.MarkerType = MarkerTypes.OpenCircle
                        cc.IsActive = cksetting
                        CType(graph, TireGraph).lines.Add(cc)
                    End If
                End If
            End If
        Next
        CF_MaxShown = cksetting
        Refresh_Graph()
        Dim myGrid As TORDENEX_Grid2 = CurrentGrid()
        If myGrid Is Nothing Then Exit Sub
        For i As Integer = 0 To myGrid.slotLength - 1
            For Each ctrl As Control In myGrid.Slots(i).Controls
                If TypeOf ctrl Is QUASATOR_GraphVisualization Then
                    Dim gvis As QUASATOR_GraphVisualization = ctrl
                    gvis.mnuThirdOrderOne.Checked = cksetting
                    gvis.mnuThirdOrderAll.Checked = cksetting
                    gvis.mnuSecondOrderAll.Checked = False
                    gvis.mnuSecondOrderOne.Checked = False
                    gvis.mnuFirstOrderOne.Checked = False
                    gvis.mnuFirstOrderAll.Checked = False
                    c = gvis.graph.LineCount - 1
                    anyC = gvis.AnyCurveFitLines() ' only plot one curve fit at a time
                    For le As Integer = 0 To c
                        If TypeOf gvis.graph.Line(le) Is CurveFitLine Then
                            Dim cf As CurveFitLine = gvis.graph.Line(le)
                            cf.IsActive = cksetting
                            cf.order = 3
                        ElseIf TypeOf gvis.graph Is TireGraph Then
                            If Not anyC Then
                                If gvis.haveCurveFits Then
                                    Dim cc As New CurveFitLine(CType(gvis.graph, TireGraph), gvis.graph.Line(le).tireIndex, gvis.graph.Line(le).stateSource, gvis.graph.Line(le).camberIndex, gvis.graph.Line(le).loadIndex, gvis.graph.Line(le).slipAngleIndex, gvis.graph.Line(le).slipRatioIndex, gvis.graph.Line(le), 3, Nothing, 0)
                                    cc.Appearance = CType(gvis.graph.Line(le).Appearance.Clone(), Tireopt_LineAppearance)
                                    cc.Appearance.MarkerType = MarkerTypes.OpenCircle
                                    cc.IsActive = cksetting
                                    CType(gvis.graph, TireGraph).lines.Add(cc)
                                End If
                            Else
                                If TypeOf gvis.graph.Line(le) Is CurveFitLine Then
                                    Dim cf As CurveFitLine = gvis.graph.Line(le)
                                    cf.IsActive = cksetting
                                    cf.order = 3
                                End If
                            End If
                        End If

                    Next
                    gvis.CF_MaxShown = cksetting
                    gvis.Refresh_Graph()
                End If

            Next
        Next
    End Sub
    ''' <summary>
    ''' Copied by the copy constructor.
    ''' </summary>
    Public isTireIndexed As Boolean = False
    ''' <summary>
    ''' Stored flag behind Show_Original; new controls show their original lines.
    ''' </summary>
    Private _ShowOriginalLines As Boolean = True
    ''' <summary>
    ''' Toggles the original lines of this graph only; the Show_Original setter changes line
    ''' activity and types.
    ''' </summary>
    Private Sub mnuOriginalLineOne_click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuOriginalLineOne.Click
        Dim cksetting As Boolean
        cksetting = Not mnuOriginalLineOne.Checked
        mnuOriginalLineOne.Checked = cksetting
        Show_Original = cksetting
        Refresh_Graph()
    End Sub
    ''' <summary>
    ''' Applies the toggle here and to every graph in the current grid, syncing both check marks on
    ''' each.
    ''' </summary>
    Private Sub mnuOriginalLineAll_click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuOriginalLineAll.Click
        Dim cksetting As Boolean
        cksetting = Not mnuOriginalLineAll.Checked
        mnuOriginalLineAll.Checked = cksetting
        mnuOriginalLineOne.Checked = cksetting
        Show_Original = cksetting
        Refresh_Graph()
        ' Without a grid only this graph is changed.
        Dim myGrid As TORDENEX_Grid2 = CurrentGrid()
        If myGrid Is Nothing Then Exit Sub
        For i As Integer = 0 To myGrid.slotLength - 1
            For Each ctrl As Control In myGrid.Slots(i).Controls
                If TypeOf ctrl Is QUASATOR_GraphVisualization Then
                    Dim gvis As QUASATOR_GraphVisualization = ctrl
                    gvis.mnuOriginalLineAll.Checked = cksetting
                    gvis.mnuOriginalLineOne.Checked = cksetting
                    gvis.Show_Original = cksetting
                    gvis.Refresh_Graph()
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' The flag is global, so every graph in the grid is repainted; DrawHighlightedPoints then
    ''' leaves out the "Max" label text but still draws the marker.
    ''' </summary>
    Private Sub mnuHideCurveFitMax_click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHideCurveFitMax.Click
        Singletons.CF_HideMaxLabels = Not Singletons.CF_HideMaxLabels
        Dim myGrid As TORDENEX_Grid2 = CurrentGrid()
        If myGrid IsNot Nothing Then
            For i As Integer = 0 To myGrid.slotLength - 1
                For Each ctrl As Control In myGrid.Slots(i).Controls
                    If TypeOf ctrl Is QUASATOR_GraphVisualization Then
                        Dim gvis As QUASATOR_GraphVisualization = ctrl
                        gvis.Refresh_Graph()
                    End If
                Next
            Next
        End If
        Refresh_Graph()

    End Sub

    ''' <summary>
    ''' Toggles max-data markers for this graph; Highlight_Points computes them on the next paint.
    ''' </summary>
    Private Sub mnuShowMaxDataOne_Click(sender As Object, e As EventArgs) Handles mnuShowMaxDataOne.Click
        Dim cksetting As Boolean
        cksetting = Not mnuShowMaxDataOne.Checked
        ShowMaxData = cksetting
        mnuShowMaxDataOne.Checked = cksetting
        Refresh_Graph()
    End Sub
    ''' <summary>
    ''' Applies the toggle here and to every graph in the current grid.
    ''' </summary>
    Private Sub mnuShowMaxDataAll_Click(sender As Object, e As EventArgs) Handles mnuShowMaxDataAll.Click
        Dim cksetting As Boolean
        cksetting = Not mnuShowMaxDataAll.Checked
        ShowMaxData = cksetting
        mnuShowMaxDataAll.Checked = cksetting
        mnuShowMaxDataOne.Checked = cksetting
        Refresh_Graph()
        Dim myGrid As TORDENEX_Grid2 = CurrentGrid()
        If myGrid Is Nothing Then Exit Sub
        For i As Integer = 0 To myGrid.slotLength - 1
            For Each ctrl As Control In myGrid.Slots(i).Controls
                If TypeOf ctrl Is QUASATOR_GraphVisualization Then
                    Dim gvis As QUASATOR_GraphVisualization = ctrl
                    gvis.ShowMaxData = cksetting
                    gvis.mnuShowMaxDataAll.Checked = cksetting
                    gvis.mnuShowMaxDataOne.Checked = cksetting
                    gvis.Refresh_Graph()
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' MaxDataLN 0 means no point was chosen by the user, so every line's marker returns to its
    ''' largest-magnitude point.
    ''' </summary>
    Private Sub mnuShowMaxDataResetOne_Click(sender As Object, e As EventArgs) Handles mnuShowMaxDataResetOne.Click
        MaxDataLN = 0
        Refresh_Graph()
    End Sub
    ''' <summary>
    ''' Clears the user-chosen point here and in every graph of the current grid.
    ''' </summary>
    Private Sub mnuShowMaxDataResetAll_Click(sender As Object, e As EventArgs) Handles mnuShowMaxDataResetAll.Click
        MaxDataLN = 0
        Refresh_Graph()
        Dim myGrid As TORDENEX_Grid2 = CurrentGrid()
        If myGrid Is Nothing Then Exit Sub
        For i As Integer = 0 To myGrid.slotLength - 1
            For Each ctrl As Control In myGrid.Slots(i).Controls
                If TypeOf ctrl Is QUASATOR_GraphVisualization Then
                    Dim gvis As QUASATOR_GraphVisualization = ctrl
                    gvis.MaxDataLN = 0
                    gvis.Refresh_Graph()
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Turning labels on also turns max data on, here and in every peer; turning labels off leaves
    ''' the markers in place.
    ''' </summary>
    Private Sub mnuShowMaxDataLabels_Click(sender As Object, e As EventArgs) Handles mnuShowMaxDataLabels.Click
        Dim cksetting As Boolean
        cksetting = Not mnuShowMaxDataLabels.Checked
        mnuShowMaxDataLabels.Checked = cksetting
        ShowMaxDataLabels = cksetting
        ' Labels need markers, so max data is forced on together with its check marks.
        If cksetting Then
            ShowMaxData = True
            mnuShowMaxDataAll.Checked = True
            mnuShowMaxDataOne.Checked = True
        End If
        Refresh_Graph()
        Dim myGrid As TORDENEX_Grid2 = CurrentGrid()
        If myGrid Is Nothing Then Exit Sub
        For i As Integer = 0 To myGrid.slotLength - 1
            For Each ctrl As Control In myGrid.Slots(i).Controls
                If TypeOf ctrl Is QUASATOR_GraphVisualization Then
                    Dim gvis As QUASATOR_GraphVisualization = ctrl
                    gvis.mnuShowMaxDataLabels.Checked = cksetting
                    gvis.ShowMaxDataLabels = cksetting
                    If cksetting Then
                        gvis.ShowMaxData = True
                        gvis.mnuShowMaxDataAll.Checked = True
                        gvis.mnuShowMaxDataOne.Checked = True
                    End If
                    gvis.Refresh_Graph()
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' The three highlight modes are mutually exclusive, and each sets the label format of slot 0.
    ''' The format is set even when the mode is switched off.
    ''' </summary>
    Private Sub mnuHL_X_Y_Click(sender As Object, e As EventArgs) Handles mnuHL_X_Y.Click
        HL_X_Y = Not mnuHL_X_Y.Checked
        mnuHL_X_Y.Checked = HL_X_Y
        If HL_X_Y Then
            mnuHLDNumber.Checked = False
            mnuHLTireNum.Checked = False
            HL_DNumber = False
            HL_TireNum = False
        End If
        ' Point plus X/Y values, with no other text.
        tt_View(0).DisplayFlag = HL_Point.TT_DisplayFlag.DF_X_Y
        Refresh_Graph()
    End Sub
    ''' <summary>
    ''' Label shows the tire number of the highlighted line.
    ''' </summary>
    Private Sub mnuHLTireNum_Click(sender As Object, e As EventArgs) Handles mnuHLTireNum.Click
        HL_TireNum = Not mnuHLTireNum.Checked
        mnuHLTireNum.Checked = HL_TireNum
        If HL_TireNum Then
            mnuHLDNumber.Checked = False
            mnuHL_X_Y.Checked = False
            HL_DNumber = False
            HL_X_Y = False
        End If
        tt_View(0).DisplayFlag = HL_Point.TT_DisplayFlag.DF_Tire
        Refresh_Graph()
    End Sub
    ''' <summary>
    ''' Label shows the construction string of the highlighted line's tire.
    ''' </summary>
    Private Sub mnuHLDNumber_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHLDNumber.Click
        HL_DNumber = Not mnuHLDNumber.Checked
        mnuHLDNumber.Checked = HL_DNumber
        If HL_DNumber Then
            mnuHLTireNum.Checked = False
            mnuHL_X_Y.Checked = False
            HL_TireNum = False
            HL_X_Y = False
        End If
        tt_View(0).DisplayFlag = HL_Point.TT_DisplayFlag.DF_DNum
        Refresh_Graph()
    End Sub
#End Region
    ''' <summary>
    ''' One-shot timer that ends the green, labelled display of a newly chosen max-data point.
    ''' </summary>
    Private MaxDataTimer As Timer
    ''' <summary>
    ''' Turns on per-line max-data markers in Highlight_Points and enables mouse and arrow selection
    ''' of them.
    ''' </summary>
    Public ShowMaxData As Boolean = False
    ''' <summary>
    ''' Slot number of the user-chosen max-data point, which is the line index plus 1; 0 means none.
    ''' </summary>
    Public MaxDataLN As Integer = 0
    ''' <summary>
    ''' Highlight slots: slot 0 is the user highlight, and slot LC + 1 holds the max marker for line
    ''' LC; Highlight_Points resizes the array to LineCount + 1.
    ''' </summary>
    Public tt_View(0) As HL_Point
    ''' <summary>
    ''' When True, every max-data marker is labelled, not only the just-chosen one.
    ''' </summary>
    Private ShowMaxDataLabels As Boolean = False
    ''' <summary>
    ''' Fires once after MaxDataInterval; the repaint turns the chosen marker from green back to
    ''' orange and drops its temporary label.
    ''' </summary>
    Private Sub TimerTick(ByVal sender As Object, ByVal e As EventArgs)
        MaxDataTimer.Enabled = False
        Refresh_Graph()
    End Sub
    ''' <summary>
    ''' Enabled marks the selection as new for DrawHighlightedPoints until TimerTick clears it.
    ''' </summary>
    Private Sub StartMaxDataTimer()
        MaxDataTimer.Enabled = True
        MaxDataTimer.Start()
    End Sub
    ''' <summary>
    ''' Highlight modes; at most one is True after any menu click, and any one of them routes clicks
    ''' and arrow keys to slot 0.
    ''' </summary>
    Public HL_X_Y As Boolean = False
    Public HL_TireNum As Boolean = False
    Public HL_DNumber As Boolean = False
    ' Demonstrate a way of highlighting important points.
    ' Look for specific important points and draw bigger points at those locations.
    Public Sub DrawHighlightedPoints()
        ' Draws every valid highlight slot into bufferBmp for TireGraphs and then copies the whole
        ' buffer to the screen. Slots whose line or point index is out of range are skipped. Each
        ' point is mapped back to pixels with displayInfo, marked by its DisplayFlag and labelled
        ' with text chosen by the same flag.
        If Not TypeOf graph Is TireGraph Then Exit Sub
        If tt_View Is Nothing Then Exit Sub
        If bufferBmp Is Nothing Then Exit Sub
        Dim g As Graphics = Graphics.FromImage(bufferBmp)
        Dim x, y As Double
        Dim pmx, pmy As Single

        For i As Integer = 0 To UBound(tt_View)
            If tt_View(i) Is Nothing Then Continue For
            ' Slots refer to lines by index, so lines removed since the slot was set are skipped
            ' rather than failing.
            If tt_View(i).lineNumber < 0 Or tt_View(i).lineNumber >= graph.LineCount Then Continue For
            Dim graphPointArray() As PointDouble = graph.Line(tt_View(i).lineNumber).GetPoints
            If graphPointArray Is Nothing Then Continue For
            If tt_View(i).lineIndex < 0 Or tt_View(i).lineIndex >= graphPointArray.Length Then Continue For

            x = graphPointArray(tt_View(i).lineIndex).x
            y = graphPointArray(tt_View(i).lineIndex).y
            If (displayInfo.xPerPixel = 0) Or (displayInfo.yPerPixel = 0) Then Continue For
            ' Inverse of the mouse conversion: x 10 with xmin 0, xPerPixel 0.1 and Left 50 lands
            ' at pixel 150.
            pmx = CSng((x - displayInfo.xmin) / displayInfo.xPerPixel + displayInfo.graphArea.Left)
            pmy = CSng(displayInfo.graphArea.Top + (displayInfo.ymax - y) / displayInfo.yPerPixel)
            Dim tmpTT As String
            Select Case tt_View(i).DisplayFlag
                Case HL_Point.TT_DisplayFlag.DF_MaxData
                    ' The just-chosen max point gets a green ring while the timer runs, other max
                    ' points an orange one; all get a dark red centre.
                    If MaxDataTimer.Enabled And i = MaxDataLN Then
                        g.FillEllipse(Brushes.Green, pmx - 6, pmy - 6, 12, 12)
                    Else
                        g.FillEllipse(Brushes.Orange, pmx - 6, pmy - 6, 12, 12)
                    End If
                    g.FillEllipse(Brushes.DarkRed, pmx - 4, pmy - 4, 8, 8)
                Case Else
                    g.FillEllipse(Brushes.Black, pmx - 4, pmy - 4, 8, 8)
            End Select


            ' An empty label means no text box is drawn.
            tmpTT = ""
            Dim sx As String = x.ToString("0.00")
            Dim sy As String = y.ToString("0.00")
            Select Case tt_View(i).DisplayFlag
                Case HL_Point.TT_DisplayFlag.DF_Off
                Case HL_Point.TT_DisplayFlag.DF_X_Y
                    tmpTT = "[X = " & sx & " , Y = " & sy & "]"
                Case HL_Point.TT_DisplayFlag.DF_Tire

                    ' Tire numbers are shown 1-based from the line's tireIndex; a line without a
                    ' parent graph is labelled tire 1.
                    If graph.Line(0).Parent Is Nothing Then
                        tmpTT = "Tire # 1 [X = " & sx & " , Y = " & sy & "]"
                    Else
                        tmpTT = "Tire # " & (CType(GraphObject.Line(0).Parent, TireGraph)).line(tt_View(i).lineNumber).tireIndex + 1 & " [X = " & sx &
                           " , Y = " & sy & "]"

                    End If


                Case HL_Point.TT_DisplayFlag.DF_DNum
                    ' The construction string comes from the tire addressed by the highlighted
                    ' line's tireIndex.
                    tmpTT = CType(GraphObject.Line(0).Parent, TireGraph).CommonDataObject.tires((CType(GraphObject, TireGraph).Line(tt_View(i).lineNumber)).tireIndex).DNumberString & " [X = " & sx &
                        " , Y = " & sy & "]"

                ' Curve-fit maxima are unlabelled while the global hide switch is on.
                Case HL_Point.TT_DisplayFlag.DF_MaxCF
                    If Not Singletons.CF_HideMaxLabels Then _
                     tmpTT = "Max [X = " & sx &
                      " , Y = " & sy & "]"
                Case HL_Point.TT_DisplayFlag.DF_MaxData
                    ' Max-data labels appear for every slot when ShowMaxDataLabels is on,
                    ' otherwise only for the chosen slot while its timer runs.
                    If ShowMaxDataLabels Or (i = MaxDataLN And MaxDataTimer.Enabled) Then
                        tmpTT = "[" & sx &
                         " , " & sy & "]"
                    End If
            End Select
            If tmpTT <> "" Then
                Dim szB As SizeF = g.MeasureString(tmpTT, Me.Font)
                ' A label that would run past the right edge moves to the left of the point: with
                ' a control width of 400, pmx 350 and an 80-pixel label it starts at 270.
                If pmx + szB.Width > Me.Width Then
                    pmx = pmx - szB.Width
                End If
                ' Kept at least 4 pixels from the left edge.
                If pmx < 4 Then
                    pmx = 4
                End If
                ' The label box sits 20 pixels above the point and fills the background so the
                ' text stays readable over lines.
                Dim aRect As Rectangle = New Rectangle(CInt(pmx), CInt(pmy - 20), CInt(szB.Width), CInt(szB.Height))
                g.FillRectangle(Brushes.LightGoldenrodYellow, aRect)
                g.DrawString(tmpTT, Me.Font, Brushes.Black, pmx, pmy - 20)
            End If
            ' Each slot that reaches this point is marked visible.
            tt_View(i).isVisible = True
        Next
        g.Dispose()
        ' The buffer is copied to the screen immediately so the markers appear without waiting for
        ' another paint.
        Using sg As Graphics = CreateGraphics()
            sg.DrawImage(bufferBmp, 0, 0)
        End Using
    End Sub


    ''' <summary>
    ''' Recomputes the highlight slots for a TireGraph: slot 0 is kept only while a highlight mode
    ''' is on and its line is active; a first pass sets or clears curve-fit maxima according to
    ''' CF_MaxShown; a second pass sets or clears data maxima according to ShowMaxData.
    ''' </summary>
    Public Sub Highlight_Points()
        ' Finds the highlighted points
        If graph Is Nothing Then Exit Sub
        If Not TypeOf graph Is TireGraph Then Exit Sub
        ' Preserve keeps existing slots while matching the line count; 3 lines give slots 0 to 3.
        ReDim Preserve Me.tt_View(graph.LineCount)

        If Not TypeOf graph Is TireGraph Then Exit Sub
        ' Draw the active highlight point now
        tt_View(0).isVisible = HL_X_Y Or HL_DNumber Or HL_TireNum
        ' With no mode on, or a line that has become inactive, slot 0 points at no line.
        If Not tt_View(0).isVisible Then
            tt_View(0).lineNumber = -1
        ElseIf tt_View(0).lineNumber >= 0 Then
            If Not graph.Line(tt_View(0).lineNumber).IsActive Then
                tt_View(0).lineNumber = -1
            End If
        End If
        For LC As Integer = 0 To graph.LineCount - 1
            Dim l As TireLine = graph.Line(LC)
            ' With curve-fit maxima off only the slots of fit lines are cleared, so data-maximum
            ' slots stay untouched.
            If Not CF_MaxShown Then
                If Not tt_View(LC + 1) Is Nothing Then
                    If TypeOf l Is CurveFitLine Then
                        tt_View(LC + 1).lineNumber = -1
                        tt_View(LC + 1).isVisible = False
                    End If


                End If
            Else

                If l.IsActive Then
                    If TypeOf l Is CurveFitLine Then
                        ' Fit lines drawn with LineType None get no maximum marker.
                        If Not l.Appearance.LineType = LineTypes.None Then
                            Dim points() As PointDouble

                            points = l.GetPoints
                            If points Is Nothing Then Continue For
                            If points.Length = 0 Then Continue For
                            Dim maxI As Integer = 0
                            ' Highest signed y, ties keeping the first: y values 2, -5, 4 pick
                            ' index 2.
                            For i As Integer = 1 To UBound(points)
                                If points(i).y > points(maxI).y Then maxI = i
                            Next
                            If Me.tt_View(LC + 1) Is Nothing Then Me.tt_View(LC + 1) = New HL_Point
                            tt_View(LC + 1).lineNumber = LC
                            tt_View(LC + 1).lineIndex = maxI
                            tt_View(LC + 1).DisplayFlag = HL_Point.TT_DisplayFlag.DF_MaxCF
                            tt_View(LC + 1).isVisible = True
                        End If
                    Else
                        If Not tt_View(LC + 1) Is Nothing Then
                            tt_View(LC + 1).lineNumber = -1
                            tt_View(LC + 1).isVisible = False
                        End If
                    End If
                End If
            End If
        Next

        ' Second pass: data maxima for original lines only.
        For LC As Integer = 0 To graph.LineCount - 1
            Dim l As TireLine = graph.Line(LC)

            If l.IsActive Then
                If Not TypeOf l Is CurveFitLine Then


                    If Me.tt_View(LC + 1) Is Nothing Then Me.tt_View(LC + 1) = New HL_Point
                    Dim points() As PointDouble
                    points = l.GetPoints
                    If points Is Nothing Then Continue For
                    If points.Length = 0 Then Continue For
                    If ShowMaxData Then
                        ' The user-chosen slot keeps its point index; only its flag, line and
                        ' visibility are refreshed.
                        If MaxDataLN > 0 And LC + 1 = MaxDataLN Then
                            ' User is trying to re-detect the max data point
                            tt_View(MaxDataLN).DisplayFlag = HL_Point.TT_DisplayFlag.DF_MaxData
                            tt_View(MaxDataLN).lineNumber = LC
                            tt_View(MaxDataLN).isVisible = True
                        Else
                            Dim maxI As Integer = 0
                            For i As Integer = 1 To UBound(points)
                                ' Largest absolute y, ties keeping the first: y values 2, -5, 4
                                ' pick index 1.
                                If Math.Abs(points(i).y) > Math.Abs(points(maxI).y) Then maxI = i
                            Next
                            tt_View(LC + 1).lineNumber = LC
                            tt_View(LC + 1).lineIndex = maxI
                            tt_View(LC + 1).DisplayFlag = HL_Point.TT_DisplayFlag.DF_MaxData
                            tt_View(LC + 1).isVisible = True
                        End If
                    Else
                        ' With max data off, the slots of active original lines are cleared.
                        tt_View(LC + 1).lineNumber = -1
                        tt_View(LC + 1).isVisible = False
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Moves the user-chosen max point. With UpDown 0 it steps along the points of the current line
    ''' and wraps at either end; otherwise it moves to the next active original line in that
    ''' direction, wrapping, and keeps that line's stored point index. It returns False when nothing
    ''' can move or the new point lies outside fixed ranges, and True after starting the timer and
    ''' repainting.
    ''' </summary>
    Private Function Next_MaxData(ByVal UpDown As Integer, ByVal LeftRight As Integer) As Boolean
        ' A chosen point must exist, as MaxDataLN 1 to LineCount.
        If MaxDataLN < 1 Or MaxDataLN > graph.LineCount Then Return False
        If tt_View(MaxDataLN) Is Nothing Then Me.tt_View(MaxDataLN) = New HL_Point
        Dim data() As PointDouble
        data = graph.Line(MaxDataLN - 1).GetPoints
        If data Is Nothing Then Return False
        If tt_View(MaxDataLN).lineIndex < 0 Or tt_View(MaxDataLN).lineIndex > UBound(data) Then Return False
        Dim c As PointDouble
        c = data(tt_View(MaxDataLN).lineIndex)
        ' Left and right arrows pass UpDown 0 and LeftRight -1 or 1.
        If UpDown = 0 Then
            tt_View(MaxDataLN).lineIndex += LeftRight
            ' Wrap example: with 10 points, index 9 plus 1 becomes 0, and index 0 minus 1 becomes
            ' 9.
            If tt_View(MaxDataLN).lineIndex > UBound(data) Then tt_View(MaxDataLN).lineIndex = 0
            If tt_View(MaxDataLN).lineIndex < 0 Then tt_View(MaxDataLN).lineIndex = UBound(data)
        Else
            Dim ChkLoopCt As Integer
            Dim LoopCt As Integer
            If (displayInfo.xPerPixel = 0) Or (displayInfo.yPerPixel = 0) Then Return False
            ChkLoopCt = MaxDataLN - 1 + UpDown
            LoopCt = graph.LineCount
            ' LoopCt limits the search to LineCount tries, so a graph with no other eligible line
            ' stops instead of looping.
            Do Until (ChkLoopCt = MaxDataLN - 1) Or (LoopCt <= 0)
                If Not (ChkLoopCt < graph.LineCount) Then ChkLoopCt = 0
                If (ChkLoopCt < 0) Then ChkLoopCt = graph.LineCount - 1
                If graph.Line(ChkLoopCt).IsActive AndAlso Not TypeOf graph.Line(ChkLoopCt) Is CurveFitLine Then
                    Exit Do
                End If
                ChkLoopCt = ChkLoopCt + UpDown
                LoopCt = LoopCt - 1
            Loop
            ' No other active original line was found.
            If LoopCt <= 0 Then Return False
            ' The new slot's point index, set earlier by Highlight_Points, decides which point is
            ' shown.
            MaxDataLN = ChkLoopCt + 1
            data = graph.Line(MaxDataLN - 1).GetPoints
            If data Is Nothing Then Return False
        End If
        c = data(tt_View(MaxDataLN).lineIndex)
        ' The range check applies only when all four limits are fixed numbers; the point index has
        ' already been changed by then.
        If View.XRange.Max <> "Auto" And View.XRange.Min <> "Auto" And
            View.YRange.Max <> "Auto" And View.YRange.Min <> "Auto" Then
            If c.x < Double.Parse(View.XRange.Min) Or c.x > Double.Parse(View.XRange.Max) Or
            c.y < Double.Parse(View.YRange.Min) Or c.y > Double.Parse(View.YRange.Max) Then
                Return False
            End If
        End If

        ' Restarts the green display for the newly chosen point.
        StartMaxDataTimer()
        Refresh_Graph()
        Return True
    End Function
    ''' <summary>
    ''' Moves the slot 0 highlight. Left and right step along the current line with wrapping; up and
    ''' down move to the next active line, curve fits included, and pick the point nearest in pixels
    ''' to the previous one. It returns False when nothing moves or the new point is outside fixed
    ''' ranges.
    ''' </summary>
    Private Function Next_Highlight(ByVal UpDown As Integer, ByVal LeftRight As Integer) As Boolean

        'Get the next highlighted point
        If tt_View(0) Is Nothing Then Me.tt_View(0) = New HL_Point
        ' Needs a highlight on an existing line.
        If tt_View(0).lineNumber < 0 Or tt_View(0).lineNumber >= graph.LineCount Then Return False
        Dim data() As PointDouble
        data = graph.Line(tt_View(0).lineNumber).GetPoints
        If data Is Nothing Then Return False
        If tt_View(0).lineIndex < 0 Or tt_View(0).lineIndex > UBound(data) Then Return False
        Dim c As PointDouble
        c = data(tt_View(0).lineIndex)
        ' Same wrap rule as Next_MaxData.
        If UpDown = 0 Then
            tt_View(0).lineIndex += LeftRight
            If tt_View(0).lineIndex > UBound(data) Then tt_View(0).lineIndex = 0
            If tt_View(0).lineIndex < 0 Then tt_View(0).lineIndex = UBound(data)
        Else
            ' Look for the closest value on the next line
            Dim ChkLoopCt As Integer
            Dim LoopCt As Integer
            If (displayInfo.xPerPixel = 0) Or (displayInfo.yPerPixel = 0) Then Return False
            ' Cycles line indexes with wrap, bounded by LoopCt; unlike Next_MaxData, curve-fit
            ' lines are eligible.
            ChkLoopCt = tt_View(0).lineNumber + UpDown
            LoopCt = graph.LineCount
            Do Until (ChkLoopCt = tt_View(0).lineNumber) Or (LoopCt <= 0)
                If Not (ChkLoopCt < graph.LineCount) Then ChkLoopCt = 0
                If (ChkLoopCt < 0) Then ChkLoopCt = graph.LineCount - 1
                ' The first active line in the chosen direction is taken.
                If graph.Line(ChkLoopCt).IsActive Then Exit Do
                ChkLoopCt = ChkLoopCt + UpDown
                LoopCt = LoopCt - 1
            Loop
            If LoopCt <= 0 Then Return False
            tt_View(0).lineNumber = ChkLoopCt
            data = graph.Line(tt_View(0).lineNumber).GetPoints
            If data Is Nothing Then Return False

            Dim dist As Double = 0
            ' The previous point's data position is matched in screen pixels, so the highlight
            ' jumps to the visually nearest point on the new line.
            tt_View(0).lineIndex = FindNearestMarker(data, c.x, c.y, 1 / displayInfo.xPerPixel, 1 / displayInfo.yPerPixel, dist)


        End If
        ' The new point is checked against fixed ranges before the repaint.
        c = data(tt_View(0).lineIndex)
        If View.XRange.Max <> "Auto" And View.XRange.Min <> "Auto" And
            View.YRange.Max <> "Auto" And View.YRange.Min <> "Auto" Then
            If c.x < Double.Parse(View.XRange.Min) Or c.x > Double.Parse(View.XRange.Max) Or
            c.y < Double.Parse(View.YRange.Min) Or c.y > Double.Parse(View.YRange.Max) Then
                Return False
            End If
        End If
        Refresh_Graph()

        Return True
    End Function
    ''' <summary>
    ''' Highlight modes take priority over max data. Up passes +1 (next line index) and Down -1.
    ''' Returns True when the key moved a marker, so the caller can mark it handled.
    ''' </summary>
    Public Function gVis_ArrowKeys(ByVal KeyCode As Keys) As Boolean
        If HL_DNumber Or HL_X_Y Or HL_TireNum Then
            'Returns true if key processed
            If KeyCode = Keys.Left Then
                Return Next_Highlight(0, -1)
            ElseIf KeyCode = Keys.Right Then
                Return Next_Highlight(0, 1)
            ElseIf KeyCode = Keys.Up Then
                ' Up moves toward higher line indexes.
                Return Next_Highlight(1, 0)
            ElseIf KeyCode = Keys.Down Then
                Return Next_Highlight(-1, 0)
            Else
                Return False
            End If
        ElseIf ShowMaxData Then
            If KeyCode = Keys.Left Then
                Return Next_MaxData(0, -1)
            ElseIf KeyCode = Keys.Right Then
                Return Next_MaxData(0, 1)
            ElseIf KeyCode = Keys.Up Then
                Return Next_MaxData(1, 0)
            ElseIf KeyCode = Keys.Down Then
                Return Next_MaxData(-1, 0)
            Else : Return False
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Handles arrow keys on release; errors are logged instead of propagating.
    ''' </summary>
    Private Sub GraphVisualization_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        Try
            ' Keys are passed on only when one of the modes that use them is on.
            If ShowMaxData Or HL_DNumber Or HL_X_Y Or HL_TireNum Then
                If gVis_ArrowKeys(e.KeyCode) Then
                    e.Handled = True
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Dim msg As String = "QUASATOR_GraphVisualization_KeyUp"
            WriteErrorLog(msg, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Stored in My.Settings.GraphImagePath; the getter falls back to the user's Personal folder
    ''' when the setting is empty or the folder no longer exists.
    ''' </summary>
    Public Shared Property SaveGraph_Dir As String
        Get
            Dim s As String = String.Copy(My.Settings.GraphImagePath)
            ' A missing folder is replaced rather than handed to the save dialog.
            If "" = s OrElse Not System.IO.Directory.Exists(s) Then
                s = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
            End If
            Return s
        End Get
        Set(value As String)
            ' Accepts an existing folder, or the folder of an existing file; anything else keeps
            ' the stored path. The setting is written only when the result exists, and any
            ' exception leaves the setting unchanged.
            Try
                Dim s As String = String.Copy(My.Settings.GraphImagePath)
                ' A directory path is checked first, so a folder name is taken as it is.
                If System.IO.Directory.Exists(value) Then
                    s = value
                ElseIf System.IO.Directory.Exists(value) Then
                    s = value
                ElseIf System.IO.File.Exists(value) Then
                    Dim dir As String = System.IO.Path.GetDirectoryName(value)
                    If "" <> dir AndAlso System.IO.Directory.Exists(dir) Then
                        s = dir
                    End If
                End If
                If "" <> s AndAlso System.IO.Directory.Exists(s) Then
                    My.Settings.GraphImagePath = s
                End If
            Catch
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Container the exported control returns to after being moved into the temporary form.
    ''' </summary>
    Private _OurControl As Control = Nothing

    ''' <summary>
    ''' Saves this graph as an image of SaveGraph_Width by SaveGraph_Height. After the file dialog,
    ''' the control is moved into a temporary form at that size, rendered with CreateGraphBitmap and
    ''' put back with its old size, location, anchor and dock; the file is written last.
    ''' </summary>
    Private Sub mnuSaveCurrentGraphImage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSaveCurrentGraphImage.Click
        ' turn the control into a form with the current size and save it.
        Dim fn As String
        If inTireMode Then
            fn = myMain.tireMode.ResultsTabs.SelectedTab.Text
        Else
            fn = myMain.vehicleMode.ResultsTabs.SelectedTab.Text
        End If
        ' The default name is the selected results tab's title with periods removed, so "Crew 1.5"
        ' becomes "Crew 15".
        fn = fn.Replace(".", "")
        Dim sfd As New SaveFileDialog
        sfd.RestoreDirectory = True
        sfd.InitialDirectory = SaveGraph_Dir
        sfd.Title = "Save Graph Image file"
        sfd.Filter = ImageFilters
        sfd.FileName = fn
        sfd.AddExtension = True
        ' FilterIndex is 1-based, so the stored value lines up with ImageFilters.
        If SaveGraphImageFormat > 0 Then sfd.FilterIndex = SaveGraphImageFormat
        If DialogResult.OK <> sfd.ShowDialog Then Exit Sub
        ' The chosen folder becomes the default for later dialogs.
        SaveGraph_Dir = System.IO.Path.GetDirectoryName(sfd.FileName)
        Dim origFullname As String = sfd.FileName.ToString
        SaveGraphImageFormat = sfd.FilterIndex
        Dim fsave As New Form
        _OurControl = Me.Parent
        Dim ourSize As Size = Me.Size
        Dim ourLoc As Point = Me.Location
        Dim ourAnchor As AnchorStyles = Me.Anchor
        Dim ourDock As DockStyle = Me.Dock
        ' The form is larger than the requested image by 8 by 34 pixels; the default 902 x 610
        ' gives a 910 x 644 form.
        fsave.Width = SaveGraph_Width + 8
        fsave.Height = SaveGraph_Height + 34
        fsave.Text = IO.Path.GetFileName(origFullname)
        ' Moving the control takes it out of its grid slot until it is added back below.
        fsave.Controls.Add(Me)
        Me.Width = SaveGraph_Width
        Me.Height = SaveGraph_Height
        fsave.Show()
        FixBottomDocking()
        Refresh_Graph()
        ' The image is taken while the control is at export size and shown in the temporary form.
        Dim img As Bitmap = CreateGraphBitmap()
        fsave.Controls.Remove(Me)
        fsave.Close()
        fsave = Nothing
        ' Returned to the same container; the saved geometry is applied inside
        ' SuspendLayout/ResumeLayout so layout runs once.
        _OurControl.Controls.Add(Me)
        _OurControl = Nothing
        Me.SuspendLayout()
        Me.Size = ourSize
        Me.Location = ourLoc
        Me.Anchor = ourAnchor
        Me.Dock = ourDock
        Me.ResumeLayout()
        ' Drops the scale recorded at export size so on-screen picking waits for the next paint.
        displayInfo = New GraphDisplayInfo
        Refresh_Graph()
        If IsNothing(img) Then Exit Sub
        ' Format index 0 is clamped to bitmap.
        img.Save(origFullname, ImageFormats(Math.Max(1, SaveGraphImageFormat)))
    End Sub

    ''' <summary>
    ''' Saves every graph on the selected results tab as numbered files. The tab's first control
    ''' must be the grid; if it cannot be reached the method returns quietly. The chosen name acts
    ''' as a base, so "Results" with PNG gives Results1.png, Results2.png and so on; the number
    ''' advances only when a bitmap was produced.
    ''' </summary>
    Private Sub mnuSaveCurrentTabImages_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSaveCurrentTabImages.Click
        Dim g As TORDENEX_Grid2
        Dim tabname As String
        Try
            If inTireMode Then
                g = CType(myMain.tireMode.ResultsTabs.SelectedTab.Controls(0), TORDENEX_Grid2)
                tabname = myMain.tireMode.ResultsTabs.SelectedTab.Text
            Else
                g = CType(myMain.vehicleMode.ResultsTabs.SelectedTab.Controls(0), TORDENEX_Grid2)
                tabname = myMain.vehicleMode.ResultsTabs.SelectedTab.Text
            End If
        Catch
            Exit Sub
        End Try
        ' An empty first control means there is nothing to save.
        If g Is Nothing Then Exit Sub
        tabname = tabname.Replace(".", "")
        Dim sfd As New SaveFileDialog
        sfd.RestoreDirectory = True
        sfd.InitialDirectory = SaveGraph_Dir
        sfd.Title = "Save All Graph Images file"
        sfd.Filter = ImageFilters
        If SaveGraphImageFormat > 0 Then sfd.FilterIndex = SaveGraphImageFormat

        ' No overwrite prompt, since the chosen name is only a base and the numbered files are
        ' written without asking.
        sfd.OverwritePrompt = False
        sfd.FileName = tabname
        If DialogResult.OK <> sfd.ShowDialog Then Exit Sub
        SaveGraph_Dir = System.IO.Path.GetDirectoryName(sfd.FileName)
        ' The extension the user typed is dropped; the one for the chosen format is appended per
        ' file.
        Dim origFullname As String = System.IO.Path.Combine(SaveGraph_Dir, System.IO.Path.GetFileNameWithoutExtension(sfd.FileName))
        SaveGraphImageFormat = sfd.FilterIndex
        ' Extension for the chosen filter, with 0 clamped to ".bmp".
        Dim fe As String = ImageFormatExtensions(Math.Max(1, SaveGraphImageFormat))
        Dim fsave As Form
        ' In full screen this control is not in the grid, so it is saved on its own under the
        ' exact chosen name first.
        If inFullScreen Then
            Dim img As Bitmap = CreateGraphBitmap()
            If Not IsNothing(img) Then
                img.Save(sfd.FileName, ImageFormats(Math.Max(1, SaveGraphImageFormat)))
            End If
        End If
        ' One temporary form is reused for every graph and closed at the end.
        fsave = New Form
        Dim c As Integer = 0
        Dim fn As String
        For i As Integer = 0 To g.slotLength - 1
            For Each ctrl As Control In g.Slots(i).Controls
                If TypeOf ctrl Is QUASATOR_GraphVisualization Then
                    Dim gv As QUASATOR_GraphVisualization = ctrl

                    _OurControl = gv.Parent
                    Dim ourSize As Size = gv.Size
                    Dim ourLoc As Point = gv.Location
                    Dim ourAnchor As AnchorStyles = gv.Anchor
                    Dim ourDock As DockStyle = gv.Dock
                    ' Each graph uses its own export size.
                    fsave.Width = gv.SaveGraph_Width + 8
                    fsave.Height = gv.SaveGraph_Height + 34
                    ' Caption only; the file name actually written is built after the bitmap is
                    ' made.
                    fn = IO.Path.GetFileNameWithoutExtension(sfd.FileName) _
                        & (1 + c).ToString _
                        & fe
                    fsave.Text = fn
                    fsave.Controls.Add(gv)
                    gv.Width = gv.SaveGraph_Width
                    gv.Height = gv.SaveGraph_Height

                    fsave.Show()
                    ' Clearing the buffer makes CreateGraphBitmap build one at export size.
                    gv.bufferBmp = Nothing
                    gv.FixBottomDocking()
                    gv.Refresh_Graph()
                    Dim img As Bitmap = gv.CreateGraphBitmap()
                    fsave.Controls.Remove(gv)
                    _OurControl.Controls.Add(gv)
                    _OurControl = Nothing
                    gv.SuspendLayout()
                    gv.Size = ourSize
                    gv.Location = ourLoc
                    gv.Anchor = ourAnchor
                    gv.Dock = ourDock
                    gv.ResumeLayout()
                    gv.Refresh_Graph()
                    Dim f As String
                    If Not IsNothing(img) Then
                        ' Numbering counts only files actually written.
                        c += 1
                        f = origFullname _
                              & c.ToString _
                              & fe

                        img.Save(f, ImageFormats(Math.Max(1, SaveGraphImageFormat)))
                    End If
                End If
            Next
        Next

        ' The temporary form is closed and a collection forced after all graphs have been
        ' processed.
        fsave.Close()
        fsave = Nothing
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Saves every graph on every results tab into SaveGraph_Dir without a file dialog, after the
    ''' export-properties dialog is confirmed. Files are named from each tab title with periods
    ''' removed plus a number and the format extension, so tab "Loads 2.0" with PNG gives "Loads
    ''' 201.png" for its first graph.
    ''' </summary>
    Private Sub mnuSaveAllTabImages_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSaveAllTabImages.Click
        Dim fsave As New Form
        Dim fn As String
        Dim barmsg As String = "Save All Tab Images Properties"
        ' The dialog title asks for a format when none has been chosen yet.
        If SaveGraphImageFormat = 0 Then barmsg = "Select Save Graph Image Format"
        Dim propForm As New SaveGraphProperties(Me, barmsg)
        Dim propResult As DialogResult = propForm.ShowDialog
        propForm.Dispose()
        ' Anything but OK cancels the whole export.
        If propResult <> DialogResult.OK Then Exit Sub
        mnuEditGraphImageProperties.Text = "Edit Graph Image Properties [" + SaveGraph_Width.ToString + " x " + SaveGraph_Height.ToString + "]"

        ' The tab control of the current mode, tire or vehicle, is the one exported.
        Dim tc As TabcontrolADV
        If inTireMode Then
            tc = myMain.tireMode.ResultsTabs
        Else
            tc = myMain.vehicleMode.ResultsTabs
        End If
        For Each tp As TabPage In tc.TabPages
            For Each ctrl As Control In tp.Controls
                ' The counter starts again for every control directly on a tab page, so numbering
                ' restarts per grid.
                Dim c As Integer = 0
                Dim tabName As String = tp.Text
                tabName = tabName.Replace(".", "")
                If TypeOf ctrl Is TORDENEX_Grid2 Then
                    Dim g As TORDENEX_Grid2 = ctrl
                    For i As Integer = 0 To g.slotLength - 1
                        For Each ctrl2 As Control In g.Slots(i).Controls
                            If TypeOf ctrl2 Is QUASATOR_GraphVisualization Then
                                Dim gv As QUASATOR_GraphVisualization = ctrl2

                                _OurControl = gv.Parent
                                Dim ourSize As Size = gv.Size
                                Dim ourLoc As Point = gv.Location
                                Dim ourAnchor As AnchorStyles = gv.Anchor
                                Dim ourDock As DockStyle = gv.Dock

                                fsave.Width = gv.SaveGraph_Width + 8
                                fsave.Height = gv.SaveGraph_Height + 34
                                fn = tabName _
                                       & (1 + c).ToString _
                                       & ImageFormatExtensions(Math.Max(1, SaveGraphImageFormat))
                                fsave.Text = fn
                                fsave.Controls.Add(gv)
                                gv.Width = gv.SaveGraph_Width
                                gv.Height = gv.SaveGraph_Height
                                fsave.Show()
                                gv.bufferBmp = Nothing
                                gv.FixBottomDocking()
                                gv.Refresh_Graph()
                                Dim img As Bitmap = gv.CreateGraphBitmap()
                                fsave.Controls.Remove(gv)
                                _OurControl.Controls.Add(gv)
                                _OurControl = Nothing
                                gv.SuspendLayout()
                                gv.Size = ourSize
                                gv.Location = ourLoc
                                gv.Anchor = ourAnchor
                                gv.Dock = ourDock
                                gv.ResumeLayout()
                                gv.Refresh_Graph()
                                Dim f As String
                                If Not IsNothing(img) Then
                                    c += 1
                                    ' Written directly into SaveGraph_Dir under the tab-based
                                    ' name.
                                    f = IO.Path.Combine(SaveGraph_Dir,
                                              tabName _
                                              & c.ToString _
                                              & ImageFormatExtensions(Math.Max(1, SaveGraphImageFormat)))
                                    img.Save(f, ImageFormats(Math.Max(1, Math.Max(1, SaveGraphImageFormat))))
                                End If
                            End If
                        Next
                    Next
                End If
            Next
        Next


        fsave.Close()
        fsave = Nothing
        GC.Collect()

    End Sub

    ''' <summary>
    ''' Opens the export-properties dialog for this graph and refreshes the size shown in the menu
    ''' caption on OK.
    ''' </summary>
    Public Sub mnuEditGraphImageProperties_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditGraphImageProperties.Click
        Dim propForm As New SaveGraphProperties(Me, "")
        If propForm.ShowDialog = DialogResult.OK Then
            mnuEditGraphImageProperties.Text = "Edit Graph Image Properties [" + SaveGraph_Width.ToString + " x " + SaveGraph_Height.ToString + "]"
        End If
        propForm.Dispose()

    End Sub
    ''' <summary>
    ''' Pressure selection used while in full screen. ParentForm is then the full-screen window, so
    ''' the form stored at DoubleClick is cast to VehicleModeForm to reach the tire data. The
    ''' selection form is made once, rebuilt when any of the four tires has been renamed, and opened
    ''' with this graph's tire preselected; on OK the choice is applied to this graph or, with Apply
    ''' To All Tabs set, to every qualifying graph.
    ''' </summary>
    Private Sub selectPressureInFullScreen()
        Try 'Fullscreen pressure selection
            ' Fails, and is logged, if the stored form is not a VehicleModeForm.
            Dim data As CommonData = CType(fullScreenParentForm, VehicleModeForm).VM_Sidebar.VM_TirePanel.CommonDataObject
            ' Reused between calls so earlier check marks are kept.
            If pressSelection Is Nothing Then
                pressSelection = New PressureSelectionForm(data.tires, CType(graph, TireGraph).Line(0).tireIndex)
            End If
            Dim refreshRequired As Boolean = False
            ' Only slots with a loaded tire are compared; any renamed tire discards the earlier
            ' selection.
            For folioCounter As Integer = 0 To 3
                If Not data.tires(folioCounter) Is Nothing Then
                    If data.tires(folioCounter).DisplayName <> pressSelection.tires(folioCounter).DisplayName Then
                        refreshRequired = True
                    End If
                End If
            Next
            If refreshRequired = True Then
                pressSelection = New PressureSelectionForm(data.tires, CType(graph, TireGraph).Line(0).tireIndex)
            End If
            ' The tire of the graph's first line decides which tire is preselected.
            pressSelection.ComboBoxTirePosition.SelectedIndex = graph.Line(0).tireIndex 'Select the proper tire
            If pressSelection.ShowDialog = DialogResult.OK Then
                ' With Apply To All Tabs set, the graphs with curve fits on tabs whose title
                ' contains "Crew " are changed, and each tab's first control must be a grid. Every
                ' graph changed there shares this one PressureSelectionForm.
                If pressSelection.CheckBoxApplyToAllTabs.Checked Then
                    For Each t As TabPage In myMain.vehicleMode.ResultsTabs.TabPages
                        If Not t.Text.IndexOf("Crew ") = -1 Then
                            For loopIndex As Integer = 0 To CType(t.Controls(0), TORDENEX_Grid2).slotLength - 1
                                If TypeOf CType(t.Controls(0), TORDENEX_Grid2).Slots(loopIndex).Contents Is QUASATOR_GraphVisualization AndAlso CType(CType(t.Controls(0), TORDENEX_Grid2).Slots(loopIndex).Contents, QUASATOR_GraphVisualization).AnyCurveFitLines() Then
                                    With CType(CType(t.Controls(0), TORDENEX_Grid2).Slots(loopIndex).Contents, QUASATOR_GraphVisualization)
                                        .pressSelection = pressSelection

                                        setupPointSelect(CType(CType(t.Controls(0), TORDENEX_Grid2).Slots(loopIndex).Contents, QUASATOR_GraphVisualization))
                                    End With
                                Else
                                    Continue For
                                End If
                            Next
                        Else
                            Continue For
                        End If
                    Next
                Else 'Not check box
                    setupPointSelect(Me)
                End If
            End If
        Catch ex As Exception
            Dim msg As String = "QUASATOR_GraphVisualization.selectPressureInFullScreen"
            WriteErrorLog(msg, ex)
        End Try


    End Sub
    ''' <summary>
    ''' Selection form whose check arrays drive setupPointSelect; with Apply To All Tabs the same
    ''' form is shared by every updated graph, and RedrawGraph compares its tires with the graph's.
    ''' </summary>
    Public pressSelection As PressureSelectionForm
    ''' <summary>
    ''' The same flow as selectPressureInFullScreen; outside full screen the tire data comes from
    ''' ParentForm.
    ''' </summary>
    Private Sub mnuUserSelectedPressures_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUserSelectedPressures.Click
        Try
            If inFullScreen Then
                selectPressureInFullScreen()
            Else
                ' Requires the control to sit on a VehicleModeForm; otherwise the cast fails and
                ' is logged.
                Dim data As CommonData = CType(ParentForm, VehicleModeForm).VM_Sidebar.VM_TirePanel.CommonDataObject
                If pressSelection Is Nothing Then
                    pressSelection = New PressureSelectionForm(data.tires, CType(graph, TireGraph).Line(0).tireIndex)
                End If
                Dim refreshRequired As Boolean = False
                For folioCounter As Integer = 0 To 3
                    If Not data.tires(folioCounter) Is Nothing Then
                        If data.tires(folioCounter).DisplayName <> pressSelection.tires(folioCounter).DisplayName Then
                            refreshRequired = True
                        End If
                    End If
                Next
                If refreshRequired = True Then
                    pressSelection = New PressureSelectionForm(data.tires, CType(graph, TireGraph).Line(0).tireIndex)
                End If
                pressSelection.ComboBoxTirePosition.SelectedIndex = graph.Line(0).tireIndex 'Select the proper tire
                If pressSelection.ShowDialog = DialogResult.OK Then
                    ' Applies to every graph with curve-fit lines on tabs titled with "Crew ",
                    ' sharing this form; each tab's first control must be a grid.
                    If pressSelection.CheckBoxApplyToAllTabs.Checked Then
                        For Each t As TabPage In myMain.vehicleMode.ResultsTabs.TabPages
                            If Not t.Text.IndexOf("Crew ") = -1 Then
                                For loopIndex As Integer = 0 To CType(t.Controls(0), TORDENEX_Grid2).slotLength - 1
                                    If TypeOf CType(t.Controls(0), TORDENEX_Grid2).Slots(loopIndex).Contents Is QUASATOR_GraphVisualization AndAlso CType(CType(t.Controls(0), TORDENEX_Grid2).Slots(loopIndex).Contents, QUASATOR_GraphVisualization).AnyCurveFitLines() Then
                                        With CType(CType(t.Controls(0), TORDENEX_Grid2).Slots(loopIndex).Contents, QUASATOR_GraphVisualization)
                                            .pressSelection = pressSelection
                                            setupPointSelect(CType(CType(t.Controls(0), TORDENEX_Grid2).Slots(loopIndex).Contents, QUASATOR_GraphVisualization))
                                        End With
                                    Else
                                        Continue For
                                    End If
                                Next
                            Else
                                Continue For
                            End If
                        Next
                    Else 'Not check box
                        setupPointSelect(Me)
                    End If
                End If
            End If
        Catch ex As Exception
            Dim msg As String = "QUASATOR_GraphVisualization.mnuUserSelectedPressures_Click"
            WriteErrorLog(msg, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the curve fits of graphVis from the pressure selection. In each of four passes,
    ''' every fit line is removed and a new fit on the same source line is appended, using the check
    ''' list for that source's tire. The new fit is order 3 if 3rd order is checked and order 2
    ''' otherwise, and is active only when one of those orders is checked. Update False skips the
    ''' call to RedrawGraph, which is how RedrawGraph itself calls this without re-entering.
    ''' </summary>
    Private Sub setupPointSelect(ByRef graphVis As QUASATOR_GraphVisualization, Optional update As Boolean = True)
        ' Marks the graph as using a selected point subset.
        CType(graphVis.graph, TireGraph).isAllPoints = True
        Dim counter As Integer = 0 'count the lines removed
        ' The pass count matches the four tire slots.
        For loopC As Integer = 0 To 3 'scroll through tires

            For lc As Integer = 0 To graphVis.graph.LineCount - 1
                ' The bound was fixed when the inner loop began; each removal is matched by an
                ' append, so the line count stays the same.
                If TypeOf CType(graphVis.graph, TireGraph).lines(lc) Is CurveFitLine Then ' Look for the curve fit line we are currently pointing at
                    Dim cc As TireLine = CType(graphVis.graph.Line(lc), CurveFitLine).correspondingLine 'If it is a curve fit line get the corresponding line
                    counter += 1
                    ' The source line was read before removal, so the new fit can refer to it.
                    CType(graphVis.graph, TireGraph).RemoveLine(lc) 'remove that tire index we are going to look at
                    Dim tireIndex As Integer = -1
                    Dim checkBoxList() As Boolean = Nothing
                    Dim msg As String
                    Try
                        ' The check array is read from this control's pressSelection; in the
                        ' apply-to-all path every graph shares that same form.
                        Select Case cc.tireIndex ' Find the correct array from the pressure selection window so we can pick the right points
                            Case 0
                                tireIndex = 0
                                checkBoxList = CType(pressSelection.lfChecks.Clone(), Boolean())
                            Case 1
                                tireIndex = 1
                                checkBoxList = CType(pressSelection.rfChecks.Clone(), Boolean())
                            Case 2
                                tireIndex = 2
                                checkBoxList = CType(pressSelection.lrChecks.Clone(), Boolean())
                            Case 3
                                tireIndex = 3
                                checkBoxList = CType(pressSelection.rrChecks.Clone(), Boolean())
                        End Select
                        ' Clone gives the graph its own copy of the mask. A tire index outside 0
                        ' to 3 leaves the list Nothing; the error is logged and tireIndex stays
                        ' -1.
                        CType(graphVis.graph, TireGraph).pointsTurnedOnArray = CType(checkBoxList.Clone, Boolean())
                    Catch ex As Exception
                        msg = "QUASATOR_GraphVisualization.setupPointSelect"
                        WriteErrorLog(msg, ex)
                    End Try
                    Try ' Keep going. Curve was added but not plotted.
                        Dim ccf As New CurveFitLine(CType(graphVis.graph, TireGraph), tireIndex, -1, -1, -1, -1, -1, cc, 2, checkBoxList, 0) ' Add the same tire that we removed


                        ' Only the 2nd- and 3rd-order checks switch the rebuilt fit on; a checked
                        ' 1st order leaves it off.
                        If graphVis.mnuSecondOrderOne.Checked Then
                            ccf.IsActive = True
                        ElseIf graphVis.mnuThirdOrderOne.Checked Then
                            ccf = New CurveFitLine(CType(graphVis.graph, TireGraph), tireIndex, -1, -1, -1, -1, -1, cc, 3, checkBoxList, 0) ' Add the same tire that we removed
                            ccf.IsActive = True

                        Else
                            ccf.IsActive = False
                        End If


                        ccf.Appearance.CopyLineColor(ccf.correspondingLine.Appearance) ' We dont want a curve fit color
                        ccf.Appearance.MarkerType = MarkerTypes.None
                        DirectCast(graphVis.graph, TireGraph).lines.Add(ccf)

                    Catch ex As Exception
                        msg = "QUASATOR_GraphVisualization.setupPointSelect"
                        WriteErrorLog(msg, ex)
                    End Try

                End If
            Next
            ' With update True the target is redrawn after each pass.
            If update Then
                graphVis.RedrawGraph(graphVis.graph)
            End If
        Next
        ' Repaints this control; graphVis itself is repainted through RedrawGraph when update is
        ' True.
        Refresh_Graph()
    End Sub

End Class
