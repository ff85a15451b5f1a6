' Hosts one control inside a grid cell and lets the user select, move or copy cells with the
' mouse. When its parent is exactly TORDENEX_Grid2, a mouse press asks the grid to select the
' cell, and dragging out of the cell starts a drag-and-drop that carries the slot itself. A drop
' either clones the source's contents or asks the grid to swap the two slots, and both need the
' grid to be unlocked. Changing the size or fit settings tells the grid to lay itself out again.
' Write and Read save the minimum size and a length-prefixed block that caller-supplied delegates
' fill and parse.
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.ComponentModel.Design
Imports System.Windows.Forms
Imports System.IO

Partial Public Class TORDENEX_Grid2Slot
    Inherits System.Windows.Forms.Panel

    ''' <summary>
    ''' Whether this slot draws as selected; set by the grid through the Selected property and shown
    ''' as a sunken border.
    ''' </summary>
    Private _selected As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' Runs the parameterless constructor first, so a slot created with a container gets the
        ' same setup.
        Me.New()

        ' Adding the slot to the container lets the container dispose it; a Nothing container is
        ' skipped.
        If container Is Nothing = False Then
            container.Add(Me)
        End If
    End Sub

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The 10-pixel padding keeps the docked contents off the edges, so the 3D border drawn in
        ' OnPaintBackground stays visible.
        DockPadding.All = 10

        ' Makes the panel focusable, so Me.Select() in Click and WndProc can give it focus.
        SetStyle(ControlStyles.Selectable, True)
        AutoScroll = False
        ' Takes graphs dragged from other cells; without it DragOver and DragDrop are never raised.
        AllowDrop = True

    End Sub

    ''' <summary>
    ''' Set on a mouse press while the grid is unlocked and cleared on mouse up; MouseMove starts a
    ''' drag only while it is set.
    ''' </summary>
    Dim dragDown As Boolean = False
    Dim _minSize As Size
    Dim _fitX As Boolean = False
    Dim _fitY As Boolean = False

