' Hosts a Pareto graph object in a double-buffered control. The graph's RedrawGraphEvent calls
' SetDirty, which flags a redraw and repaints. OnPaint rebuilds an off-screen bitmap through
' Plot_Pareto.DrawGraphDirect only when flagged, resized or when a point is dirty, then copies the
' clipped area to the screen. The control watches its whole ancestor chain so it can drop the
' bitmap while hidden. Double-clicking moves it into a larger window and leaves a placeholder
' label, and closing that window puts it back. LineMarkerPoint stores either an X index into a
' tire line or a fixed value, with binary read and write in matching field order.
Imports QUASATOR_Tire_Model
Imports System.Drawing.Drawing2D
Imports System.ComponentModel


Partial Public Class QUASATOR_ParetoVisualization
    Implements TORDENEX_Printable
    Implements TORDENEX_IFilteredProperties

    Private graph As QUASATOR_ParetoInterface
    ''' <summary>
    ''' Set by SetDirty and cleared at the start of each paint; when true, OnPaint redraws the whole
    ''' buffer.
    ''' </summary>
    Dim forceRedraw As Boolean
    ''' <summary>
    ''' Off-screen image matching the control size; Nothing while hidden, until the next paint
    ''' recreates it.
    ''' </summary>
    Dim bufferBmp As Bitmap
    Dim displayInfo As Plot_Pareto.GraphDisplayInfo
    Private _horizontal As Boolean = True

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CommonNew()

        graph = Nothing
    End Sub

    Public Sub New(ByVal g As QUASATOR_ParetoInterface)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CommonNew()

        SetGraph(g)
    End Sub

    Public Sub New(ByVal from As QUASATOR_ParetoVisualization)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CommonNew()


        ' copied from SetSelectedObject :

        If Not (from.GraphObject Is Nothing) Then
            ' The interface is looked up by name; a cloneable graph is cloned so the copy has its
            ' own instance, otherwise both controls share and listen to the same graph.
            If Not (from.GraphObject.GetType().GetInterface(GetType(ICloneable).Name) Is Nothing) Then
                SetGraph(CType(CType(from.GraphObject, ICloneable).Clone, QUASATOR_ParetoInterface))
            Else
                SetGraph(from.GraphObject)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Paint setup shared by all three constructors: all drawing happens in OnPaint with no
    ''' background pass, and resizing does not repaint by itself, since SizeChanged invalidates
    ''' instead.
    ''' </summary>
    Private Sub CommonNew()
        SetStyle(ControlStyles.ResizeRedraw, False)
        SetStyle(ControlStyles.UserPaint, True)
        SetStyle(ControlStyles.Opaque, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Cursor = Cursors.Default
    End Sub


    <Browsable(True), TypeConverter(GetType(ExpandableObjectConverter)), System.ComponentModel.Category("Data")>
    Public Property GraphObject As QUASATOR_ParetoInterface
        Get
            Return graph
        End Get
        Set(ByVal Value As QUASATOR_ParetoInterface)
            SetGraph(Value)
        End Set
    End Property

    Public Property HorizontalGraph As Boolean
        Get
            Return _horizontal
        End Get
        Set(value As Boolean)
            Me._horizontal = value
            SetDirty()
        End Set
    End Property


    ''' <summary>
    ''' Moves the RedrawGraphEvent subscription from the old graph to the new one, so only the
    ''' current graph can trigger repaints; passing Nothing just detaches.
    ''' </summary>
    Public Sub SetGraph(ByVal g As QUASATOR_ParetoInterface)
        If Not (graph Is Nothing) Then
            RemoveHandler graph.RedrawGraphEvent, AddressOf RedrawGraph
        End If

        graph = g

        If Not (graph Is Nothing) Then
            AddHandler graph.RedrawGraphEvent, AddressOf RedrawGraph
        End If
    End Sub


    ''' <summary>
    ''' Refresh after Invalidate makes the repaint run at once, and forceRedraw makes that paint
    ''' rebuild the buffer.
    ''' </summary>
    Public Sub SetDirty()
        forceRedraw = True
        Invalidate()
        Refresh()
    End Sub


    ''' <summary>
    ''' Events from any graph other than the current one are logged and otherwise ignored.
    ''' </summary>
    Private Sub RedrawGraph(ByVal sender As QUASATOR_ParetoInterface)
        If (graph Is sender) Then
            SetDirty()
        Else
            Dim str As String = "QUASATOR_ParetoVisualization.RedrawGraph : Graph is not sender"
            Util.WriteErrorLog(str, Nothing)
        End If

    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' Captured before forceRedraw is cleared below, so this paint still honours the request.
        Dim doPartialDraw As Boolean = forceRedraw
        Dim w As Integer = Width
        Dim h As Integer = Height
        Static sf As StringFormat = New StringFormat()

        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        forceRedraw = False

        ' With no graph, the control shows a red cross and a message instead of a bitmap.
        If (graph Is Nothing) Then
            Using bgBrush As New SolidBrush(BackColor)
                e.Graphics.FillRectangle(bgBrush, 0, 0, Width, Height)
            End Using
            e.Graphics.DrawLine(Pens.Red, 0, 0, Width, Height)
            e.Graphics.DrawLine(Pens.Red, 0, Height, Width, 0)

            e.Graphics.DrawString("No graph object set", Me.Font, Brushes.Black, 0, 0)
            Return
        End If


        ' A missing bitmap, or one whose size differs from the control, forces a new bitmap and a
        ' full redraw; for example, after a resize from 400x300 to 500x300 the old buffer is
        ' discarded.
        If Not (((bufferBmp IsNot Nothing) AndAlso (bufferBmp.Width = w)) AndAlso (bufferBmp.Height = h)) Then
            doPartialDraw = True
            If (bufferBmp IsNot Nothing) Then
                bufferBmp.Dispose()
                GC.Collect()
            End If

            bufferBmp = New Bitmap(w, h, e.Graphics)
        End If

        ' Any dirty point among the graph's PointCount points triggers a full redraw of the
        ' buffer.
        If ((Not doPartialDraw) And (graph IsNot Nothing)) Then
            For i As Integer = 0 To graph.PointCount - 1
                If graph.Point(i).IsDirty Then
                    doPartialDraw = True
                End If
            Next
        End If

        If doPartialDraw Then
            Dim gr As Graphics = Graphics.FromImage(bufferBmp)
            gr.Clear(Color.White)

            Dim r As Rectangle = New Rectangle(0, 0, w, h)
            ' Draws the whole graph into the buffer in the current orientation; the returned
            ' layout is kept in displayInfo.
            displayInfo = Plot_Pareto.DrawGraphDirect(graph, gr, r, HorizontalGraph)

            gr.Dispose()
        End If

        ' Copies only the invalidated area from the buffer; source and destination rectangles
        ' match because the buffer has the control's size.
        e.Graphics.DrawImage(bufferBmp, e.ClipRectangle, e.ClipRectangle, GraphicsUnit.Pixel)
    End Sub

    ''' <summary>
    ''' Draws straight onto the target Graphics within bounds, bypassing the bitmap buffer, with the
    ''' same orientation setting.
    ''' </summary>
    Public Sub Print_Draw(g As Graphics, bounds As Rectangle) Implements TORDENEX_Printable.Print_Draw
        ' print version of OnPaint
        Dim gdi As Plot_Pareto.GraphDisplayInfo = Plot_Pareto.DrawGraphDirect(Me.GraphObject, g, bounds, HorizontalGraph)
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal pevent As PaintEventArgs)
        ' Don't paint background to save time since we paint same color every time
        ' and it's always fully covered by the graph's paint routine.
    End Sub


    ''' <summary>
    ''' Because ResizeRedraw is off, this invalidation triggers the repaint, and OnPaint then sees
    ''' the size mismatch and rebuilds.
    ''' </summary>
    Private Sub QUASATOR_GraphVisualization_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        Invalidate()
    End Sub


    Public Overrides Property ContextMenu As ContextMenu
        Get
            Return MyBase.ContextMenu
        End Get
        Set(value As ContextMenu)
            MyBase.ContextMenu = value
        End Set
    End Property


    ''' <summary>
    ''' Ancestor controls currently subscribed to, nearest parent first.
    ''' </summary>
    Private ReadOnly _parents As ArrayList = New ArrayList()

    Private Sub QUASATOR_GraphVisualization_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged

        ' Effective visibility: this control and every tracked ancestor must be visible; if any is
        ' hidden the buffer is freed, and OnPaint recreates it when shown again.
        Dim ic As Boolean = Visible
        For Each c As Control In _parents
            ic = ic And c.Visible
        Next

        If Not ic Then
            Dim garbageCollect As Boolean = False

            If (bufferBmp IsNot Nothing) Then
                bufferBmp.Dispose()
                bufferBmp = Nothing
                garbageCollect = True
            End If


            If (garbageCollect) Then
                GC.Collect()
            End If
        End If

    End Sub


    ''' <summary>
    ''' Runs for this control's and for any tracked ancestor's ParentChanged, so a move anywhere in
    ''' the chain rebuilds the list; old handlers are removed first so none is subscribed twice.
    ''' </summary>
    Private Sub QUASATOR_GraphVisualization_ParentChanged(sender As Object, e As EventArgs) Handles MyBase.ParentChanged

        Dim c As Control
        For Each c In _parents
            RemoveHandler c.ParentChanged, AddressOf QUASATOR_GraphVisualization_ParentChanged
            RemoveHandler c.VisibleChanged, AddressOf QUASATOR_GraphVisualization_VisibleChanged
        Next

        _parents.Clear()


        c = Parent
        While (c IsNot Nothing)
            AddHandler c.ParentChanged, AddressOf QUASATOR_GraphVisualization_ParentChanged
            AddHandler c.VisibleChanged, AddressOf QUASATOR_GraphVisualization_VisibleChanged

            _parents.Add(c)

            c = c.Parent
        End While

        ' Rechecks visibility against the new ancestor chain.
        QUASATOR_GraphVisualization_VisibleChanged(Me, EventArgs.Empty)
    End Sub


    Dim _revertControl As Control = Nothing
    Dim _placeholder As Label

    Private Sub QUASATOR_GraphVisualization_DoubleClick(sender As Object, e As EventArgs) Handles MyBase.DoubleClick
        ' A non-Nothing _revertControl means the control is already in the large window, so
        ' further double-clicks are ignored.
        If _revertControl Is Nothing Then
            _revertControl = Parent

            ' The label takes the control's place and keeps its geometry for SnapBackCallback to
            ' restore.
            _placeholder = New Label()
            _placeholder.Text = "(currently open in fullsize window)"
            _placeholder.TextAlign = ContentAlignment.TopCenter

            _placeholder.Size = Size
            _placeholder.Location = Location
            _placeholder.Anchor = Anchor
            _placeholder.Dock = Dock

            Parent.Controls.Add(_placeholder)

            Dim child As New QUASATOR_GVis_Fullscreen()
            child.Text = GraphObject(0)
            ' The window is 75% of the active form in each dimension, e.g. 1200x800 becomes
            ' 900x600.
            Dim sz As Size = Form.ActiveForm.Size
            sz.Width = CInt(sz.Width * 0.75)
            sz.Height = CInt(sz.Height * 0.75)
            child.Size = sz

            ' Fill makes the control occupy the whole window once handed over.
            Dock = DockStyle.Fill
            child.GraphVisualization = Me

            ' Closing the window returns the control through SnapBackCallback.
            AddHandler child.Closed, AddressOf SnapBackCallback
            child.Show()

        End If
    End Sub


    ''' <summary>
    ''' Adding the control back to the original parent takes it out of the large window; its
    ''' geometry is then restored from the placeholder in one layout pass.
    ''' </summary>
    Private Sub SnapBackCallback(sender As Object, e As EventArgs)
        If _revertControl IsNot Nothing Then
            _revertControl.Controls.Add(Me)
            _revertControl = Nothing
            If _placeholder IsNot Nothing Then
                SuspendLayout()

                Size = _placeholder.Size
                Location = _placeholder.Location
                Anchor = _placeholder.Anchor
                Dock = _placeholder.Dock

                ResumeLayout()

                _placeholder.Dispose()
                _placeholder = Nothing
            End If

        End If

    End Sub


    ''' <summary>
    ''' Each instance starts with its own spec from here, listing only GraphObject.
    ''' </summary>
    Public Shared Function DefaultFilterSpec() As TORDENEX_IFilteredProperties.FilterSpec
        Dim spec As New TORDENEX_IFilteredProperties.FilterSpec()
        spec.initiallyEmpty = True
        spec.properties_included = {"GraphObject"}
        Return spec
    End Function

    Private _filter As TORDENEX_IFilteredProperties.FilterSpec = DefaultFilterSpec()

    ''' <summary>
    ''' SetFilterSpec replaces the spec returned here.
    ''' </summary>
    Public Function GetFilterSpec() As TORDENEX_IFilteredProperties.FilterSpec Implements TORDENEX_IFilteredProperties.GetFilterSpec
        Return _filter
    End Function

    Public Sub SetFilterSpec(Value As TORDENEX_IFilteredProperties.FilterSpec)
        _filter = Value
    End Sub
End Class


''' <summary>
''' A marker position either indexes into a tire line's X values or holds a fixed value; writing
''' Index or Value switches between the two modes.
''' </summary>
<Serializable()>
Public Structure LineMarkerPoint

    Public indexed As Boolean
    Public i_index As Integer
    ' min or max
    Public d_value As Double
    Public name As String

    Public WriteOnly Property Index As Integer
        Set(value As Integer)
            indexed = True
            i_index = value
        End Set
    End Property

    Public ReadOnly Property Value(ByVal line As TireLine) As Double
        Get
            If indexed Then
                ' With a camber-angle X axis outside tire mode, lines with tireIndex 0 or 2 get
                ' the X value negated, e.g. an X value of 2.5 at i_index yields -2.5 for tireIndex
                ' 0 and 2.5 for tireIndex 1.
                If (line.Parent.XAxisType = QUASATOR_XAxisType.CamberAngle) And (Not Singletons.inTireMode) Then
                    If line.tireIndex = 0 Or line.tireIndex = 2 Then
                        Return -line.GetXIndex(i_index)
                    End If
                End If
                Return line.GetXIndex(i_index)
            Else
                Return d_value
            End If
        End Get
    End Property

    Public WriteOnly Property Value As Double
        Set(value As Double)
            indexed = False
            d_value = value
        End Set
    End Property

    ''' <summary>
    ''' Field order here must match ReadBinary; a Nothing name is written as an empty string, so it
    ''' reads back as empty rather than Nothing.
    ''' </summary>
    Public Sub WriteBinary(ByRef sw As IO.BinaryWriter)
        sw.Write(indexed)
        sw.Write(i_index)
        sw.Write(d_value)
        sw.Write(CStr(IIf(IsNothing(name), "", name)))
    End Sub

    ''' <summary>
    ''' Reads the fields in WriteBinary's order: Boolean, Int32, Double, then a length-prefixed
    ''' string.
    ''' </summary>
    Public Shared Function ReadBinary(ByRef sr As IO.BinaryReader) As LineMarkerPoint
        Dim lmp As LineMarkerPoint
        lmp.indexed = sr.ReadBoolean
        lmp.i_index = sr.ReadInt32
        lmp.d_value = sr.ReadDouble
        lmp.name = sr.ReadString
        Return lmp
    End Function
End Structure
