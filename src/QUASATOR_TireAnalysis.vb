' Lays graph visualizations out on grid-based result pages and saves or restores those graphs
' through a binary stream. GetPages builds pages lazily: when none exist it resets the graph
' counter and calls the subclass's GeneratePages, which then calls AddPage and the AddGraph
' overloads. CreateGraphVis hands out visualizations by their position in the graphs list and
' reuses any that already exists at that index. Because of this, regenerating pages, or generating
' them after Read, repaints the same objects in the same order. Write and Read frame the subclass
' payload with a type name and a byte length, so Skip can pass over a record without decoding it.
Option Strict Off

Imports System
Imports System.Windows.Forms
Imports System.IO
Imports FilterSpec = NorleLor.TORDENEX_IFilteredProperties.FilterSpec
Public MustInherit Class QUASATOR_TireAnalysis

    ''' <summary>
    ''' Visualizations in creation order. Begin leaves this list intact so that CreateGraphVis can
    ''' reuse entries by index; only ClearGraphs, Clear and ReadFunc empty it.
    ''' </summary>
    Protected graphs As ArrayList ' list of graphs
    Protected pages As ArrayList ' list of pages
    Friend WithEvents GraphContextMenu As ContextMenu
    Friend WithEvents EditGraphProperties As MenuItem
    ''' <summary>
    ''' Filter given to every visualization made by CreateGraphVis. It starts empty and includes
    ''' only the "View" property.
    ''' </summary>
    Protected _defaultGraphFilter As FilterSpec

    MustOverride ReadOnly Property Name() As String
    Protected MustOverride Sub GeneratePages(ByVal args As Object())

    ''' <summary>
    ''' Every visualization shares the single context menu built here. Its one item, bound to
    ''' Ctrl+R, is handled by EditGraphProperties_Click.
    ''' </summary>
    Sub New()
        graphs = New ArrayList
        pages = New ArrayList

        GraphContextMenu = New ContextMenu
        EditGraphProperties = New MenuItem
        Me.GraphContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.EditGraphProperties})

        EditGraphProperties.Index = 0
        EditGraphProperties.Shortcut = System.Windows.Forms.Shortcut.CtrlR
        EditGraphProperties.Text = "Edit Graph Properties"

        _defaultGraphFilter = New FilterSpec
        _defaultGraphFilter.initiallyEmpty = True
        _defaultGraphFilter.properties_included = {"View"}
    End Sub

    ''' <summary>
    ''' Empties both lists, so the next GetPages builds fresh visualizations instead of reusing old
    ''' ones.
    ''' </summary>
    Public Sub ClearGraphs()
        _graphNumber = 0
        pages.Clear()
        graphs.Clear()
    End Sub

    ''' <summary>
    ''' Unlike ClearGraphs, this keeps graphs, so GeneratePages reuses existing visualizations
    ''' starting again from index 0.
    ''' </summary>
    Private Sub Begin()
        _graphNumber = 0
        pages.Clear()
    End Sub

    ''' <summary>
    ''' Creates a page, makes it current and gives it the Veh_Generic2x2 page settings. Later
    ''' AddGraph and SetGridSize calls apply to that page.
    ''' </summary>
    Protected Sub AddPage(ByVal name As String)
        AddPage(GetNewPage(name))
        SetPageSetup(Tireopt_Preferences.Tireopt_PageType.Veh_Generic2x2)
    End Sub

    ''' <summary>
    ''' The page becomes the target of every later AddGraph, SetGridSize and SetPageSetup call until
    ''' another page is added.
    ''' </summary>
    Protected Sub AddPage(ByVal page As ResultPane2)
        _currentPage = page
        pages.Add(_currentPage)
    End Sub

    Private _currentPage As ResultPane2 = Nothing
    Protected ReadOnly Property CurrentPage() As ResultPane2
        Get
            Return _currentPage
        End Get
    End Property

    Protected Sub SetGridSize(ByVal x As Integer, ByVal y As Integer)
        If _currentPage Is Nothing Then Return
        _currentPage.SetGridSize(x, y)
    End Sub

    Protected Function AddGraph(ByVal graph As QUASATOR_GraphInterface, ByVal x As Integer, ByVal y As Integer) As QUASATOR_GraphVisualization
        Return AddGraph(graph, x, y, InitialGVisSettings.Default)
    End Function

    ''' <summary>
    ''' Returns Nothing when there is no current page or no slot at (x, y). CreateGraphVis runs
    ''' before the slot lookup, so the graph counter has already advanced when a missing slot
    ''' returns Nothing.
    ''' </summary>
    Protected Function AddGraph(ByVal graph As QUASATOR_GraphInterface, ByVal x As Integer, ByVal y As Integer, options As InitialGVisSettings) As QUASATOR_GraphVisualization
        If _currentPage Is Nothing Then Return Nothing
        Dim gvis As QUASATOR_GraphVisualization = CreateGraphVis(graph, options)
        Dim slot As TORDENEX_Grid2Slot = _currentPage.GridObject.GetPanel(x, y)
        If slot Is Nothing Then Return Nothing
        slot.Contents = gvis
        Return gvis
    End Function

    ''' <summary>
    ''' Also appends the new visualization's ID to gV_IDs. With Nothing the array becomes length 1
    ''' holding the ID at index 0. With length 3 it grows to length 4 with the ID at index 3.
    ''' </summary>
    Protected Function AddGraph(ByVal graph As QUASATOR_GraphInterface, ByVal x As Integer, ByVal y As Integer, ByRef gV_IDs() As Integer) As QUASATOR_GraphVisualization
        Dim gvis As QUASATOR_GraphVisualization
        gvis = AddGraph(graph, x, y, InitialGVisSettings.Default)
        If gvis Is Nothing Then Return Nothing
        ' store gV_ID in array
        Dim count As Integer
        If gV_IDs Is Nothing Then count = 0 Else count = gV_IDs.Length
        ReDim Preserve gV_IDs(count)
        gV_IDs(count) = gvis.gVis_ID
        Return gvis
    End Function

    ''' <summary>
    ''' Places the graph on the page at index iPage rather than the current page. The slot is
    ''' checked before a visualization is created, so a missing slot does not use up a graph index.
    ''' </summary>
    Protected Function AddGraphPage(ByVal graph As QUASATOR_GraphInterface, ByVal iPage As Integer, ByVal x As Integer, ByVal y As Integer) As QUASATOR_GraphVisualization
        If pages Is Nothing OrElse iPage >= pages.Count Then Return Nothing
        Dim page As ResultPane2 = CType(pages(iPage), ResultPane2)
        Dim slot As TORDENEX_Grid2Slot = page.GridObject.GetPanel(x, y)
        If slot Is Nothing Then Return Nothing
        Dim gvis As QUASATOR_GraphVisualization = CreateGraphVis(graph, InitialGVisSettings.Default)
        slot.Contents = gvis
        Return gvis
    End Function

    ''' <summary>
    ''' Reads back whatever visualization sits in slot (x, y) of page iPage. Returns Nothing when
    ''' iPage is past the last page.
    ''' </summary>
    Public Function GetGraph(ByVal iPage As Integer, ByVal x As Integer, ByVal y As Integer) As QUASATOR_GraphVisualization
        If pages Is Nothing OrElse iPage >= pages.Count Then Return Nothing
        Dim page As ResultPane2 = CType(pages(iPage), ResultPane2)
        Dim slot As TORDENEX_Grid2Slot = page.GridObject.GetPanel(x, y)
        Return CType(slot.Contents, QUASATOR_GraphVisualization)
    End Function

    ''' <summary>
    ''' Puts an existing visualization into a slot directly, without CreateGraphVis, so the counter,
    ''' context menu and filter are left unchanged.
    ''' </summary>
    Public Sub SetGraph(ByVal iPage As Integer, ByVal x As Integer, ByVal y As Integer, ByVal graph As QUASATOR_GraphVisualization)
        If pages Is Nothing OrElse iPage >= pages.Count Then Return
        Dim page As ResultPane2 = CType(pages(iPage), ResultPane2)
        page.GridObject.GetPanel(x, y).Contents = graph
    End Sub

    ''' <summary>
    ''' Legend options applied only when CreateGraphVis has to build a new visualization.
    ''' </summary>
    Structure InitialGVisSettings
        Public legendVisible As Boolean
        Public legendDock As DockStyle
        ''' <summary>
        ''' Maps a Boolean onto legendDock: True docks at the bottom, and False becomes
        ''' DockStyle.None. Any dock style other than None reads back as True.
        ''' </summary>
        Property LegendDocked As Boolean
            Get
                Return legendDock <> DockStyle.None
            End Get
            Set(value As Boolean)
                If value Then
                    legendDock = DockStyle.Bottom
                Else
                    legendDock = DockStyle.None
                End If
            End Set
        End Property

        Public Sub New(legendVisible As Boolean, dockLegend As Boolean)
            Me.legendVisible = legendVisible
            Me.LegendDocked = dockLegend
        End Sub

        ''' <summary>
        ''' Legend hidden and not docked.
        ''' </summary>
        Public Shared Function [Default]() As InitialGVisSettings
            Dim result = New InitialGVisSettings(False, False)
            Return result
        End Function
    End Structure

    ''' <summary>
    ''' The next slot number, _graphNumber, picks the visualization. Whether reused or new, it gets
    ''' the graph, the shared context menu and the default filter.
    ''' </summary>
    Protected Function CreateGraphVis(ByVal graph As QUASATOR_GraphInterface, options As InitialGVisSettings) As QUASATOR_GraphVisualization
        Dim gvis As QUASATOR_GraphVisualization = GetGraph(_graphNumber, options)
        gvis.SetGraph(graph)
        gvis.ContextMenu = GraphContextMenu
        gvis.SetFilterSpec(_defaultGraphFilter)
        ' Only appends when the index was past the list end, which is when GetGraph created a new
        ' object, so reused entries are not added twice.
        If _graphNumber >= graphs.Count Then graphs.Add(gvis)
        _graphNumber += 1
        Return gvis
    End Function

    Private _graphNumber As Integer = 0
    ''' <summary>
    ''' Does nothing until a page has been added.
    ''' </summary>
    Protected Sub SetPageSetup(ByVal type As Tireopt_Preferences.Tireopt_PageType)
        If _currentPage IsNot Nothing Then _currentPage.GridObject.PageSettings = Singletons.PrefsInstance()(type)
    End Sub

    ''' <summary>
    ''' The page size is the vehicle form's width less the results tabs' X position by its height
    ''' less the tabs' height. The grid is locked on creation.
    ''' </summary>
    Protected Function GetNewPage(ByVal name As String) As ResultPane2
        Dim vehicleForm As VehicleModeForm = Singletons.myMain.vehicleMode
        Dim pageSize = New Size(vehicleForm.Width - vehicleForm.ResultsTabs.Location.X, vehicleForm.Height - vehicleForm.ResultsTabs.Height)
        Dim rp As New ResultPane2(name, pageSize)
        rp.GridObject.Locked = True
        Return rp
    End Function

    ''' <summary>
    ''' Pages are generated only when the list is empty. Otherwise the cached list is returned and
    ''' args are ignored.
    ''' </summary>
    Public Function GetPages(ByVal ParamArray args As Object()) As ArrayList
        If pages Is Nothing OrElse pages.Count = 0 Then
            Begin()
            GeneratePages(args)
        End If
        Return pages
    End Function

    ''' <summary>
    ''' Returns the stored visualization at index when one exists, ignoring options. Otherwise it
    ''' creates one and applies the legend settings to it.
    ''' </summary>
    Protected Function GetGraph(ByVal index As Integer, options As InitialGVisSettings) As QUASATOR_GraphVisualization
        Dim gvis As QUASATOR_GraphVisualization
        If index < graphs.Count Then
            gvis = CType(graphs.Item(index), QUASATOR_GraphVisualization)
        Else
            gvis = New QUASATOR_GraphVisualization
            gvis.ShowLegend(options.legendVisible, options.legendDock)
        End If
        Return gvis
    End Function

    ''' <summary>
    ''' Detaches each page from its parent control before disposing it, then empties both lists.
    ''' </summary>
    Protected Sub Clear()
        If Not graphs Is Nothing Then
            graphs.Clear()
        End If
        If Not pages Is Nothing Then
            For Each page As TabPage In pages
                If Not (page.Parent Is Nothing) Then page.Parent = Nothing
                page.Dispose()
            Next page
            pages.Clear()
        End If
    End Sub

    'For serialization
    ' write 0, then the class name
    ' next write a 1
    ' next write length of memory stream
    ' write contents of memory stream
    Overridable Sub Write(ByVal bw As BinaryWriter)
        bw.Write(0)
        bw.Write(Me.GetType.Name)

        ' Write contents of stream
        Dim mstream = New MemoryStream()
        Dim bwstream = New BinaryWriter(mstream)
        WriteFunc(bwstream)
        bwstream.Flush()
        ' Position is read after Flush and before Close, so it counts exactly the bytes WriteFunc
        ' produced.
        Dim contentsLength As Integer = CType(mstream.Position, Integer)
        bwstream.Close()

        ' Record layout: Int32 0, type name string, Int32 1, Int32 payload length, then the
        ' payload bytes.
        bw.Write(1)
        ' GetBuffer can be longer than the data written, so only contentsLength bytes are copied.
        Dim objectBytes As Byte() = mstream.GetBuffer
        bw.Write(CType(contentsLength, Integer))
        bw.Write(objectBytes, 0, contentsLength)
        mstream.Close()
    End Sub

    ''' <summary>
    ''' Payload is the graph count followed by each visualization's saved data. ReadFunc expects
    ''' this same order.
    ''' </summary>
    Protected Overridable Sub WriteFunc(ByVal bw As BinaryWriter)
        If graphs Is Nothing Then
            bw.Write(0)
        Else
            bw.Write(graphs.Count)
            For Each gvis As QUASATOR_GraphVisualization In graphs
                gvis.GVis_Save(bw, Nothing, Nothing, Nothing, Nothing, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Consumes only the status and the name, leaving the reader at the Int32 1 marker. A nonzero
    ''' status yields an empty string.
    ''' </summary>
    Shared Function ReadTypeName(br As BinaryReader) As String
        Dim status = br.ReadInt32
        If status = 0 Then
            Return br.ReadString
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Reads past one record written by Write: the header when status is 0, then the length and
    ''' that many bytes.
    ''' </summary>
    Shared Sub Skip(br As BinaryReader)
        Dim status = br.ReadInt32
        If status = 0 Then
            br.ReadString()
            br.ReadInt32()
        End If
        Dim length As Integer = br.ReadInt32
        br.ReadBytes(length)
    End Sub

    ''' <summary>
    ''' Reads the record header the same way as Skip and hands only the payload bytes to ReadFunc on
    ''' a separate reader, so ReadFunc cannot run past the record.
    ''' </summary>
    Sub Read(br As BinaryReader)
        Dim status = br.ReadInt32
        If status = 0 Then
            br.ReadString()
            ' Consumes the Int32 1 marker that Write puts after the type name.
            br.ReadInt32()
        End If
        Dim length As Integer = br.ReadInt32
        Dim bytes As Byte() = br.ReadBytes(length)
        Dim mstream = New MemoryStream(bytes)
        Dim bwstream = New BinaryReader(mstream)
        ReadFunc(bwstream)
        bwstream.Close()
        mstream.Close()
    End Sub

    ''' <summary>
    ''' Disposes the current pages and replaces graphs with the loaded visualizations. The next
    ''' GetPages regenerates the pages, and CreateGraphVis reuses these objects in the order they
    ''' were loaded.
    ''' </summary>
    Protected Overridable Sub ReadFunc(br As BinaryReader)
        Clear()
        Dim count = br.ReadInt32
        While count > 0
            Dim gvis = New QUASATOR_GraphVisualization
            gvis.GVis_Load(br, Nothing, Nothing, Nothing, Nothing)
            graphs.Add(gvis)
            count -= 1
        End While
    End Sub

    Public Overridable ReadOnly Property ShortName() As String
        Get
            Return Name
        End Get
    End Property

    ''' <summary>
    ''' Finds the control the menu was opened on and walks up its parents to the first grid. The
    ''' slot recorded is the last one seen before that grid, which is then selected. The property
    ''' editor is shown either way.
    ''' </summary>
    Private Sub EditGraphProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditGraphProperties.Click
        If TypeOf sender Is MenuItem Then
            Dim ctrl As Control = DirectCast(sender, MenuItem).GetContextMenu().SourceControl
            Dim slot As TORDENEX_Grid2Slot = Nothing
            Dim grid2 As TORDENEX_Grid2 = Nothing
            Do While (Not ctrl Is Nothing)
                If TypeOf ctrl Is TORDENEX_Grid2Slot Then slot = DirectCast(ctrl, TORDENEX_Grid2Slot)
                If TypeOf ctrl Is TORDENEX_Grid2 Then
                    grid2 = DirectCast(ctrl, TORDENEX_Grid2)
                    Exit Do
                End If
                ctrl = ctrl.Parent
            Loop
            If Not slot Is Nothing AndAlso Not grid2 Is Nothing Then grid2.TrySelect(slot, Keys.None)
        End If
        Singletons.GridPropertyEditor2Instance().Show()
    End Sub

End Class