#Region "   contents"
    ''' <summary>
    ''' Kept as Object but always holds a Control or Nothing, because the only writer is the
    ''' Contents setter.
    ''' </summary>
    Dim _contents As Object
    Event ContentsCleared(ByVal sender As TORDENEX_Grid2Slot, ByVal oldContents As Control)
    Event ContentsSet(ByVal sender As TORDENEX_Grid2Slot, ByVal contents As Control)

    ''' <summary>
    ''' When False, OnPaintBackground draws no border at all, whatever the selection state.
    ''' </summary>
    Dim _selectable As Boolean = True
    <Browsable(False)> Property Selectable() As Boolean
        Get
            Return _selectable
        End Get
        Set(ByVal value As Boolean)
            _selectable = value
        End Set
    End Property

    <Browsable(False)> Public Property Contents() As Control
        Get
            Return CType(_contents, Control)
        End Get
        Set(ByVal Value As Control)

            ' The old control is removed and ContentsCleared is raised, but it is not disposed
            ' here; DragDrop disposes it itself when it replaces it.
            If _contents Is Nothing = False Then
                Me.Controls.Remove(CType(_contents, Control))
                RaiseEvent ContentsCleared(Me, CType(_contents, Control))
            End If

            _contents = Value

            If Value Is Nothing = False Then
                Me.Controls.Add(Value)
                RaiseEvent ContentsSet(Me, Value)
                ' Dock is set after ContentsSet is raised, so handlers see the control before it
                ' fills the slot.
                Value.Dock = DockStyle.Fill
            End If
        End Set
    End Property
#End Region

    Private Sub TORDENEX_Grid2Slot_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' Only a slot carried by MouseMove's DoDragDrop is accepted; other drag data is ignored.
        If e.Data.GetDataPresent(Me.GetType) = True Then
            ' This is an exact type check: a slot whose parent is a subclass of TORDENEX_Grid2
            ' ignores drops. MinSize and FitToX/FitToY use TypeOf instead.
            If Me.Parent Is Nothing = False AndAlso Me.Parent.GetType Is GetType(TORDENEX_Grid2) Then


                Dim grd As TORDENEX_Grid2 = CType(Me.Parent, TORDENEX_Grid2)
                If grd.Locked = False Then
                    ' Copy is tested before Move, so a drop whose effect has both bits follows the
                    ' clone path.
                    If ((e.Effect And DragDropEffects.Copy) = DragDropEffects.Copy) Then
                        Dim sl As TORDENEX_Grid2Slot = CType(e.Data.GetData(Me.GetType), TORDENEX_Grid2Slot)

                        ' When a slot is dropped on itself, its control is disposed only after
                        ' cloning, because it is the clone source.
                        If Contents Is Nothing = False And Me Is sl = False Then
                            ' Contents are disposed even when the source slot is empty, in which
                            ' case nothing replaces them.
                            Contents.Dispose()
                        End If

                        If sl.Contents Is Nothing = False Then
                            Dim oldContents As Control = Me.Contents
                            Me.Contents = CType(CType(sl.Contents, ICloneable).Clone, Control)
                            If Me Is sl Then oldContents.Dispose()
                            ' Copying the size and fit settings calls ResizeGrid once for each
                            ' setter.
                            MinSize = sl.MinSize
                            FitToX = sl.FitToX
                            FitToY = sl.FitToY
                        End If
                    ElseIf ((e.Effect And DragDropEffects.Move) = DragDropEffects.Move) Then
                        ' Move hands both slots to the grid, which exchanges them; the dragged
                        ' slot comes first.
                        grd.SwapSlot(CType(e.Data.GetData(Me.GetType), TORDENEX_Grid2Slot), Me)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub TORDENEX_Grid2Slot_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        If Me.Parent Is Nothing = False AndAlso Me.Parent.GetType Is GetType(TORDENEX_Grid2) Then
            Dim grd As TORDENEX_Grid2 = CType(Me.Parent, TORDENEX_Grid2)
            ' The current modifier keys are passed on so the grid can choose how to change the
            ' selection.
            grd.TrySelect(Me, Control.ModifierKeys)

            ' A locked grid still selects the cell but never arms a drag.
            If grd.Locked = False Then
                dragDown = True
            End If
        End If
    End Sub

    Private Sub TORDENEX_Grid2Slot_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        dragDown = False
    End Sub

    Property Selected() As Boolean
        Get
            Return _selected
        End Get
        Set(ByVal value As Boolean)
            ' The slot repaints only when the value really changes, so setting the same value
            ' again costs nothing.
            Dim difVal As Boolean = (value <> _selected)
            _selected = value


            If difVal = True Then
                Me.Invalidate()
            End If
        End Set
    End Property


    Private Sub TORDENEX_Grid2Slot_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove

        If dragDown = True Then
            ' The drag starts only after the pointer leaves the slot's bounds while the button is
            ' held, so a plain click never starts one.
            If (e.X < 0 Or e.X > Me.Width Or e.Y < 0 Or e.Y > Me.Height) Then
                'Ideally a Cloneable is passed on drag
                If Contents Is Nothing = False AndAlso Contents.GetType.GetInterface(GetType(ICloneable).Name) Is Nothing = False Then
                    ' If the contents can be cloned, the left button offers Move or Copy, the
                    ' right button offers Copy only, and other buttons offer nothing.
                    If e.Button.ToString = "Left" Then
                        Me.DoDragDrop(Me, DragDropEffects.Move Or DragDropEffects.Copy)
                    End If
                    If e.Button.ToString = "Right" Then
                        Me.DoDragDrop(Me, DragDropEffects.Copy)
                    End If
                Else
                    ' Empty or non-cloneable contents can only be moved, whichever button is
                    ' pressed.
                    Me.DoDragDrop(Me, DragDropEffects.Move)
                End If
            End If
        End If
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaintBackground(pevent)
        If Selectable = True Then
            If _selected = True Then
                ControlPaint.DrawBorder3D(pevent.Graphics, New Rectangle(0, 0, Width, Height), Border3DStyle.Sunken)
            Else
                ControlPaint.DrawBorder3D(pevent.Graphics, New Rectangle(0, 0, Width, Height), Border3DStyle.Etched)
            End If
        End If

    End Sub

#Region "   MinSize"
    ''' <summary>
    ''' Stored here and read by the grid during ResizeGrid; it is also saved by Write and copied on
    ''' a Copy drop.
    ''' </summary>
    Property MinSize() As Size
        Get
            Return _minSize
        End Get
        Set(ByVal Value As Size)
            _minSize = Value
            ' TypeOf also matches grid subclasses, unlike the exact type checks in the mouse and
            ' drop handlers.
            If (Me.Parent Is Nothing = False AndAlso TypeOf Me.Parent Is TORDENEX_Grid2) Then
                CType(Me.Parent, TORDENEX_Grid2).ResizeGrid()
            End If
        End Set
    End Property
#End Region

#Region "   FitToX / FitToY"
    Property FitToX() As Boolean
        Get
            Return _fitX
        End Get
        Set(ByVal value As Boolean)
            _fitX = value
            If (Me.Parent Is Nothing = False AndAlso TypeOf Me.Parent Is TORDENEX_Grid2) Then
                CType(Me.Parent, TORDENEX_Grid2).ResizeGrid()
            End If
        End Set
    End Property
    Property FitToY() As Boolean
        Get
            Return _fitY
        End Get
        Set(ByVal value As Boolean)
            _fitY = value
            If (Me.Parent Is Nothing = False AndAlso TypeOf Me.Parent Is TORDENEX_Grid2) Then
                CType(Me.Parent, TORDENEX_Grid2).ResizeGrid()
            End If
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Repaints the whole slot, so the border from OnPaintBackground is redrawn at the new size.
    ''' </summary>
    Private Sub TORDENEX_Grid2Slot_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Invalidate()
    End Sub

    Sub Write(ByVal bw As BinaryWriter, ByVal f_writer As TORDENEX_Grid2.CustomObjectWriter)
        ' Record layout: Int32 width, Int32 height, Int32 length, then length bytes of content;
        ' empty contents write a length of 0 and no bytes.
        bw.Write(_minSize.Width)
        bw.Write(_minSize.Height)

        If Contents Is Nothing = True Then
            bw.Write(0)
        Else
            'store the size of the content, read at load
            Dim ms As New MemoryStream
            Dim cbw As New BinaryWriter(ms)

            f_writer(Contents, cbw)
            cbw.Flush()
            ' Position after Flush is the number of bytes the writer produced; GetBuffer can
            ' return a larger array, so only pos bytes are copied. For example, a writer producing
            ' 12 bytes stores 12 followed by those 12 bytes.
            Dim pos As Integer = CInt(ms.Position)
            cbw.Close()

            Dim bytearray() As Byte = ms.GetBuffer
            ms.Close()

            'write to the file
            bw.Write(pos)
            bw.Write(bytearray, 0, pos)
        End If
    End Sub

    Sub Read(ByVal br As BinaryReader, ByVal f_reader As TORDENEX_Grid2.CustomObjectReader)
        ' The reads follow the order used by Write, and the width is read before the height
        ' because VB evaluates arguments from left to right.
        MinSize = New Size(br.ReadInt32, br.ReadInt32)

        Dim length As Integer = br.ReadInt32

        Dim obj As Object = Nothing

        If length > 0 Then
            Dim thebytes() As Byte = br.ReadBytes(length)
            Dim ms As New MemoryStream(thebytes, False)
            Dim cbr As New BinaryReader(ms)

            ' The reader gets a stream holding only this slot's bytes, so reading too little or
            ' too much cannot shift the outer stream.
            obj = f_reader(cbr, Me)

            cbr.Close()
            ms.Close()
        End If

        ' A length of 0 leaves obj as Nothing, which clears any existing contents and raises
        ' ContentsCleared.
        Contents = CType(obj, Control)
    End Sub

    Shared Function Read_Shared(ByVal br As BinaryReader, ByVal f_reader As TORDENEX_Grid2.CustomObjectReader) As TORDENEX_Grid2Slot
        ' The new slot has no parent, so setting MinSize during Read does not trigger a grid
        ' resize.
        Dim nsl As New TORDENEX_Grid2Slot
        nsl.Read(br, f_reader)
        Return nsl
    End Function

    Sub Print_Draw(ByVal g As Graphics, ByVal bounds As Rectangle)

        If Contents Is Nothing = False Then


            ' Contents that do not implement TORDENEX_Printable print nothing.
            Dim t As Type = Contents.GetType.GetInterface(GetType(TORDENEX_Printable).Name)

            If t Is Nothing = False Then

                ' The label's position is saved here and restored after printing, so any move
                ' Print_Draw makes to the label is undone on screen.
                Dim lpcsp As Drawing.Point
                If TypeOf Contents Is LateralOpt_SummaryPanel Then
                    lpcsp = CType(Contents, LateralOpt_SummaryPanel).LocationLabel1.Location
                End If

                CType(Contents, TORDENEX_Printable).Print_Draw(g, bounds)

                If TypeOf Contents Is LateralOpt_SummaryPanel Then
                    CType(Contents, LateralOpt_SummaryPanel).LocationLabel1.Location = lpcsp
                End If


            End If
        End If

    End Sub

