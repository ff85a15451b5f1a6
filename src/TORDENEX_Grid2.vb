' A Windows Forms control that arranges child slot panels in a row-major grid of columns and rows,
' where a rectangle of cells can be joined so one slot spans it. Slots live in a flat array
' reached through Calc_Index, which sends a joined cell to its root, while joins live in a jagged
' array keyed by cell coordinates. GenerateGrid rebuilds the child controls from these two arrays,
' and ResizeGrid sizes columns and rows with ConstrainedFit. Clicks and the grout context menu
' change a selection list that holds either slots or the grid itself, and each change is reported
' through SelectionChanged. Write and Read store and restore dimensions, joins and slots in a
' binary layout, and the PrintDocument handlers draw the same layout onto one page.
Imports System.ComponentModel
Imports System.Drawing.Printing

Partial Public Class TORDENEX_Grid2
    Implements ICustomTypeDescriptor
    Implements TORDENEX_IFilteredProperties

    ''' <summary>
    ''' These hooks are handed unchanged to each slot's Read and Write, so the grid's binary layout
    ''' can carry slot contents in a format the caller supplies.
    ''' </summary>
    Public Delegate Function CustomObjectReader(ByVal br As System.IO.BinaryReader, ByVal slot As TORDENEX_Grid2Slot) As Object
    Public Delegate Sub CustomObjectWriter(ByVal obj As Object, ByVal bw As System.IO.BinaryWriter)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' The parameterless constructor runs first, so the slots, the menu and the print document
        ' already exist before the grid is added to the designer container.
        MyClass.New()

        'Required For Windows.Forms Class Composition Designer support
        If container IsNot Nothing Then
            container.Add(Me)
        End If

    End Sub

    ''' <summary>
    ''' The field is declared WithEvents so the PrintPage handler below draws the grid whenever this
    ''' document prints. It is created in the constructor, so PrintDocument and PageSettings can be
    ''' used as soon as the grid exists.
    ''' </summary>
    Private WithEvents _pDocument As PrintDocument
    Public ReadOnly Property PrintDocument() As PrintDocument
        Get
            Return _pDocument
        End Get
    End Property

    Public Property PageSettings() As System.Drawing.Printing.PageSettings
        Get
            Return _pDocument.DefaultPageSettings
        End Get
        Set(ByVal Value As System.Drawing.Printing.PageSettings)
            _pDocument.DefaultPageSettings = Value
        End Set
    End Property

    ''' <summary>
    ''' SlotCleared and SlotSet re-raise each slot's ContentsCleared and ContentsSet, which the
    ''' Slots indexer wires up when it creates a slot. SelectionChanged carries the array built by
    ''' RaiseSelectionChanged.
    ''' </summary>
    Public Event SlotCleared(ByVal sender As TORDENEX_Grid2Slot, ByVal oldContents As Control)
    Public Event SlotSet(ByVal sender As TORDENEX_Grid2Slot, ByVal contents As Control)
    Public Event SelectionClicked(ByVal sender As Object)
    Public Event SelectionChanged(ByVal sender As Object, ByVal selection() As Object)

    Public Sub New()
        InitializeComponent()
        ' The selection list and the grout menu must exist before GenerateGrid. The menu's setter
        ' adds the Join and Unjoin items, and GenerateGrid creates the default 2 x 2 slots through
        ' the Slots indexer and lays them out.
        selection = New ArrayList
        GroutMenu = New System.Windows.Forms.ContextMenu
        Me.AutoScroll = True
        GenerateGrid()
        _pDocument = New System.Drawing.Printing.PrintDocument
        _pDocument.DefaultPageSettings = New System.Drawing.Printing.PageSettings
        Me.SetStyle(ControlStyles.Selectable, True)
    End Sub

    ''' <summary>
    ''' Turns the selection list into the event payload. A selected slot contributes its Contents
    ''' and is skipped when empty, while the grid itself is passed as is. For example, the selection
    ''' {slot holding a chart, empty slot, grid} yields {chart, grid}.
    ''' </summary>
    Public Sub RaiseSelectionChanged()
        Dim s_sel(selection.Count - 1) As Object
        Dim idx As Integer = 0
        For idx1 As Integer = 0 To selection.Count - 1
            If TypeOf selection(idx1) Is TORDENEX_Grid2Slot Then
                If CType(selection(idx1), TORDENEX_Grid2Slot).Contents IsNot Nothing Then
                    s_sel(idx) = CType(selection(idx1), TORDENEX_Grid2Slot).Contents
                    idx += 1
                End If
            Else
                s_sel(idx) = selection(idx1)
                idx += 1
            End If
        Next
        ' The array is trimmed to the entries actually filled. When none qualify, idx is 0 and the
        ' result is an empty array, so handlers never receive Nothing.
        ReDim Preserve s_sel(idx - 1)
        RaiseEvent SelectionChanged(Me, s_sel)
    End Sub

    Private _groutMenu As ContextMenu
    Property GroutMenu() As ContextMenu
        Get
            Return _groutMenu
        End Get
        Set(ByVal Value As ContextMenu)
            ' A Nothing value is ignored. Each accepted menu gets new Join Cells and Unjoin Cells
            ' items, and the fields keep the latest ones, which WndProc shows or hides.
            If Value Is Nothing Then Exit Property
            _groutMenu = Value
            _joinCells = New MenuItem("Join Cells", New System.EventHandler(AddressOf JoinCellsHandler))
            _unjoinCells = New MenuItem("Unjoin Cells", New System.EventHandler(AddressOf UnjoinCellsHandler))
            _groutMenu.MenuItems.Add(_joinCells)
            _groutMenu.MenuItems.Add(_unjoinCells)
        End Set
    End Property

    Dim _defaultMin As New Size(0, 0)
    Property DefaultMinSize() As Size
        Get
            Return _defaultMin
        End Get
        Set(ByVal Value As Size)
            ' ResizeGrid uses this value for every slot whose MinSize dimension is zero, so
            ' changing it reruns layout at once.
            _defaultMin = Value
            ResizeGrid()
        End Set
    End Property

    ''' <summary>
    ''' These are the grid's row-major dimensions. Assigning the fields directly skips the
    ''' unjoining, slot reordering and regeneration that the GridDimensions setter performs.
    ''' </summary>
    Public _columns As Integer = 2
    Public _rows As Integer = 2
    Property GridDimensions() As Size
        Get
            Dim grid As New Size(_columns, _rows)
            Return grid
        End Get
        Set(ByVal Value As Size)
            ' Joins reaching past the new dimensions are undone, as layout would index past them.
            For x As Integer = 0 To _columns - 1
                For y As Integer = 0 To _rows - 1
                    Dim J As TORDENEX_Grid2Joint = Joint(x, y)
                    If J IsNot Nothing AndAlso (J.rootx + J.width >= Value.Width OrElse J.rooty + J.height >= Value.Height) Then UnjoinCell(x, y)
                Next
            Next
            ' Only a column change reorders slots, because the flat array is row-major and extra
            ' rows simply take later indices. Joins are keyed by cell coordinates, so they stay in
            ' place while AdjustColumns moves slots.
            If _columns <> Value.Width Then AdjustColumns(Value.Width)
            _columns = Value.Width
            _rows = Value.Height
            GenerateGrid()
        End Set
    End Property

    Dim _grout As Integer = 10
    ''' <summary>
    ''' Gap in pixels between slots and around the outer edge on screen. Setting it reruns layout.
    ''' </summary>
    Property Grout() As Integer
        Get
            Return _grout
        End Get
        Set(ByVal v As Integer)
            _grout = v
            ResizeGrid()
        End Set
    End Property

    Dim _printGrout As Integer = 2
    ''' <summary>
    ''' Gap between cells on the printed page only, with no outer margin. It has no effect on
    ''' screen, so setting it does not rerun ResizeGrid.
    ''' </summary>
    Property PrintGrout() As Integer
        Get
            Return _printGrout
        End Get
        Set(ByVal Value As Integer)
            _printGrout = Value
        End Set
    End Property

    Dim _locked As Boolean
    Property Locked() As Boolean
        Get
            Return _locked
        End Get
        Set(ByVal Value As Boolean)
            _locked = Value
        End Set
    End Property

    ''' <summary>
    ''' True only while the grid itself, rather than a slot, is in the selection. OnPaintBackground
    ''' then draws a sunken border.
    ''' </summary>
    Dim _selected As Boolean = False
    Dim _selectable As Boolean = True
    Property Selectable() As Boolean
        Get
            Return _selectable
        End Get
        Set(ByVal Value As Boolean)
            _selectable = Value
            ' Turning selection off also empties the current selection, and ClearSelection raises
            ' SelectionChanged.
            If Value = False Then ClearSelection()
        End Set
    End Property


    ''' <summary>
    ''' Reorders the flat slot array for a new column count. Growing takes the extra cells from
    ''' slots past rows * columns, which the indexer creates if absent, and keeps any left over at
    ''' the end: going from 2 x 2 to 3 columns gives order {0, 1, 4, 2, 3, 5}. Shrinking moves the
    ''' removed columns' slots to the end: going from 3 columns to 2 over 2 rows gives
    ''' {0, 1, 3, 4, 2, 5}.
    ''' </summary>
    Private Sub AdjustColumns(ByVal newColumns As Integer)
        ' Without a slot array there is nothing to reorder. GenerateGrid later creates the slots
        ' in the new layout through the indexer.
        If _slots Is Nothing Then Exit Sub
        If newColumns > _columns Then
            Dim newSlots As New ArrayList
            Dim lostSlots As New ArrayList
            Dim OldIdx As Integer = 0
            ' Slots at index rows * columns and beyond are not on screen, for example slots parked
            ' there when columns were removed earlier. Growing reuses them in order before the
            ' indexer has to create new ones.
            Dim lostIdx As Integer = _rows * _columns
            For y As Integer = 0 To _rows - 1
                For x As Integer = 0 To newColumns - 1
                    If x < _columns Then
                        newSlots.Add(Me.Slots(OldIdx))
                        OldIdx += 1
                    Else
                        newSlots.Add(Me.Slots(lostIdx))
                        lostIdx += 1
                    End If
                Next
            Next
            ' The Me.Slots calls above may have grown _slots, so its length is read here. Only the
            ' slots past the last one used are carried over to the end.
            For i As Integer = lostIdx To _slots.Length - 1
                lostSlots.Add(_slots(i))
            Next
            newSlots.AddRange(lostSlots)
            _slots = CType(newSlots.ToArray(GetType(TORDENEX_Grid2Slot)), TORDENEX_Grid2Slot())
        Else
            Dim newSlots As New ArrayList
            Dim lostSlots As New ArrayList
            Dim OldIdx As Integer = 0
            For y As Integer = 0 To _rows - 1
                For x As Integer = 0 To _columns - 1
                    If x < newColumns Then
                        newSlots.Add(Me.Slots(OldIdx))
                    Else
                        lostSlots.Add(Me.Slots(OldIdx))
                    End If
                    OldIdx += 1
                Next
            Next
            newSlots.AddRange(lostSlots)
            _slots = CType(newSlots.ToArray(GetType(TORDENEX_Grid2Slot)), TORDENEX_Grid2Slot())
        End If
    End Sub

    ''' <summary>
    ''' Flat row-major slot array. It can hold more entries than rows * columns and keeps slots from
    ''' removed columns at the end. Each cell of a join resolves to its root cell's slot, so the
    ''' join's other slots stay in the array but are not shown.
    ''' </summary>
    Dim _slots() As TORDENEX_Grid2Slot

    ''' <summary>
    ''' Jagged array indexed [x][y]. Every cell covered by a join points to one shared joint object,
    ''' and a Nothing or out-of-range entry means the cell is not joined.
    ''' </summary>
    Dim _joints()() As TORDENEX_Grid2Joint 'id's the origin of a join...
    ''' <summary>
    ''' rootx and rooty give the top-left cell of a join. width and height count the columns and
    ''' rows beyond the root, so a block two columns wide and three rows high has width 1 and height
    ''' 2.
    ''' </summary>
    Private Class TORDENEX_Grid2Joint
        Public rootx, rooty, width, height As Integer
        Public Sub New()
        End Sub
    End Class
    ''' <summary>
    ''' Reads past either array bound return Nothing instead of throwing, so any coordinate can be
    ''' tested. Writes grow the outer array to x + 1 and that column's array to y + 1, keeping
    ''' existing entries.
    ''' </summary>
    Private Property Joint(ByVal x As Integer, ByVal y As Integer) As TORDENEX_Grid2Joint
        Get
            If _joints Is Nothing Then Return Nothing
            If _joints.Length <= x Then Return Nothing
            If _joints(x) Is Nothing Then Return Nothing
            If _joints(x).Length <= y Then Return Nothing
            Return _joints(x)(y)
        End Get
        Set(ByVal Value As TORDENEX_Grid2Joint)
            If _joints Is Nothing Then ReDim _joints(x)
            If _joints.Length <= x Then ReDim Preserve _joints(x)
            If _joints(x) Is Nothing OrElse _joints(x).Length <= y Then ReDim Preserve _joints(x)(y)
            _joints(x)(y) = Value
        End Set
    End Property


    ''' <summary>
    ''' Lays out the slots on screen in three steps. It finds each column's and row's minimum from
    ''' the slots in it, spreads the client area over them with ConstrainedFit, and then positions
    ''' each slot from the top-left. Positions follow the scroll position, and joined slots stretch
    ''' over their span.
    ''' </summary>
    Public Sub ResizeGrid()
        If _columns <= 0 Or _rows <= 0 Then Exit Sub 'sanity check...

        Dim counter As Integer = 0
        If _slots Is Nothing Then Exit Sub
        ' Layout needs a slot for every cell. GenerateGrid creates them before it calls this
        ' method.
        If _slots.Length < _columns * _rows Then Exit Sub

        'populate column widths and row heights arrays...
        Dim min_col_widths(_columns - 1) As Integer
        Dim min_row_heights(_rows - 1) As Integer
        Dim fit_to_x(_columns - 1) As Boolean
        Dim fit_to_y(_rows - 1) As Boolean
        For y As Integer = 0 To _rows - 1
            For x As Integer = 0 To _columns - 1
                ' Calc_Index sends every cell of a join to its root slot, so all cells of the join
                ' read the same MinSize.
                Dim slot As TORDENEX_Grid2Slot = Slots(Calc_Index(x, y))
                Dim width As Integer = slot.MinSize.Width + slot.DockPadding.Left + slot.DockPadding.Right
                Dim height As Integer = slot.MinSize.Height + slot.DockPadding.Top + slot.DockPadding.Bottom
                Dim J As TORDENEX_Grid2Joint = Joint(x, y)
                If J IsNot Nothing Then
                    ' A joined slot's minimum is shared across its span after the inner grout is
                    ' removed. MinSize width 210 over two columns with grout 10 gives (210 - 10) /
                    ' 2 = 100 per column. The division is floating point, and the result is
                    ' rounded back to Integer.
                    width = (width - _grout * J.width) / (J.width + 1)
                    height = (height - _grout * J.height) / (J.height + 1)
                End If
                ' A zero minimum means the slot has none of its own. The grid default plus padding
                ' applies instead and replaces any shared-out value.
                If slot.MinSize.Width = 0 Then width = _defaultMin.Width + slot.DockPadding.Left + slot.DockPadding.Right
                If slot.MinSize.Height = 0 Then height = _defaultMin.Height + slot.DockPadding.Top + slot.DockPadding.Bottom

                ' Each column and row takes the largest minimum among its cells, and its fit flag
                ' comes from the slot that set that maximum. On a tie the earlier slot's flag
                ' stays, because the comparison is strict.
                If (min_col_widths(x) < width) Then
                    min_col_widths(x) = width
                    fit_to_x(x) = slot.FitToX
                End If
                If (min_row_heights(y) < height) Then
                    min_row_heights(y) = height
                    fit_to_y(y) = slot.FitToY
                End If
            Next
        Next

        'try to achieve an ideal fit...
        ConstrainedFit(min_col_widths, fit_to_x, Me.ClientRectangle.Width - _grout * (_columns + 1))
        ' The available space excludes grout on both outer edges and between cells, count + 1 gaps
        ' in all. For example, a 500-pixel client with 2 columns and grout 10 leaves 470 for the
        ' columns.
        ConstrainedFit(min_row_heights, fit_to_y, Me.ClientRectangle.Height - _grout * (_rows + 1))
        'resize all slots accordingly...
        Dim x_coor As Integer
        Dim y_coor As Integer

        counter = 0
        ' AutoScrollPosition is zero or negative, so starting from it moves every slot with the
        ' scrolled view.
        y_coor = _grout + Me.AutoScrollPosition.Y
        For y As Integer = 0 To _rows - 1
            x_coor = _grout + Me.AutoScrollPosition.X
            For x As Integer = 0 To _columns - 1
                Dim slot As TORDENEX_Grid2Slot = Slots(Calc_Index(x, y))
                Dim j As TORDENEX_Grid2Joint = Joint(x, y)
                If j Is Nothing Then
                    slot.Location = New Point(x_coor, y_coor)
                    slot.Size = New Size(min_col_widths(x), min_row_heights(y))
                Else
                    ' Only the root cell places and sizes a joined slot, and the join's other
                    ' cells are skipped. x_coor still advances past their columns, so later cells
                    ' line up.
                    If j.rootx = x And j.rooty = y Then
                        slot.Location = New Point(x_coor, y_coor)
                        ' The span size is the sum of the covered columns or rows plus the grout
                        ' between them. Two 100-pixel columns with grout 10 give 210, which
                        ' matches the share computed above.
                        Dim allocated_width As Integer = _grout * j.width
                        For idx As Integer = 0 To j.width
                            allocated_width += min_col_widths(x + idx)
                        Next
                        Dim allocated_height As Integer = _grout * j.height
                        For idx As Integer = 0 To j.height
                            allocated_height += min_row_heights(y + idx)
                        Next
                        slot.Size = New Size(allocated_width, allocated_height)
                    End If
                End If
                counter += 1
                x_coor += _grout + min_col_widths(x)
            Next
            y_coor += _grout + min_row_heights(y)
        Next

    End Sub


    ''' <summary>
    ''' Spreads size over the entries of min, in place. Entries flagged fit keep their minimum and
    ''' use up their share first, and zero entries are flexible. The other entries are tested from
    ''' largest to smallest: one above the equal share of what remains keeps its minimum and uses it
    ''' up, otherwise it turns flexible. Finally the remainder is split equally, and every non-fit
    ''' entry below that share is raised to it.
    ''' </summary>
    Private Sub ConstrainedFit(ByRef min() As Integer, ByVal fit() As Boolean, ByVal size As Integer)
        Dim sizeList As New ArrayList
        ' Worked example with {100, 0, 300}, no fit flags and size 600. 300 is above 600 / 3, so
        ' it keeps its size and leaves 300. 100 is under 300 / 2, so it turns flexible. The result
        ' is {150, 150, 300}.
        Dim zeroSizeCount As Integer = 0
        For i As Integer = 0 To min.Length - 1
            If min(i) = 0 Then
                zeroSizeCount += 1
            Else
                If fit(i) Then
                    size -= min(i)
                Else
                    sizeList.Add(min(i))
                End If
            End If
        Next
        sizeList.Sort()

        While sizeList.Count > 0
            Dim idx As Integer = sizeList.Count - 1
            ' The share uses floating-point division, so fractions affect the test. The sort above
            ' makes this walk start from the largest entry.
            If size / (zeroSizeCount + sizeList.Count) < CType(sizeList(idx), Integer) Then
                size -= CType(sizeList(idx), Integer)
            Else
                zeroSizeCount += 1
            End If
            sizeList.RemoveAt(sizeList.Count - 1)
        End While


        If zeroSizeCount > 0 Then

            ' Integer division drops the remainder, so the laid-out total can fall a few pixels
            ' short of size. When size is zero or negative, no entry grows and zero entries stay
            ' zero.
            size \= zeroSizeCount

            For i As Integer = 0 To min.Length - 1
                If min(i) < size And Not fit(i) Then
                    min(i) = size
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds the child controls from scratch, with one slot per cell looked up through
    ''' Calc_Index, then runs layout. A join therefore adds only its root slot, and slots parked
    ''' past rows * columns are left out of Controls.
    ''' </summary>
    Public Sub GenerateGrid()
        If _columns <= 0 Or _rows <= 0 Then Exit Sub
        Me.Controls.Clear()

        Dim counter As Integer = 0
        For y As Integer = 0 To _rows - 1
            For x As Integer = 0 To _columns - 1
                Dim add As TORDENEX_Grid2Slot
                ' Reaching a cell through the indexer creates its slot on first use, which is how
                ' a new or enlarged grid gets its slots.
                add = MyClass.Slots(Calc_Index(x, y))
                Me.Controls.Add(add)
                counter += 1
            Next
        Next
        Me.ResizeGrid()

    End Sub

    ''' <summary>
    ''' The index is row-major, y * columns + x, after first moving to the join's root. With 3
    ''' columns, cell (2, 1) inside a join rooted at (1, 0) maps to 1 rather than 5.
    ''' </summary>
    Private Function Calc_Index(ByVal x As Integer, ByVal y As Integer) As Integer
        Dim J As TORDENEX_Grid2Joint = Joint(x, y)
        If J IsNot Nothing Then
            x = J.rootx
            y = J.rooty
        End If
        Return y * _columns + x
    End Function

    Public ReadOnly Property slotLength() As Integer
        Get
            Return _slots.Length
        End Get
    End Property

    ''' <summary>
    ''' When index is past the end, this creates a slot on demand, grows the array to index + 1 and
    ''' wires the new slot's content events to this grid. Only the requested entry is filled, so any
    ''' entries skipped over stay Nothing.
    ''' </summary>
    Default Public ReadOnly Property Slots(ByVal index As Integer) As TORDENEX_Grid2Slot
        Get
            If _slots Is Nothing OrElse index >= _slots.Length Then
                Dim n As New TORDENEX_Grid2Slot
                AddHandler n.ContentsCleared, AddressOf Me.ContentsClearedHandler
                AddHandler n.ContentsSet, AddressOf Me.ContentsSetHandler
                ReDim Preserve _slots(index)
                _slots(index) = n
            End If
            Return _slots(index)
        End Get

    End Property


    ''' <summary>
    ''' Holds either selected slots or the grid itself alone. SelectGrid clears the list before
    ''' adding the grid, and TrySelect removes the grid before adding a slot, so the two never mix.
    ''' </summary>
    Private selection As ArrayList
    Private _lastClicked As TORDENEX_Grid2Slot
    Public Sub SelectGrid()
        If Me.Selectable Then
            Me.ClearSelection()
            selection.Add(Me)
            _selected = True
            Me.Invalidate()
            RaiseEvent SelectionClicked(Me)
            RaiseSelectionChanged()
        End If
    End Sub

    ''' <summary>
    ''' A plain click on an unselected slot replaces the selection, while Ctrl or Shift adds the
    ''' slot instead. Ctrl or Shift on an already selected slot removes it, and a plain click on it
    ''' leaves the selection unchanged. Whenever both the grid and the slot are selectable, both
    ''' events fire.
    ''' </summary>
    Public Sub TrySelect(ByVal child As TORDENEX_Grid2Slot, ByVal modifiers As Keys)
        If Me.Selectable And child.Selectable Then
            If selection.Contains(Me) Then
                selection.Remove(Me)
                _selected = False
                Me.Invalidate()
            End If

            If Not selection.Contains(child) Then
                If (modifiers And Keys.Control) = 0 And (modifiers And Keys.Shift) = 0 Then
                    Me.ClearSelection()
                End If

                Me.selection.Add(child)
                child.Selected = True
            Else
                If (modifiers And Keys.Shift) <> 0 Or (modifiers And Keys.Control) <> 0 Then
                    selection.Remove(child)
                    child.Selected = False
                End If
            End If
            RaiseEvent SelectionClicked(Me)
            RaiseSelectionChanged()
        End If
    End Sub

    ''' <summary>
    ''' Removes the first entry until none are left. Deselect removes a slot and clears its flag,
    ''' and the grid entry is dropped with its border repainted.
    ''' </summary>
    Public Sub ClearSelection()
        While selection.Count > 0
            If TypeOf selection(0) Is TORDENEX_Grid2Slot Then
                Me.Deselect(selection(0))
            ElseIf TypeOf selection(0) Is TORDENEX_Grid2 Then
                selection.RemoveAt(0)
                _selected = False
                Me.Invalidate()
            End If

        End While
        RaiseSelectionChanged()
    End Sub

    ''' <summary>
    ''' Clears the slot's Selected flag even when the slot is not in this grid's list. SwapSlot and
    ''' Replace rely on this for slots that come from other grids.
    ''' </summary>
    Public Sub Deselect(ByVal item As TORDENEX_Grid2Slot)
        If selection.Contains(item) Then selection.Remove(item)
        item.Selected = False
    End Sub


    ''' <summary>
    ''' Disposes the slot's child controls, then empties the collection and sets Contents to
    ''' Nothing.
    ''' </summary>
    Public Sub DeleteItem(ByVal item As TORDENEX_Grid2Slot)
        For Each c As Control In item.Controls
            c.Dispose()
        Next
        item.Controls.Clear()
        item.Contents = Nothing
    End Sub

    ''' <summary>
    ''' Empties every selected slot through DeleteItem. A selected grid entry is ignored, and the
    ''' selection list itself is left as it was.
    ''' </summary>
    Public Sub DeleteSelection(ByVal clickedItem As TORDENEX_Grid2Slot)
        For Each item As Object In selection
            If TypeOf item Is TORDENEX_Grid2Slot Then DeleteItem(item)
        Next
    End Sub

    ''' <summary>
    ''' Moves src into dst's place in this grid. Within one grid the two slots trade array
    ''' positions. Across grids, src takes dst's position here and the source grid puts dst where
    ''' src was through Replace. dst must belong to this grid, otherwise nothing happens.
    ''' </summary>
    Public Sub SwapSlot(ByVal src As TORDENEX_Grid2Slot, ByVal dst As TORDENEX_Grid2Slot)
        If dst.Parent Is Nothing OrElse Not dst.Parent Is Me Then
            Exit Sub
        End If
        Dim dstGrid As TORDENEX_Grid2 = CType(dst.Parent, TORDENEX_Grid2)
        Dim srcGrid As TORDENEX_Grid2 = CType(src.Parent, TORDENEX_Grid2)
        Dim dstSlot As Integer = Array.IndexOf(_slots, dst)
        If dstSlot < 0 Then Exit Sub
        ' Both are deselected before moving so neither keeps a selection entry in its grid.
        Me.Deselect(dst)
        srcGrid.Deselect(src)
        ' In the cross-grid case, dst is removed from this grid's controls before Replace
        ' reparents it into the source grid. GenerateGrid then re-adds src in its new cell.
        If srcGrid Is Me Then
            Dim srcSlot As Integer = Array.IndexOf(_slots, src)
            If srcSlot < 0 Then Exit Sub
            _slots(dstSlot) = src
            _slots(srcSlot) = dst
            src.Parent = Me
        Else
            _slots(dstSlot) = src
            Me.Controls.Remove(dst)
            srcGrid.Replace(src, dst)
        End If
        GenerateGrid()
    End Sub

    ''' <summary>
    ''' This cell lookup checks bounds and indexes the flat array directly, without Calc_Index. A
    ''' cell inside a join therefore returns the slot stored at its own index rather than the
    ''' root's, and the indexer may create that slot.
    ''' </summary>
    Public Function GetPanel(ByVal x As Integer, ByVal y As Integer) As TORDENEX_Grid2Slot
        If x < 0 Or x >= _columns Or y < 0 Or y >= _rows Then Return Nothing
        Return Slots(x + y * _columns)
    End Function

    ''' <summary>
    ''' Does nothing when a is not in this grid. Setting Parent moves withb out of any other
    ''' parent's controls, and the regeneration then places it in a's cell.
    ''' </summary>
    Public Sub Replace(ByVal a As TORDENEX_Grid2Slot, ByVal withb As TORDENEX_Grid2Slot)
        Dim i As Integer = Array.IndexOf(_slots, a)
        If i < 0 Then Exit Sub
        _slots(i) = withb
        Me.Controls.Remove(a)
        withb.Parent = Me
        Me.Deselect(withb)
        GenerateGrid()
    End Sub

    ' MENU
    Private _joinCells, _unjoinCells As MenuItem

#Region "Click Handlers"

    ''' <summary>
    ''' Handles WM_CONTEXTMENU before the base class does. WParam holds the window that was
    ''' right-clicked. For a child slot, the grid's ContextMenu is shown over that child. For the
    ''' grid itself, the grout menu appears with its join items shown to match the selection.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Select Case m.Msg
            Case &H7B ' WM_CONTEXTMENU
                If Not m.WParam.Equals(Me.Handle) Then
                    If Not Me.ContextMenu Is Nothing Then
                        For Each child As Control In Me.Controls
                            If m.WParam.Equals(child.Handle) Then
                                Me.ContextMenu.Show(child, child.PointToClient(MousePosition))
                                Exit For
                            End If
                        Next
                    End If
                    Return
                End If
                Dim anyJoined As Boolean = False
                If Me.selection.Count > 0 Then
                    ' A selected slot's flat index gives its cell, and that cell's joint tells
                    ' whether the slot lies in a join. For a join's root slot, the index is the
                    ' root cell.
                    For Each item As Control In Me.selection
                        If TypeOf item Is TORDENEX_Grid2Slot Then
                            Dim slotIdx As Integer = Array.IndexOf(_slots, item)
                            Dim row As Integer = slotIdx \ _columns
                            Dim col As Integer = slotIdx Mod _columns
                            Dim J As TORDENEX_Grid2Joint = Me.Joint(col, row)
                            If J IsNot Nothing Then anyJoined = True
                        End If
                    Next
                End If
                ' Join needs at least two selected entries, and Unjoin needs a selected slot
                ' inside a join. Both items stay hidden while Locked.
                Me._joinCells.Visible = Not Me.Locked And Me.selection.Count > 1
                Me._unjoinCells.Visible = Not Me.Locked And Me.selection.Count > 0 AndAlso TypeOf Me.selection(0) Is TORDENEX_Grid2Slot AndAlso anyJoined
                Me._groutMenu.Show(Me, Me.PointToClient(MousePosition))
                Return
        End Select
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' A left click on the bare grid, between slots, selects the grid itself.
    ''' </summary>
    Private Sub TORDENEX_Grid2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = MouseButtons.Left Then
            SelectGrid()
        End If
    End Sub

    ''' <summary>
    ''' Joins the bounding box of every selected slot's cell, widened to cover any join a selected
    ''' slot already belongs to. Those existing joins are dissolved first. For example, selecting
    ''' (0, 0) and (1, 1) joins a 2 x 2 block rooted at (0, 0).
    ''' </summary>
    Private Sub JoinCellsHandler(ByVal sender As Object, ByVal e As EventArgs)
        Dim xmin As Integer = _columns
        Dim xmax As Integer = -1
        Dim ymin As Integer = _rows
        Dim ymax As Integer = -1

        For Each slot As TORDENEX_Grid2Slot In selection
            Dim idx As Integer = Array.IndexOf(_slots, slot)
            Dim y As Integer = idx \ _columns
            Dim x As Integer = idx Mod _columns
            xmin = Math.Min(x, xmin)
            xmax = Math.Max(x, xmax)
            ymin = Math.Min(y, ymin)
            ymax = Math.Max(y, ymax)

            Dim J As TORDENEX_Grid2Joint = Joint(x, y)
            If J IsNot Nothing Then
                xmin = Math.Min(J.rootx, xmin)
                xmax = Math.Max(J.rootx + J.width, xmax)
                ymin = Math.Min(J.rooty, ymin)
                ymax = Math.Max(J.rooty + J.height, ymax)
                UnjoinCell(x, y)
            End If

        Next
        ' The selection is emptied before joining, so no selected slot is left hidden behind the
        ' new join.
        ClearSelection()
        JoinCells(xmin, ymin, xmax, ymax)

    End Sub

    ''' <summary>
    ''' Joins a rectangle given any two opposite corners. A single cell is not a join and returns at
    ''' once. Otherwise every covered cell points to one new joint whose width and height are one
    ''' less than the span.
    ''' </summary>
    Public Sub JoinCells(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        Dim xmin As Integer = Math.Min(x1, x2)
        Dim xmax As Integer = Math.Max(x1, x2)
        Dim ymin As Integer = Math.Min(y1, y2)
        Dim ymax As Integer = Math.Max(y1, y2)
        If xmax - xmin + (ymax - ymin) = 0 Then Exit Sub

        Dim J As New TORDENEX_Grid2Joint()
        J.rootx = xmin
        J.rooty = ymin
        J.width = xmax - xmin
        J.height = ymax - ymin
        For y As Integer = ymin To ymax
            For x As Integer = xmin To xmax
                Joint(x, y) = J
            Next
        Next
        GenerateGrid()
    End Sub

    ''' <summary>
    ''' Clears the whole join that contains the cell, not just that cell. The joint arrays keep
    ''' their size and hold Nothing entries.
    ''' </summary>
    Private Sub UnjoinCell(ByVal x As Integer, ByVal y As Integer)
        Dim J As TORDENEX_Grid2Joint = Joint(x, y)
        If J IsNot Nothing Then
            For j1 As Integer = J.rooty To J.rooty + J.height
                For i As Integer = J.rootx To J.rootx + J.width
                    Joint(i, j1) = Nothing
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Dissolves every join that a selected slot belongs to, then rebuilds the controls so the
    ''' slots that were hidden by those joins are added back.
    ''' </summary>
    Private Sub UnjoinCellsHandler(ByVal sender As Object, ByVal e As EventArgs)
        For Each slot As TORDENEX_Grid2Slot In selection
            Dim idx As Integer = Array.IndexOf(_slots, slot)
            Dim y As Integer = idx \ _columns
            Dim x As Integer = idx Mod _columns
            UnjoinCell(x, y)
        Next
        GenerateGrid()
    End Sub

#End Region

#Region "customControlDescriptor"
    ' implements ICustomTypeDescriptor...
    Public Function GetAttributes() As AttributeCollection Implements ICustomTypeDescriptor.GetAttributes
        ' Passing True skips this instance's custom descriptor, so these delegating calls do not
        ' come back into the methods here.
        Return TypeDescriptor.GetAttributes(Me, True)
    End Function
    Function GetClassName() As String Implements ICustomTypeDescriptor.GetClassName
        Return TypeDescriptor.GetClassName(Me, True)
    End Function
    Function GetComponentName() As String Implements ICustomTypeDescriptor.GetComponentName
        Return TypeDescriptor.GetComponentName(Me, True)
    End Function
    Function GetConverter() As TypeConverter Implements ICustomTypeDescriptor.GetConverter
        Return TypeDescriptor.GetConverter(Me, True)
    End Function
    Function GetDefaultEvent() As EventDescriptor Implements ICustomTypeDescriptor.GetDefaultEvent
        Return TypeDescriptor.GetDefaultEvent(Me, True)
    End Function
    Function GetDefaultProperty() As PropertyDescriptor Implements ICustomTypeDescriptor.GetDefaultProperty
        Return TypeDescriptor.GetDefaultProperty(Me, True)
    End Function
    Function GetEditor(ByVal editorBaseType As System.Type) As Object Implements ICustomTypeDescriptor.GetEditor
        Return TypeDescriptor.GetEditor(Me, editorBaseType, True)
    End Function
    Function GetEvents() As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
        Return TypeDescriptor.GetEvents(Me, True)
    End Function
    Function GetEvents(ByVal attributes() As Attribute) As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
        Return TypeDescriptor.GetEvents(Me, attributes, True)
    End Function
    Public Overloads Function GetProperties() As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
        Return GetProperties(Nothing)
    End Function
    Public Overloads Function GetProperties(ByVal attributes() As Attribute) As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
        ' The designer sees every property. At run time only browsable, non-design-time properties
        ' in the Misc category are listed, which is where properties without a Category attribute
        ' fall. The attributes filter is not applied at run time.
        If Me.DesignMode Then
            Return TypeDescriptor.GetProperties(Me, attributes, True)
        End If

        Dim mergedProperties As New PropertyDescriptorCollection(Nothing)
        ' Descriptors are read by type, so this instance's GetProperties is not consulted again.
        Dim ownerProperties As PropertyDescriptorCollection = TypeDescriptor.GetProperties(Me.GetType)

        For Each prop As PropertyDescriptor In ownerProperties
            If Not prop.DesignTimeOnly And prop.IsBrowsable Then
                If prop.Category.Equals("Misc") Then
                    mergedProperties.Add(prop)
                End If
            End If
        Next
        Return mergedProperties
    End Function
    Public Function GetPropertyOwner(ByVal pd As PropertyDescriptor) As Object Implements ICustomTypeDescriptor.GetPropertyOwner
        Return Me
    End Function
    Private Sub TORDENEX_Grid2_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
        ' Only a change to the grid's own bounds reruns layout. Mono raises it with no affected control.
        If (e.AffectedControl Is Me OrElse e.AffectedControl Is Nothing) AndAlso e.AffectedProperty = "Bounds" Then
            Me.ResizeGrid()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The binary layout is: columns, rows, grout, default minimum width and height, then the joint
    ''' table column by column, then the slots. Each joint cell is written as -1 when empty, or as
    ''' an index into the joints in first-seen order. The first appearance of a joint is followed by
    ''' its rootx, rooty, width and height. A two-cell join across (0, 0) and (1, 0) writes 0, 0, 0,
    ''' 1, 0 for the first cell and just 0 for the second.
    ''' </summary>
    Public Sub Write(ByVal bw As System.IO.BinaryWriter, ByVal f_writer As CustomObjectWriter)
        bw.Write(_columns)
        bw.Write(_rows)
        bw.Write(_grout)
        bw.Write(_defaultMin.Width)
        bw.Write(_defaultMin.Height)
        If _joints Is Nothing Then
            bw.Write(CInt(0))
        Else
            bw.Write(CInt(_joints.Length))
            Dim jlist As New ArrayList
            For i As Integer = 0 To _joints.Length - 1
                If _joints(i) Is Nothing Then
                    bw.Write(CInt(0))
                Else
                    bw.Write(CInt(_joints(i).Length))
                    For j As Integer = 0 To _joints(i).Length - 1
                        If _joints(i)(j) Is Nothing Then
                            bw.Write(CInt(-1))
                        Else
                            Dim curJoint As TORDENEX_Grid2Joint = _joints(i)(j)
                            If Not jlist.Contains(curJoint) Then
                                jlist.Add(curJoint)
                                bw.Write(jlist.IndexOf(curJoint))
                                bw.Write(CInt(curJoint.rootx))
                                bw.Write(CInt(curJoint.rooty))
                                bw.Write(CInt(curJoint.width))
                                bw.Write(CInt(curJoint.height))
                            Else
                                bw.Write(jlist.IndexOf(curJoint))
                            End If
                        End If
                    Next
                End If
            Next
        End If
        ' Slots
        bw.Write(CInt(_slots.Length))
        ' Every slot is written with its index before its own data, including slots parked past
        ' rows * columns.
        For i As Integer = 0 To _slots.Length - 1
            bw.Write(CInt(i))
            _slots(i).Write(bw, f_writer)
        Next

    End Sub


    Public Shared Function Read_Shared(ByVal br As System.IO.BinaryReader, ByVal f_reader As CustomObjectReader) As TORDENEX_Grid2
        Dim p As New TORDENEX_Grid2
        p.Read(br, f_reader)
        Return p
    End Function

    ''' <summary>
    ''' Reverses Write field for field. Setting GridDimensions, Grout and DefaultMinSize first runs
    ''' their setters on the current slots. The joint table is then replaced wholesale, and the
    ''' slots are rebuilt from the stream.
    ''' </summary>
    Public Sub Read(ByVal br As System.IO.BinaryReader, ByVal f_reader As CustomObjectReader)
        Dim newColumns As Integer = br.ReadInt32
        Dim newRows As Integer = br.ReadInt32
        ' Before anything is allocated, the stream must still hold at least 4 bytes per cell. The
        ' product is taken as Long, so large counts cannot overflow.
        If newColumns > 0 AndAlso newRows > 0 Then CheckCount(br, CLng(newColumns) * CLng(newRows), 4)
        GridDimensions = New System.Drawing.Size(newColumns, newRows)
        Grout = br.ReadInt32
        DefaultMinSize = New System.Drawing.Size(br.ReadInt32, br.ReadInt32)

        Dim jlist As New ArrayList
        Dim jointCols As Integer = br.ReadInt32
        CheckCount(br, jointCols, 4)
        ' A zero count gives an empty table, which behaves the same as having no joins.
        ReDim _joints(jointCols - 1)
        For i As Integer = 0 To jointCols - 1
            Dim jointRows As Integer = br.ReadInt32
            CheckCount(br, jointRows, 4)
            ReDim _joints(i)(jointRows - 1)
            For j As Integer = 0 To jointRows - 1
                Dim jointIdx As Integer = br.ReadInt32
                If jointIdx = -1 Then
                    _joints(i)(j) = Nothing
                Else
                    ' A known index reuses the joint already read, which restores the sharing
                    ' among cells. Any other index reads a new joint from the stream and appends
                    ' it.
                    If jointIdx < jlist.Count Then
                        _joints(i)(j) = CType(jlist(jointIdx), TORDENEX_Grid2Joint)
                    Else
                        Dim curJoint As New TORDENEX_Grid2Joint
                        curJoint.rootx = br.ReadInt32
                        curJoint.rooty = br.ReadInt32
                        curJoint.width = br.ReadInt32
                        curJoint.height = br.ReadInt32
                        _joints(i)(j) = curJoint
                        jlist.Add(curJoint)
                    End If
                End If
            Next
        Next

        ' Slots
        Dim slotCount As Integer = br.ReadInt32
        CheckCount(br, slotCount, 4)
        ' Resetting makes Slots(i) create fresh slots with event handlers before each one reads
        ' its data. The selection is cleared first, as it would hold the discarded slots.
        ClearSelection()
        _slots = Nothing
        For i As Integer = 0 To slotCount - 1
            ' The stored slot index is read and discarded, so slots are filled in stream order.
            br.ReadInt32()
            Me.Slots(i).Read(br, f_reader)
        Next

        ' Rebuilds the controls for the loaded layout and reports the now cleared selection to
        ' listeners.
        GenerateGrid()
        ResizeGrid()
        RaiseEvent SelectionClicked(Me)
        RaiseSelectionChanged()

    End Sub

    ''' <summary>
    ''' Rejects a negative count. On a seekable stream it also rejects a count that needs more bytes
    ''' than remain, for example 1000 items at 4 bytes need 4000. Non-seekable streams get only the
    ''' sign check.
    ''' </summary>
    Private Shared Sub CheckCount(ByVal br As System.IO.BinaryReader, ByVal count As Long, ByVal bytesPerItem As Integer)
        If count < 0 Then Throw New System.IO.InvalidDataException("Layout data is invalid.")
        Dim s As System.IO.Stream = br.BaseStream
        If s.CanSeek AndAlso count * bytesPerItem > s.Length - s.Position Then
            Throw New System.IO.InvalidDataException("Layout data is invalid.")
        End If
    End Sub


    ''' <summary>
    ''' Positions within Singletons.SPA_gVisIDs that shift printed graphs. Graphs at positions in
    ''' the first array move down 62 and widen their column by 26, and those in the second array
    ''' move down 8.
    ''' </summary>
    Private Shared SPA_GraphIdx1 As Integer() = {0, 2, 4, 6}
    Private Shared SPA_GraphIdx2 As Integer() = {1, 3, 5, 7}
    Private Sub _pDocument_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles _pDocument.BeginPrint

    End Sub

    ''' <summary>
    ''' Prints the whole grid on one page. Column widths and row heights come only from slots marked
    ''' FitToX or FitToY, scaled by 100 / 96. Other columns and rows start at zero and share the
    ''' remaining margin space through ConstrainedFit. Cells are then drawn row by row with
    ''' Print_Draw.
    ''' </summary>
    Private Sub _pDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles _pDocument.PrintPage
        Dim col_widths(_columns - 1) As Integer          'widths when printed (width * 100 / 96)
        Dim row_heights(_rows - 1) As Integer            'hights of columns and rows based on the size of the the largest elt in it.
        Dim fit_to_x(_columns - 1) As Boolean            'true if any slot in the column forces perfit fit
        Dim fit_to_y(_rows - 1) As Boolean               'true if any slot in the row forces perfit fit

        Try
            ' printevent carries the adjusted margins to the header and footer and to the layout.
            ' The branches below replace it for particular content names in slot 0.
            Dim rect As Rectangle = New Rectangle(e.MarginBounds.X - 6, e.MarginBounds.Y - 8, e.MarginBounds.Width + 6, e.MarginBounds.Height)
            Dim printevent As PrintPageEventArgs = New PrintPageEventArgs(e.Graphics, rect, e.PageBounds, e.PageSettings)
            'for lateral opt print summary: print header/footer and customize margins
            If Me.Slots(0).Contents?.Name = "LateralOpt_SummaryPanel" Then
                rect = New Rectangle(e.MarginBounds.X - 6, e.MarginBounds.Y - 20, e.MarginBounds.Width + 6, e.MarginBounds.Height - 20)
                printevent = New PrintPageEventArgs(e.Graphics, rect, e.PageBounds, e.PageSettings)
                QUASATOR_Printing.PrintHeaderFooter(printevent, True, False)
                ' Adding header and footer for Gains Page.
            ElseIf Me.Slots(0).Contents?.Name = "Gains_SummaryPage" Then
                rect = New Rectangle(e.MarginBounds.X - 85, e.MarginBounds.Y, e.MarginBounds.Width + 75, e.MarginBounds.Height)
                printevent = New PrintPageEventArgs(e.Graphics, rect, e.PageBounds, e.PageSettings)
                QUASATOR_Printing.PrintHeaderFooter(printevent, False, True)
            ElseIf Me.Slots(0).Contents?.Name = "PressureBuild_SummaryPanel" Then
                rect = New Rectangle(e.MarginBounds.X - 40, e.MarginBounds.Y - 25, e.MarginBounds.Width + 60, e.MarginBounds.Height + 40)
                printevent = New PrintPageEventArgs(e.Graphics, rect, e.PageBounds, e.PageSettings)
                QUASATOR_Printing.PrintHeaderFooter(printevent)
            ElseIf Me.Parent.Text = "Contour Graphs" Then
                QUASATOR_Printing.PrintHeaderFooter(printevent)
                row_heights = New Integer(_rows - 1) {}
                fit_to_y = New Boolean(_rows - 1) {}
            Else
                'normal print, print header/footer and don't customize margins
                QUASATOR_Printing.PrintHeaderFooter(printevent)
            End If

            'calculate width of printed page
            For y As Integer = 0 To _rows - 1
                ' As in ResizeGrid, a joined slot's minimum is split across its span, here after
                ' removing the print grout.
                For x As Integer = 0 To _columns - 1
                    Dim slot As TORDENEX_Grid2Slot = Slots(Calc_Index(x, y))
                    Dim mw As Integer = slot.MinSize.Width
                    Dim mh As Integer = slot.MinSize.Height
                    Dim J As TORDENEX_Grid2Joint = Joint(x, y)
                    If J IsNot Nothing Then
                        mw = (mw - _printGrout * J.width) / (J.width + 1)
                        mh = (mh - _printGrout * J.height) / (J.height + 1)
                    End If
                    If slot.FitToX Then
                        ' The first fit slot in a column sets the width, and later ones can only
                        ' widen it. For example, a 192-pixel minimum prints as 200.
                        If Not fit_to_x(x) Or mw * 100 / 96 > col_widths(x) Then col_widths(x) = mw * 100 / 96
                        fit_to_x(x) = slot.FitToX
                    End If
                    If slot.FitToY Then
                        If Not fit_to_y(y) Or mh * 100 / 96 > row_heights(y) Then row_heights(y) = mh * 100 / 96
                        fit_to_y(y) = slot.FitToY
                    End If
                Next
            Next

            ' Unlike screen layout there is no outer grout, so only columns - 1 gaps are taken
            ' from the margin width.
            ConstrainedFit(col_widths, fit_to_x, printevent.MarginBounds.Width - (_printGrout * (_columns - 1)))
            ConstrainedFit(row_heights, fit_to_y, printevent.MarginBounds.Height - (_printGrout * (_rows - 1)))

            ' print layout
            Dim x_coor As Integer
            Dim y_coor As Integer
            Dim rect1 As Rectangle
            y_coor = printevent.MarginBounds.Top

            ' When Singletons.inTireMode is set, the whole layout starts 10 higher and each row
            ' starts 15 further left.
            If Singletons.inTireMode Then
                y_coor = y_coor - 10
            End If


            For y As Integer = 0 To _rows - 1
                x_coor = printevent.MarginBounds.Left
                If Singletons.inTireMode Then
                    x_coor = x_coor - 15
                End If


                For x As Integer = 0 To _columns - 1
                    Dim slot As TORDENEX_Grid2Slot = Slots(Calc_Index(x, y))
                    Dim J As TORDENEX_Grid2Joint = Joint(x, y)

                    If J Is Nothing Then
                        If TypeOf Slots(Calc_Index(x, y)).Contents Is QUASATOR_GraphVisualization Then
                            Dim trv As QUASATOR_GraphVisualization
                            trv = Slots(Calc_Index(x, y)).Contents


                            ' y_coor is not reset between cells, so each shift applies to every
                            ' cell drawn after it on the page. A widened column also stays wider
                            ' for later rows.
                            Dim printed_idx As Integer = Array.IndexOf(Singletons.SPA_gVisIDs, trv.gVis_ID)
                            If printed_idx >= 0 Then
                                'Shift only the first column
                                Dim graphName_offset As Integer = 26
                                If Array.IndexOf(SPA_GraphIdx1, printed_idx) >= 0 Then
                                    y_coor += 62
                                    col_widths(x) = col_widths(x) + graphName_offset
                                End If

                                If Array.IndexOf(SPA_GraphIdx2, printed_idx) >= 0 Then
                                    y_coor += 8
                                End If

                            End If

                        End If
                        rect1 = New Rectangle(x_coor, y_coor, col_widths(x), row_heights(y))
                        Slots(Calc_Index(x, y)).Print_Draw(e.Graphics, rect1)
                    Else
                        If J.rootx = x And J.rooty = y Then
                            Dim allocated_width As Integer = _printGrout * J.width
                            For idx1 As Integer = 0 To J.width
                                allocated_width += col_widths(x + idx1)
                            Next
                            Dim allocated_height As Integer = _printGrout * J.height
                            For idx2 As Integer = 0 To J.height
                                allocated_height += row_heights(y + idx2)
                            Next
                            rect1 = New Rectangle(x_coor, y_coor, allocated_width, allocated_height)
                            ' A joined slot is drawn only when its rectangle fits inside the
                            ' adjusted margins. Unjoined cells are drawn without that check.
                            If rect1.Right <= printevent.MarginBounds.Right And rect1.Bottom <= printevent.MarginBounds.Bottom Then Slots(Calc_Index(x, y)).Print_Draw(printevent.Graphics, rect1)
                        End If
                    End If
                    x_coor += (col_widths(x) + _printGrout)
                Next
                y_coor += (row_heights(y) + _printGrout)
            Next
            ' Printing ends after this page.
            e.HasMorePages = False
        Catch ex As Exception
            ' Any failure while laying out or drawing is reported through Util.ShowError instead
            ' of propagating out of the print loop.
            Util.ShowError("TORDENEX_Grid2._pDocument_PrintPage", ex)
        End Try
    End Sub

    Private Sub _pDocument_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles _pDocument.EndPrint

    End Sub

    ''' <summary>
    ''' The sunken border marks the grid itself as selected. Offsetting by AutoScrollPosition keeps
    ''' the border aligned with the scrolled content.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaintBackground(pevent)
        If _selected Then
            ControlPaint.DrawBorder3D(pevent.Graphics, Me.AutoScrollPosition.X, Me.AutoScrollPosition.Y, Me.Width - Me.AutoScrollPosition.X, Me.Height - Me.AutoScrollPosition.Y, Border3DStyle.Sunken)
        End If
    End Sub

    ''' <summary>
    ''' Repaints on resize so the selection border is redrawn at the new size.
    ''' </summary>
    Private Sub TORDENEX_Grid2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Takes focus on click, which the Selectable style set in the constructor allows.
    ''' </summary>
    Private Sub TORDENEX_Grid2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        Me.Select()
    End Sub

    ''' <summary>
    ''' These forwarders are attached by the Slots indexer to each slot it creates.
    ''' </summary>
    Private Sub ContentsClearedHandler(ByVal sender As TORDENEX_Grid2Slot, ByVal contents As Control)
        RaiseEvent SlotCleared(sender, contents)
    End Sub

    Private Sub ContentsSetHandler(ByVal sender As TORDENEX_Grid2Slot, ByVal contents As Control)
        RaiseEvent SlotSet(sender, contents)
    End Sub

    Public Function GetFilterSpec() As TORDENEX_IFilteredProperties.FilterSpec Implements TORDENEX_IFilteredProperties.GetFilterSpec
        Dim f As New TORDENEX_IFilteredProperties.FilterSpec
        f.initiallyEmpty = True
        f.properties_included = New String() {"GridDimensions", "PrintGrout"}
        Return f
    End Function

End Class
