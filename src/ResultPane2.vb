''' <summary>
''' A tab page that hosts the grid pnl_Grid and points Singletons at it only while the pane and all
''' its ancestors are visible. Whenever the pane's parent changes, handlers on the old ancestor
''' chain are removed and VisibleChanged and ParentChanged handlers are attached to the new chain. A
''' visibility change anywhere above therefore re-runs the check. Template saving and loading are
''' passed through to the grid, and the property-editor menu item works on the grid it was opened
''' over.
''' </summary>
Public Class ResultPane2
    Inherits TabPage

    Private common As CommonData   'a reference of CommonData for templates.

    Public RP2_Size As Size

#Region "Constructors"

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        CommonNew()
    End Sub

    Public Sub New(ByVal text As String, ByVal _size As System.Drawing.Size)
        MyBase.new(text)
        InitializeComponent()
        ' A zero width means no size was given, so the default size is kept and RP2_Size stays
        ' empty.
        If _size.Width <> 0 Then
            Me.Size = _size
            RP2_Size = _size
        End If
        CommonNew()
    End Sub

    Public Sub New(ByVal text As String)
        MyBase.New(text)
        InitializeComponent()
        CommonNew()
    End Sub

    ''' <summary>
    ''' Ancestors currently subscribed to, kept so their handlers can be removed on the next parent
    ''' change.
    ''' </summary>
    Dim parents As New ArrayList

    Private Sub CommonNew()

        AddHandler VisibleChanged, AddressOf ResultPane_VisibleChanged
        AddHandler Me.ParentChanged, AddressOf ResultPane_ParentChanged

        Me.pnl_Grid.GroutMenu = GroutMenu

        ' The grid takes the pane's size as it is at this point, after any size the constructor
        ' applied.
        Me.pnl_Grid.Size = Me.Size
        Me.Controls.Add(pnl_Grid)
    End Sub

    Public Sub SetGridSize(ByVal columns As Integer, ByVal rows As Integer)
        pnl_Grid.GridDimensions = New Size(columns, rows)
    End Sub

    Public Property CommonDataObject() As CommonData
        Get
            Return Me.common
        End Get
        Set(ByVal value As CommonData)
            Me.common = value
        End Set
    End Property

    Public ReadOnly Property GridObject() As TORDENEX_Grid2
        Get
            Return Me.pnl_Grid
        End Get
    End Property

    Private Sub ResultPane_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'When the visibility of the result page is changed, find out its parents' status 
        'and see if it should be activated.  If so then do so, else don't.

        Dim active As Boolean = True
        ' The walk starts at the pane itself, whichever control raised the event.
        ' The grid counts as active only if every control on the chain is visible.
        Dim ctrler As Control = Me
        While (Not ctrler Is Nothing)
            ' And rather than AndAlso, so the whole chain is walked even after a hidden control is
            ' found.
            active = active And ctrler.Visible
            ctrler = ctrler.Parent
        End While

        If (active) Then
            Singletons.ActiveGrid2 = Me.pnl_Grid
            pnl_Grid.RaiseSelectionChanged()
        Else
            Singletons.DeactivateGrid2(Me.pnl_Grid)
        End If
    End Sub

#End Region

    Private Sub ResultPane_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrler As Control  'remove old handlers
        For Each ctrler In parents
            RemoveHandler ctrler.ParentChanged, AddressOf ResultPane_ParentChanged
            RemoveHandler ctrler.VisibleChanged, AddressOf ResultPane_VisibleChanged
        Next
        parents.Clear()

        ctrler = Me.Parent  'add new handlers
        ' The topmost ancestor, which has no parent, is not subscribed.
        While (Not ctrler Is Nothing AndAlso Not ctrler.Parent Is Nothing)
            AddHandler ctrler.ParentChanged, AddressOf ResultPane_ParentChanged
            AddHandler ctrler.VisibleChanged, AddressOf ResultPane_VisibleChanged
            parents.Add(ctrler)
            ctrler = ctrler.Parent
        End While

        ' Re-checking at once activates or deactivates the grid for its new position without
        ' waiting for a visibility change.
        Me.ResultPane_VisibleChanged(Me, Nothing)
    End Sub

    Public Sub WriteTemplate(ByVal sw As System.IO.BinaryWriter, ByVal f_writer As TORDENEX_Grid2.CustomObjectWriter)
        pnl_Grid.Write(sw, f_writer)
    End Sub

    Public Sub ReadTemplate(ByVal sr As System.IO.BinaryReader, ByVal f_reader As TORDENEX_Grid2.CustomObjectReader)
        pnl_Grid.Read(sr, f_reader)
    End Sub

    ''' <summary>
    ''' A click on a selection activates this grid without the visibility check.
    ''' </summary>
    Private Sub pnl_Grid_SelectionClicked(ByVal sender As System.Object) Handles pnl_Grid.SelectionClicked
        Singletons.ActiveGrid2 = Me.pnl_Grid
    End Sub

    Private Sub EditProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditProperties.Click
        If TypeOf sender Is System.Windows.Forms.MenuItem Then
            Dim ctrler As Control = CType(sender, MenuItem).GetContextMenu.SourceControl
            Dim corresponding_box As TORDENEX_Grid2 = Nothing
            ' Walks up from the control the context menu opened on to the nearest TORDENEX_Grid2
            ' and selects it.
            While (Not ctrler Is Nothing)
                If TypeOf ctrler Is TORDENEX_Grid2 Then
                    corresponding_box = CType(ctrler, TORDENEX_Grid2)
                    Exit While
                End If
                ctrler = ctrler.Parent
            End While
            If Not corresponding_box Is Nothing Then
                corresponding_box.SelectGrid()
            End If
        End If
        ' The editor is shown even when the sender is not a MenuItem or no grid was found.
        Singletons.GridPropertyEditor2Instance().Show()
    End Sub
End Class