#Region " Mouse activation fix"
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        ' Messages 528, 768, 769 and 770 are handled here and never reach the base WndProc; every
        ' other message is passed to the base WndProc.
        If m.Msg = 528 Then

            Dim low As Int32 = m.WParam.ToInt32 And &HFFFF


            ' Only a low word of 513 selects the slot; for any other low word, 528 is just
            ' swallowed with a result of 0.
            If low = 513 Then
                If Me.Parent Is Nothing = False AndAlso Me.Parent.GetType Is GetType(TORDENEX_Grid2) Then
                    Dim grd As TORDENEX_Grid2 = CType(Me.Parent, TORDENEX_Grid2)
                    grd.TrySelect(Me, Control.ModifierKeys)
                End If

                ' Focus is taken directly because this message arrives in place of the normal
                ' mouse-down handling.
                If CanSelect Then Me.Select()
            End If
            m.Result = New IntPtr(0)
        ElseIf m.Msg = 768 Then
            OnCut()
        ElseIf m.Msg = 769 Then
            OnCopy()
        ElseIf m.Msg = 770 Then
            OnPaste()
        Else
            MyBase.WndProc(m)
        End If

    End Sub

    Protected Sub OnCut()
    End Sub
    Protected Sub OnCopy()
    End Sub
    Protected Sub OnPaste()
    End Sub
