''' <summary>
''' Three small pickers for plot styling. The line type and marker pickers are panels filled with a
''' QUASATOR_TypeMarkerView and carry a context menu built from Plot_XY's name tables. Pressing the
''' mouse on the panel or the view opens the menu. Picking an item turns its menu index into the
''' enum value, updates the view and raises the change event, while the property setters update the
''' view without raising it. The color picker hands the settings' color order to its
''' TORDENEX_ColorPicker base.
''' </summary>
Public Class QUASATOR_LineTypePicker
    Inherits Panel

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ContextMenu = cMenu

        ' Items are added in table order, so each item's Index equals its LineTypes value, which
        ' MenuItemClick relies on.
        For l = 0 To Plot_XY.NumLineTypes - 1
            cMenu.MenuItems.Add(Plot_XY.LineTypeNames(l), New EventHandler(AddressOf MenuItemClick))
        Next

        display = New QUASATOR_TypeMarkerView()
        Controls.Add(display)
        display.Dock = DockStyle.Fill
        ' No marker is shown, so the view displays only the line sample.
        display.Marker = Plot_XY.MarkerTypes.None
        display.LineType = Plot_XY.LineTypes.Solid
    End Sub

    ''' <summary>
    ''' Raised only from a menu pick; setting LineType in code does not raise it.
    ''' </summary>
    Public Event LineTypeChanged As EventHandler
    Friend WithEvents display As QUASATOR_TypeMarkerView
    Public Property Color() As System.Drawing.Color
        Get
            Return display.Color
        End Get
        Set(ByVal Value As System.Drawing.Color)
            display.Color = Value
            Me.Invalidate()
        End Set
    End Property

    Private _lineType As Plot_XY.LineTypes = Plot_XY.LineTypes.Solid
    Public Property LineType() As Plot_XY.LineTypes
        Get
            Return _lineType
        End Get
        Set(ByVal Value As Plot_XY.LineTypes)
            _lineType = Value
            display.LineType = _lineType
            Me.Invalidate()
        End Set
    End Property

    Private cMenu As New ContextMenu
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim s As MenuItem
        s = sender

        ' The menu index is converted straight to the enum, so LineTypeNames must list names in
        ' LineTypes order.
        _lineType = s.Index
        display.LineType = _lineType
        Me.Invalidate()

        RaiseEvent LineTypeChanged(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Both the panel and the view are handled because the docked view covers the panel; the menu
    ''' opens at the pressed point.
    ''' </summary>
    Private Sub QUASATOR_MarkerPicker_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown, display.MouseDown
        cMenu.Show(Me, New Point(e.X, e.Y))
    End Sub

End Class

Public Class QUASATOR_MarkerPicker
    Inherits Panel

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ContextMenu = cMenu

        ' Items follow MarkerTypeNames order, so an item's Index is its MarkerTypes value.
        For l = 0 To Plot_XY.NumMarkerTypes - 1
            cMenu.MenuItems.Add(Plot_XY.MarkerTypeNames(l), New EventHandler(AddressOf MenuItemClick))
        Next

        display = New QUASATOR_TypeMarkerView()
        Controls.Add(display)
        display.Dock = DockStyle.Fill
        display.Marker = markerType
        display.LineType = -1
    End Sub

    ''' <summary>
    ''' Raised only from a menu pick, not by the Marker setter.
    ''' </summary>
    Public Event MarkerChanged As EventHandler
    Friend WithEvents display As QUASATOR_TypeMarkerView
    Public Property Color() As System.Drawing.Color
        Get
            Return display.Color
        End Get
        Set(ByVal Value As System.Drawing.Color)
            display.Color = Value
            Me.Invalidate()
        End Set
    End Property

    Private markerType As Plot_XY.MarkerTypes = Plot_XY.MarkerTypes.None
    Public Property Marker() As Plot_XY.MarkerTypes
        Get
            Return markerType
        End Get
        Set(ByVal Value As Plot_XY.MarkerTypes)
            markerType = Value
            display.Marker = markerType
            Me.Invalidate()
        End Set
    End Property

    Private cMenu As New ContextMenu
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim s As MenuItem
        s = sender

        ' The menu index is converted directly to MarkerTypes, so the names table and the enum
        ' must share the same order.
        markerType = s.Index
        display.Marker = markerType
        Me.Invalidate()

        RaiseEvent MarkerChanged(Me, Nothing)
    End Sub

    Private Sub QUASATOR_MarkerPicker_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown, display.MouseDown
        cMenu.Show(Me, New Point(e.X, e.Y))
    End Sub

End Class

Public Class QUASATOR_PlotColorPicker
    Inherits TORDENEX_ColorPicker

    Public Sub New()
        ' The base is built with the color order and 0, then set up again with the same arguments
        ' after the color names are updated.
        MyBase.New(Singletons.SettingsInstance.tire_colorOrder, 0)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Singletons.SettingsInstance.UpdateColorNames()
        Setup(Singletons.SettingsInstance.tire_colorOrder, 0)

    End Sub

End Class
