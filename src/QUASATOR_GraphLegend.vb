''' <summary>
''' Draws a legend of a graph's lines, each with a line/marker swatch and label, into a cached
''' bitmap that OnPaint copies to the screen. When the graph raises RedrawGraphEvent, UpdateHandler
''' calls SetDirty, which flags the buffer and refreshes; UpdateBufferBmp then measures the layout
''' with CalculateSize and CalculateDockedSize, paints with DoPaint, resizes the control and
''' repositions it. When undocked, the position is kept as a normalized point relative to GraphArea;
''' dragging updates that point and MoveToNormalized applies it. When docked, the legend spans its
''' parent's width and can wrap labels into several columns. Print_Draw runs the same measuring and
''' painting on a printer Graphics.
''' </summary>
Public Class QUASATOR_GraphLegend
    Inherits UserControl
    Implements TORDENEX_Printable, ICloneable


    ''' <summary>
    ''' Off-screen buffer holding the last rendered legend; it is replaced whenever the layout size
    ''' changes, and OnPaint copies from it.
    ''' </summary>
    Public bmp As Bitmap

    ''' <summary>
    ''' Set by SetDirty and cleared once UpdateBufferBmp has redrawn; while it is false, the
    ''' existing bmp is reused unchanged.
    ''' </summary>
    Private dirty As Boolean

    Private _draggable As Boolean = False
    Private _area As Rectangle = Rectangle.Empty
    ''' <summary>
    ''' Position within GraphArea on a -1..1 scale per axis: -1 is the left/top edge and 1 the
    ''' right/bottom edge, so (-1,-1) puts the legend at the area's top-left.
    ''' </summary>
    Private _normalized As PointF = New PointF(-1, -1)
    Private _defaultPosition As PointF = New PointF(-1, -1)
    Private _autoPosition As Boolean = False
    ''' <summary>
    ''' Pixel width reserved for the swatch in front of each label; it is also added to the measured
    ''' text width.
    ''' </summary>
    Private _lineLength As Integer = 26
    ''' <summary>
    ''' These three are filled by CalculateSize and read by CalculateDockedSize and DoPaint, so
    ''' CalculateSize must run before either of them.
    ''' </summary>
    Private _textWidth As Integer = 0
    Private _textHeight As Integer = 0
    Private _lineCount As Integer = 0

    Private _currentLayout As LegendLayout

    Protected _minSz As Size

    Public doContour As Boolean = False

    Public Sub New()
        InitializeComponent()

    End Sub

    Public Sub New(graph As QUASATOR_GraphInterface, Optional _DockStyle As Integer = DockStyle.None)
        InitializeComponent()

        ' Assigned through the property so the graph's redraw event gets hooked.
        Me.Graph = graph
        ' The dock style arrives as an Integer and is applied only when it is not None, so the
        ' default leaves Dock as the designer set it.
        If _DockStyle <> DockStyle.None Then
            Me.Dock = CType(_DockStyle, DockStyle)
        End If
    End Sub

    Public Property Graph() As QUASATOR_GraphInterface
        Get
            Return _graph
        End Get
        Set(Value As QUASATOR_GraphInterface)
            ' Unhooks the previous graph first, so its redraws no longer dirty this legend and a
            ' handler is never attached twice.
            If _graph IsNot Nothing Then
                RemoveHandler _graph.RedrawGraphEvent, AddressOf UpdateHandler
            End If

            _graph = Value

            Me.SetDirty()

            If Value IsNot Nothing Then
                AddHandler _graph.RedrawGraphEvent, AddressOf UpdateHandler
            End If
        End Set
    End Property
    Private _graph As QUASATOR_GraphInterface


    Public Property Draggable() As Boolean
        Get
            Return _draggable
        End Get
        Set(Value As Boolean)
            _draggable = Value
        End Set
    End Property


    Public Property GraphArea() As Rectangle
        Get
            Return _area
        End Get
        Set(Value As Rectangle)
            _area = Value
            ' Re-places the legend at once, using the stored normalized point against the new
            ' area.
            MoveToNormalized()
        End Set
    End Property

    Public Property NormalizedLocation() As PointF
        Get
            Return _normalized
        End Get
        Set(Value As PointF)
            _normalized = Value
            MoveToNormalized()
        End Set
    End Property

    Public Property DefaultPosition() As PointF
        Get
            Return _defaultPosition
        End Get
        Set(Value As PointF)
            _defaultPosition = Value
            ' A new default moves the legend only while AutoPosition is on; otherwise it is just
            ' stored for the next time AutoPosition is enabled.
            If AutoPosition Then
                NormalizedLocation = Value
            End If
        End Set
    End Property

    Public Property AutoPosition() As Boolean
        Get
            Return _autoPosition
        End Get
        Set(Value As Boolean)
            _autoPosition = Value
            If _autoPosition Then
                ' Turning auto-position on discards any dragged location and snaps back to the
                ' default position.
                _normalized = _defaultPosition
                MoveToNormalized()
            End If
        End Set
    End Property

    'Determines the position and size of the self of a given size, given a bounding area
    'Returns the new self bounds
    Private Function CalculateNormalized(bounds As Rectangle, sz As Size) As Rectangle
        ' Docked layouts take the full width of bounds (Top/Bottom) or its full height
        ' (Left/Right) and keep sz for the other dimension. Undocked, the normalized point is
        ' mapped into bounds. Example: bounds (0,0,400,300), Width 100, normalized (0.5,-1) gives
        ' X = 1.5*400/2 = 300, then minus Width = 200, and Y = 0.
        Dim objRet As Rectangle
        If Dock <> DockStyle.None Then
            Select Case Dock
                Case DockStyle.Bottom
                    objRet.Width = bounds.Width
                    objRet.Height = sz.Height
                    objRet.X = bounds.Left
                    objRet.Y = bounds.Bottom - sz.Height
                Case DockStyle.Top
                    objRet.Width = bounds.Width
                    objRet.Height = sz.Height
                    objRet.X = bounds.Left
                    objRet.Y = bounds.Top
                Case DockStyle.Left
                    objRet.Width = sz.Width
                    objRet.Height = bounds.Height
                    objRet.X = bounds.Left
                    objRet.Y = bounds.Top
                Case DockStyle.Right
                    objRet.Width = sz.Width
                    objRet.Height = bounds.Height
                    objRet.X = bounds.Right - sz.Width
                    objRet.Y = bounds.Top
                Case DockStyle.Fill
                    objRet = bounds
            End Select
            Return objRet
        End If

        Dim loc As Point
        ' With empty bounds, loc stays at (0,0).
        If Not bounds.Equals(Rectangle.Empty) Then
            loc.X = CInt(bounds.Left + (1 + _normalized.X) * bounds.Width / 2)
            loc.Y = CInt(bounds.Top + (1 + _normalized.Y) * bounds.Height / 2)
            ' A positive normalized coordinate anchors the legend's right or bottom edge at the
            ' mapped point; zero or negative anchors its left or top edge.
            If _normalized.X > 0 Then loc.X -= Me.Width
            If _normalized.Y > 0 Then loc.Y -= Me.Height
        End If
        objRet.Location = loc
        objRet.Size = sz
        Return objRet
    End Function

    Private Sub MoveToNormalized()
        ' Docked legends are placed by WinForms layout, so Location is left alone.
        If Me.Dock = DockStyle.None Then
            Dim rect As Rectangle = CalculateNormalized(_area, New Size(Width, Height))
            Me.Location = rect.Location
        End If
    End Sub

    Public Property LineLength() As Integer
        Get
            Return _lineLength
        End Get
        Set(Value As Integer)
            _lineLength = Value
        End Set
    End Property

    Public Sub SetTransparency(value As Boolean)
        ' The style must allow transparent back colors before BackColor can be set to Transparent;
        ' passing False leaves the current BackColor as it is.
        SetStyle(ControlStyles.SupportsTransparentBackColor, value)

        If value Then
            Me.BackColor = Color.Transparent
        End If
    End Sub

    ''' <summary>
    ''' Its signature matches RedrawGraphEvent, which the Graph setter hooks to this method.
    ''' </summary>
    Public Sub UpdateHandler(ByVal sender As QUASATOR_GraphInterface)
        SetDirty()
    End Sub

    Public Sub SetDirty()
        dirty = True

        ' Refresh repaints synchronously, so errors thrown while laying out or painting surface
        ' here and are reported through Util.ShowError instead of propagating.
        Try
            Me.Refresh()
        Catch ex As Exception
            Call Util.ShowError("QUASATOR_GraphLegend.SetDirty", ex)
        End Try
    End Sub

    Private Function If_Line_Drawn(ByRef Lin As QUASATOR_DataProviderInterface) As Boolean
        ' A line is listed only if it is active, and a CurveFitLine only when
        ' Singletons.inTireMode is True. CalculateSize and DoPaint both filter through this, so
        ' the measured list and the painted list match.
        If Not Lin.IsActive Then
            Return False
        ElseIf Singletons.inTireMode = False And TypeOf Lin Is CurveFitLine Then
            Return False
        Else
            Return True
        End If
    End Function

    'Determines the best layout of the Legend, given a width
    Private Function CalculateSize(g As Graphics, width As Integer) As LegendLayout
        ' The font is reloaded from settings on every layout, so a changed legend font takes
        ' effect on the next redraw.
        Me.Font = Singletons.SettingsInstance().LegendFont()

        ' With no graph, the size comes from the placeholder text, and rows and columns stay 0.
        If _graph Is Nothing Then
            Dim layout As LegendLayout
            Dim size As SizeF = g.MeasureString("(no graph)", Me.Font)

            layout.sz = New Size(CInt(size.Width), CInt(size.Height))
            Return layout
        End If

        Dim width0 As Integer = 0
        Dim totalH As Integer = 0
        Dim minW As Integer = 0
        Dim minH As Integer = 0
        Dim lineCount As Integer = 0

        'First make sure all Composite lines are added to the comp lines collection
        For ii As Integer = 0 To _graph.CompLineCount() - 1
            ' Each composite line is added to the Parent of the regular line at the same index,
            ' before any measuring happens.
            Dim compLine As TireLine = _graph.CompLine(ii)
            _graph.Line(ii).Parent.AddLine(compLine)
        Next

        For ii As Integer = 0 To _graph.LineCount - 1
            Dim line As QUASATOR_DataProviderInterface = _graph.Line(ii)
            If If_Line_Drawn(line) Then
                Dim Label_str As String
                Dim size As SizeF

                Label_str = line.GetLegendName
                size = g.MeasureString(Label_str, Me.Font)

                ' minW tracks the widest label. Because totalH only grows, minH ends up equal to
                ' the sum of all label heights.
                minW = CInt(Math.Max(minW, size.Width))
                minH = CInt(Math.Max(minH, size.Height + totalH))
                totalH = CInt(totalH + size.Height)
                lineCount += 1
            End If
        Next

        'SETTING OF NEW MINIMUM SIZE FOR THE LEGEND
        minW += LineLength
        _textWidth = minW

        If lineCount > 0 Then
            ' Average row height, used as the row pitch for docked layouts; for example, labels of
            ' 15, 15 and 18 px give minH 48 and _textHeight 16.
            _textHeight = CInt((minH) / lineCount)
            _lineCount = lineCount
        Else
            ' With nothing drawn, the placeholder's size is used and counted as one row, so a
            ' docked layout still reserves a row.
            Dim size As SizeF = g.MeasureString("No Tires Selected", Me.Font)
            _textWidth = CInt(size.Width)
            _textHeight = CInt(size.Height)
            _lineCount = 1

            minW = CInt(size.Width)
            minH = CInt(size.Height)
        End If

        ' The margin goes into the layout width only, not into _textWidth.
        minW += 4 'margin

        Dim retVal As LegendLayout
        retVal.columns = 1
        retVal.rows = _lineCount
        retVal.sz = New Size(minW, minH)
        ' Keeps the undocked size before a docked layout may replace retVal.
        _minSz = retVal.sz


        ' When docked, the measured size is discarded in favour of a layout based on the given
        ' width.
        If Dock <> DockStyle.None Then
            'Docked mode change layout
            retVal = CalculateDockedSize(width)
        End If

        Return retVal
    End Function

    Private Function CalculateDockedSize(width As Integer) As LegendLayout
        Return CalculateDockedSize(Dock, width)
    End Function

    Private Function CalculateDockedSize(style As DockStyle, width As Integer) As LegendLayout
        'Docked mode change layout
        Dim retVal As LegendLayout
        retVal.columns = 1
        ' Left, Right and Fill keep the control's current Size and a single column.
        retVal.sz = Size
        retVal.rows = _lineCount

        ' Before any CalculateSize has run, _lineCount is 0 and the current size is returned.
        If _lineCount <= 0 Then Return retVal

        If style = DockStyle.Bottom Or style = DockStyle.Top Then
            'We want to arrange into greater than one column while this helps
            Dim columnCount As Integer = width \ _textWidth       'number of columns that could fit
            Dim rowCount As Integer = _lineCount
            If columnCount > 1 Then
                rowCount = CInt(Math.Ceiling(_lineCount / columnCount))
                columnCount = CInt(Math.Ceiling(_lineCount / rowCount))

                retVal.rows = rowCount
                retVal.columns = columnCount
            End If

            ' Top/Bottom always take the full width, with a height of rows times the average row
            ' height.
            retVal.sz = New Size(width, rowCount * _textHeight)
        End If
        Return retVal
    End Function


    'This subtracts the docked area from the specified bounds and returns the result
    Public Function SubtractDockedArea(g As Graphics, bounds As Rectangle) As Rectangle
        ' Returns what remains of bounds for the plot once the docked legend's band is removed;
        ' undocked legends return bounds unchanged, and Fill leaves nothing.
        If Dock <> DockStyle.None Then
            Dim retVal As LegendLayout = CalculateSize(g, bounds.Width)
            Select Case Dock
                Case DockStyle.Bottom
                    bounds.Height -= retVal.sz.Height
                Case DockStyle.Top
                    bounds.Height -= retVal.sz.Height
                    bounds.Y += retVal.sz.Height
                Case DockStyle.Right
                    bounds.Width -= retVal.sz.Width
                Case DockStyle.Left
                    bounds.Width -= retVal.sz.Width
                    bounds.X += retVal.sz.Width
                Case DockStyle.Fill
                    bounds = Rectangle.Empty
            End Select
        End If
        Return bounds
    End Function

    Private Sub DoPaint(g As Graphics, layout As LegendLayout, bounds As Rectangle)
        If _graph Is Nothing And doContour = False Then
            g.DrawString("(no graph)", Me.Font, Brushes.Black, New RectangleF(bounds.X, bounds.Y, bounds.Width, bounds.Height))
            Exit Sub
        ElseIf _graph IsNot Nothing AndAlso TypeOf _graph Is QUASATOR_ContourGraph Then
            If Dock = DockStyle.Bottom Then
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
                Dim x As Integer = bounds.Left
                Dim y As Integer = bounds.Top
                ' Draws 25 fixed bands in steps of 20: i = 0 is labelled "000  to  -020" and i = 1
                ' "-020  to  -040", each with a square marker in QUASATOR_ContourGraph.colors(i).
                For i As Integer = 0 To 24
                    Dim l_str As String = (-i * 20).ToString("000") & "  to  " & (-(i + 1) * 20).ToString("000")
                    Dim size As SizeF = g.MeasureString(l_str, Me.Font)

                    Call Plot_XY.DrawLineMarkerDisplay(g, New Rectangle(x, y, LineLength, CInt(size.Height)), Plot_XY.LineTypes.None, Plot_XY.MarkerTypes.Square, 10, QUASATOR_ContourGraph.colors(i), 2)

                    g.DrawString(l_str, Me.Font, Brushes.Black, x + LineLength, y)
                    ' Rows are spaced 3 px apart. After every layout.rows entries, drawing wraps
                    ' to a new column _textWidth to the right.
                    y = CInt(y + size.Height + 3)
                    If ((i + 1) Mod layout.rows = 0) Then
                        x += _textWidth
                        y = bounds.Top
                    End If
                Next
            End If
        Else

            ' Lines are drawn top to bottom; after every layout.rows entries, y returns to the top
            ' and x advances by the layout width divided by the column count.
            Dim printedLines As Integer = 0
            Dim started As Boolean = False
            Dim x As Integer = bounds.Left
            Dim y As Integer = bounds.Top
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
            For i As Integer = 0 To _graph.LineCount - 1
                Dim line As QUASATOR_DataProviderInterface = _graph.Line(i)
                If If_Line_Drawn(line) Then
                    Dim Label_str As String
                    Dim size As SizeF

                    Label_str = line.GetLegendName
                    started = True

                    size = g.MeasureString(Label_str, Me.Font)

                    ' The swatch fills the LineLength-wide box in front of the label and uses the
                    ' line's own Appearance.
                    Plot_XY.DrawLineMarkerDisplay(g, New Rectangle(x, y, LineLength, CInt(size.Height)), line.Appearance)

                    g.DrawString(Label_str, Me.Font, Brushes.Black, x + LineLength, y)

                    y = CInt(y + size.Height)
                    printedLines += 1
                    If (printedLines > 0 And printedLines Mod layout.rows = 0) Then
                        y = bounds.Top
                        x = CInt(x + layout.sz.Width / layout.columns)
                    End If

                End If
            Next

            If Not started Then
                g.DrawString("No Selected Tires", Me.Font, Brushes.Black, 0, 0)
            End If
        End If
    End Sub

    Public Sub UpdateBufferBmp(gOrig As Graphics)
        ' Rebuilds only when flagged dirty or when no buffer exists yet; otherwise the cached
        ' bitmap is reused.
        If dirty Or bmp Is Nothing Then     'They changed the size, so we need to get the text again
            _currentLayout = CalculateSize(gOrig, Me.Width)

            ' When docked inside a parent, the layout is recomputed from the parent's width rather
            ' than the control's own width.
            If Me.Parent IsNot Nothing AndAlso Graph IsNot Nothing AndAlso Dock <> DockStyle.None Then
                _currentLayout = CalculateDockedSize(MyBase.Dock, Me.Parent.Width)
            End If
            Dim sz As Size = _currentLayout.sz
            ' A Bitmap needs positive dimensions, so a zero size is raised to 1.
            If sz.Height = 0 Then sz.Height = 1
            If sz.Width = 0 Then sz.Width = 1

            If bmp Is Nothing Then
                ' Passing gOrig gives the bitmap the resolution of the target surface.
                bmp = New Bitmap(sz.Width, sz.Height, gOrig)
                dirty = True
            ElseIf bmp.Width <> sz.Width Or bmp.Height <> sz.Height Then
                bmp.Dispose()
                bmp = New Bitmap(sz.Width, sz.Height, gOrig)
                dirty = True
            End If

            ' Painting uses the control's current size; ResizeSelf then brings the control to sz.
            Dim rect As New Rectangle(0, 0, Width, Height)
            Dim g As Graphics = Graphics.FromImage(bmp)
            ' With no graph, or labels wider than the control, the buffer is only cleared to
            ' transparent.
            If Graph Is Nothing OrElse _textWidth > Me.Width Then
                'Just clear
                g.Clear(Color.Transparent)
            Else
                g.Clear(Me.BackColor)
                DoPaint(g, _currentLayout, rect)
            End If
            g.Dispose()

            ' Cleared before resizing, so any paint that follows the resize reuses this buffer
            ' instead of recomputing it.
            dirty = False

            ' The base version applies the size and then re-places the legend from its normalized
            ' point; subclasses may override it.
            ResizeSelf(sz)
        End If
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Brings the buffer up to date first, which guarantees bmp exists for the copy below.
        Call UpdateBufferBmp(e.Graphics())

        Dim clipRect As Rectangle = e.ClipRectangle
        ' Copies only the invalidated region; source and destination rectangles are the same
        ' because the bitmap shares the control's coordinates.
        e.Graphics.DrawImage(bmp, e.ClipRectangle, clipRect, GraphicsUnit.Pixel)
    End Sub

    Protected Overridable Sub ResizeSelf(sz As Size)

        Me.Size = sz

        MoveToNormalized()
    End Sub

    Private buttonDown As Boolean = False
    Private downPt As Point

    Private Sub QUASATOR_GraphLegend_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        buttonDown = True
        ' This grab offset inside the legend is subtracted while dragging, so the point under the
        ' cursor stays fixed.
        downPt = New Point(e.X, e.Y)
    End Sub

    Private Sub QUASATOR_GraphLegend_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        buttonDown = False

        'Added to check if drop down legend selection is made then graph must be refreshed Jan 06 2010
        If Not IsNothing(Me.Parent) AndAlso TypeOf (Me.Parent) Is QUASATOR_GraphVisualization Then
            CType(Me.Parent, QUASATOR_GraphVisualization).Refresh_Graph()
        End If
    End Sub

    Private Sub QUASATOR_GraphLegend_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Docked legends cannot be dragged.
        If Dock <> DockStyle.None Then Exit Sub

        If buttonDown And _draggable And Me.Parent IsNot Nothing Then

            ' In auto-position mode, movement within the legend's own bounds is ignored. Once the
            ' cursor leaves, auto-position is switched off through the field, which avoids
            ' snapping back to the default, and the drag proceeds.
            If _autoPosition Then
                If e.X < 0 Or e.X > Me.Width Or e.Y < 0 Or e.Y > Me.Height Then
                    _autoPosition = False
                Else
                    Exit Sub
                End If
            End If

            ' The cursor is converted to the parent's client coordinates, and the grab offset is
            ' removed to get the new top-left.
            Dim pt As Point = Me.Parent.PointToClient(Me.PointToScreen(New Point(e.X, e.Y)))
            pt.Offset(-downPt.X, -downPt.Y)
            ' Without a GraphArea, only Location changes and the normalized point is kept as it
            ' was.
            If Not _area.Equals(Rectangle.Empty) Then
                ' Right/bottom clamping runs first, so a legend larger than the area ends up
                ' aligned to the area's left/top.
                If pt.X + Me.Width > _area.Right Then pt.X = _area.Right - Me.Width
                If pt.Y + Me.Height > _area.Bottom Then pt.Y = _area.Bottom - Me.Height
                If pt.X < _area.Left Then pt.X = _area.Left
                If pt.Y < _area.Top Then pt.Y = _area.Top

                ' This inverts CalculateNormalized. Example: area (0,0,400,300), Width 100 and
                ' pt.X 250 put the centre at 300, right of 200, so X = (350-200)/400*2 = 0.75.
                ' Mapping back gives 1.75*200 - 100 = 250.
                Dim cntX As Integer = CInt(pt.X + Me.Width / 2)
                If cntX > _area.Left + _area.Width / 2 Then
                    _normalized.X = CSng(((pt.X + Me.Width) - (_area.Left + _area.Width / 2)) / _area.Width * 2)
                Else
                    _normalized.X = CSng((pt.X - (_area.Left + _area.Width / 2)) / _area.Width * 2)
                End If
                cntX = CInt(pt.Y + Me.Height / 2)
                If cntX > _area.Top + _area.Height / 2 Then
                    _normalized.Y = CSng(((pt.Y + Me.Height) - (_area.Top + _area.Height / 2)) / _area.Height * 2)
                Else
                    _normalized.Y = CSng((pt.Y - (_area.Top + _area.Height / 2)) / _area.Height * 2)
                End If
            End If


            Me.Location = pt

            ' Redraws the legend and then the parent graph, which may depend on the legend's new
            ' position.
            Me.SetDirty()
            If Not IsNothing(Me.Parent) AndAlso TypeOf (Me.Parent) Is QUASATOR_GraphVisualization Then
                CType(Me.Parent, QUASATOR_GraphVisualization).Refresh_Graph()
            End If
        End If
    End Sub


    Public Sub HandleAutoposition(sender As Object, e As EventArgs)
        ' Toggles through the property, so switching it on snaps the legend to its default
        ' position.
        AutoPosition = Not AutoPosition
    End Sub

    Public Sub HandleDock(sender As Object, e As EventArgs)
        ' Toggles only between bottom-docked and floating.
        If Dock = DockStyle.None Then
            Dock = DockStyle.Bottom
        Else
            Dock = DockStyle.None
        End If
    End Sub

    Protected Overrides Sub OnDockChanged(e As System.EventArgs)
        ' A dock change alters the layout, so the buffer is rebuilt.
        Call SetDirty()
        MyBase.OnDockChanged(e)
    End Sub

    Public Sub Print_Draw(g As System.Drawing.Graphics, bounds As System.Drawing.Rectangle) Implements TORDENEX_Printable.Print_Draw
        Dim layout As LegendLayout = CalculateSize(g, bounds.Width)
        Dim rect As Rectangle = CalculateNormalized(bounds, layout.sz)

        DoPaint(g, layout, rect)
    End Sub

    Public Overrides Property Dock As System.Windows.Forms.DockStyle
        Get
            Return MyBase.Dock
        End Get
        Set(value As System.Windows.Forms.DockStyle)
            ' Before docking, the control is sized to the docked layout for the parent's width, so
            ' the band gets its height; undocking keeps the current Size.
            If value <> MyBase.Dock AndAlso value <> DockStyle.None AndAlso Me.Parent IsNot Nothing Then
                Dim layout As LegendLayout = CalculateDockedSize(value, Me.Parent.Width)
                Me.Size = New Size(layout.sz.Width, layout.sz.Height)
            End If

            MyBase.Dock = value
        End Set
    End Property

    ''' <summary>
    ''' rows is the number of entries per column, columns the number of columns, and sz the pixel
    ''' size of the whole legend.
    ''' </summary>
    Public Structure LegendLayout
        Public rows As Integer
        Public columns As Integer
        Public sz As Size
    End Structure


#Region "Save"
    Public Function Clone() As Object Implements ICloneable.Clone
        ' The clone uses the same Graph, so both legends subscribe to its redraw event.
        ' NormalizedLocation is set after AutoPosition, so the copied location overrides the
        ' default that enabling AutoPosition applies.
        Dim objRet As New QUASATOR_GraphLegend(Graph)
        objRet.AutoPosition = AutoPosition
        objRet.NormalizedLocation = NormalizedLocation
        objRet.Visible = Me.Visible
        objRet.Dock = Dock
        Return objRet
    End Function
#End Region

#Region "Visibility fix"
    'Changes to this control's visibility don't become active until the parent container is visible, 
    ' but this is an artifact of using Dialog objects, including the Save dialog. This code forces the visibility.

    Private _setVisible As Boolean = False
    Public ReadOnly Property LegendVisible() As Boolean
        Get
            ' Reports visible if the control is visible or if VisibleChanged last recorded it as
            ' visible.
            Return Visible Or _setVisible
        End Get
    End Property

    Private Sub QUASATOR_GraphLegend_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        _setVisible = Me.Visible
    End Sub
#End Region

#Region "Handle this being inside a panel"

    'Resize the docked legend if its parent is resized
    Private _oldParent As Control = Nothing
    Private Sub ParentResized(sender As Object, e As EventArgs)
        If Dock = DockStyle.None Then Return
        ' Hooked only to the current parent's SizeChanged, so Parent is set here; the docked
        ' layout is recomputed for the new parent width.
        Dim layout As LegendLayout = CalculateDockedSize(MyBase.Dock, Me.Parent.Width)
        Me.Size = New Size(layout.sz.Width, layout.sz.Height)
        SetDirty()
    End Sub

    'Watch change in parent so we can unhook and rehook sizechanged event handler
    Private Sub QUASATOR_GraphLegend_ParentChanged(sender As Object, e As EventArgs) Handles Me.ParentChanged
        ' Unhooks the previous container, so its resizes no longer resize this legend.
        If _oldParent IsNot Nothing Then
            RemoveHandler _oldParent.SizeChanged, AddressOf ParentResized
        End If
        If Me.Parent IsNot Nothing Then
            AddHandler Me.Parent.SizeChanged, AddressOf ParentResized
        End If
        _oldParent = Me.Parent
    End Sub

#Region "Arrow key handling for shifting tire scan"
    Private Sub GraphLegend_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Arrow keys are forwarded to a parent QUASATOR_GraphVisualization, and the key is marked
        ' handled only when gVis_ArrowKeys returns True.
        If TypeOf (Me.Parent) IsNot QUASATOR_GraphVisualization Then Return
        'Trap only the navigational keys here
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            If CType(Me.Parent, QUASATOR_GraphVisualization).gVis_ArrowKeys(e.KeyCode) Then
                e.Handled = True
            End If
        End If
    End Sub


#End Region
#End Region

End Class