#End Region

    ''' <summary>
    ''' Clicking gives the slot focus, which works because the Selectable style was set in the
    ''' constructor.
    ''' </summary>
    Private Sub TORDENEX_Grid2Slot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        Me.Select()
    End Sub

    Private Sub TORDENEX_Grid2Slot_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        ' The tests run in order and the first match wins, so the Link checks take priority over
        ' Move, and Move over Copy.
        If ((e.KeyState And 40) = 40 And (e.AllowedEffect And DragDropEffects.Link) = DragDropEffects.Link) Then
            e.Effect = DragDropEffects.Link
        ElseIf ((e.KeyState And 32) = 32 And (e.AllowedEffect And DragDropEffects.Link) = DragDropEffects.Link) Then
            e.Effect = DragDropEffects.Link
        ElseIf ((e.KeyState And 4) = 4 And (e.AllowedEffect And DragDropEffects.Move) = DragDropEffects.Move) Then
            e.Effect = DragDropEffects.Move
        ElseIf (((e.KeyState And 2) = 2 Or (e.AllowedEffect And DragDropEffects.Move) = DragDropEffects.None) And (e.AllowedEffect And DragDropEffects.Copy) = DragDropEffects.Copy) Then
            ' Mono sends KeyState 0 while dragging, so a drag that offers Copy alone (the right
            ' button's) copies as well.
            ' Copy is allowed only onto an empty slot or onto contents implementing IDisposable,
            ' because the drop disposes the contents being replaced.
            If Contents Is Nothing OrElse Contents.GetType.GetInterface(GetType(IDisposable).Name) Is Nothing = False Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Else
            ' The fallback chooses Move whenever the source allows it, so a left-button drag that
            ' offers both usually ends in a swap.
            If (e.AllowedEffect And DragDropEffects.Move) = DragDropEffects.Move Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

End Class
