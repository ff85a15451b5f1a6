' Hosts the tire-analysis MDI child window: a side bar and a tab control of results pages, all
' bound to one shared CommonData object, where each page holds a grid of slots that may carry
' graph visualizations. Results pages are made through AddResultsPage, which hooks the grid's slot
' events so that a graph placed in a slot gets the graph context menu and a Deleted hook, and a
' cleared slot loses its menu. Templates are binary streams: header bytes, a version string, a tab
' count, then per tab its name, a flag and the page's own template data, with GraphWriter and
' GraphReader handling each slot's contents. Page duplication uses the same format through a
' MemoryStream. Closing the window only hides it, so the pages and shared data stay alive for the
' next show.
Imports QUASATOR_Graphing_Package
Imports QUASATOR.Tire
Imports System.IO
Imports NorleLor.My

Public Class TireModeForm

    Public Sub New()
        MyBase.New()

        ' MdiParent is set before InitializeComponent, so Singletons.myMain must already exist and
        ' be an MDI container when this form is built, or WinForms throws.
        MdiParent = Singletons.myMain
        WindowState = FormWindowState.Maximized

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        common = New CommonData
        ' A new CommonData may already hold states; one is added only when it has none, so the
        ' side bar and the first page start with at least one state.
        If common.StateCount = 0 Then
            common.AddState()
        End If
        Me.TireModeSideBar1.CommonDataObject = common
        ' The first page is made only after common is set, because AddResultsPage hands common to
        ' the new page.
        AddResultsPage("Results 1")

    End Sub

    ''' <summary>
    ''' Created once in the constructor and handed to the side bar and to every ResultPane2 built by
    ''' AddResultsPage; NewSession clears it in place instead of replacing it, so those references
    ''' stay valid.
    ''' </summary>
    Private common As CommonData

#Region " Add - Remove ResultsTabs "
    Public Sub SetTireDatabase(ByVal db As TireDatabase)
        common.SetTireDatabase(db)
        ' The same object is assigned to the side bar again after the database changes, so the
        ' side bar's setter runs with the new database already in place.
        TireModeSideBar1.CommonDataObject = common
    End Sub

    ''' <summary>
    ''' Builds a page bound to common, gives its grid the blank-slot menu, subscribes to the grid's
    ''' SlotCleared and SlotSet events and appends it as the last tab. It returns the page so
    ''' LoadTemplate and page duplication can fill it with template data.
    ''' </summary>
    Public Function AddResultsPage(ByVal name As String) As ResultPane2
        Dim RP2 As New ResultPane2(name)

        RP2.CommonDataObject = common
        RP2.GridObject.ContextMenu = BlankSlotMenu
        RP2.Dock = DockStyle.Fill

        ' RemoveResultsPage detaches these same two handlers when the user deletes a page.
        AddHandler RP2.GridObject.SlotCleared, AddressOf SlotClearedHandler
        AddHandler RP2.GridObject.SlotSet, AddressOf SlotSetHandler

        ResultsTabs.TabPages.Add(RP2)

        RP2.GridObject.PageSettings = Singletons.PrefsInstance(Tireopt_Preferences.Tireopt_PageType.Tire_GenericPage)

        Return RP2
    End Function

    Public Sub RemoveResultsPage(ByVal page As TabPage)
        Dim answer As DialogResult

        ' A Nothing page, as when no tab is selected, returns before any prompt.
        If page Is Nothing Then Exit Sub

        answer = MessageBox.Show(Singletons.TopMostWindow, "Really delete results tab " & page.Text & "?", "QUASATOR TireAnalyzer", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Only Yes deletes; No and Cancel both keep the page.
        If answer <> DialogResult.Yes Then Exit Sub

        ' Plain TabPages, such as those LoadTemplate makes for unflagged entries, have no grid
        ' handlers and are just removed.
        If TypeOf (page) Is ResultPane2 Then
            With DirectCast(page, ResultPane2)
                RemoveHandler .GridObject.SlotCleared, AddressOf SlotClearedHandler
                RemoveHandler .GridObject.SlotSet, AddressOf SlotSetHandler
            End With
        End If

        ' Clearing Parent takes the page out of the tab control.
        page.Parent = Nothing
    End Sub


    Private Sub ResultsTabs_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResultsTabs.DoubleClick
        Dim newName As String

        newName = InputBox("Change tab name:", "Rename Tab", ResultsTabs.SelectedTab.Text)
        ' InputBox returns an empty string on Cancel, so Cancel and an empty entry both keep the
        ' old name.
        If newName IsNot Nothing AndAlso newName.Length > 0 Then
            ResultsTabs.SelectedTab.Text = newName
        End If
    End Sub
#End Region

#Region " Properties "
    Public ReadOnly Property CommonDataObject() As CommonData
        Get
            Return common
        End Get
    End Property
#End Region

#Region " Exposure of common functions "

    ''' <summary>
    ''' Returns data and pages to their start-up shape: one state, ten cleared tire positions,
    ''' cleared side-bar selections and a single "Results 1" page. Layout is suspended for the whole
    ''' reset.
    ''' </summary>
    Public Sub NewSession()
        Me.SuspendLayout()
        ' One fresh state is left, as at start-up, so the curves have a state to read.
        common.ClearStates()
        common.AddState()
        ' The ten tire positions, indices 0 to 9, are each reset with Nothing and 0; Clear_Tires
        ' does the same without touching states or pages.
        For i As Integer = 0 To 9
            common.SetTire(i, Nothing, 0)
        Next
        TireModeSideBar1.TireSelectionPanel1.ClearSetTires()

        ResultsTabs.SuspendLayout()
        ' Index 0 is removed each time until none remain, so shifting indices never make the loop
        ' skip a page.
        Do Until ResultsTabs.TabCount = 0
            If Not (ResultsTabs Is Nothing) Then
                Try
                    ResultsTabs.TabPages.Remove(ResultsTabs.TabPages.Item(0))
                Catch ex As Exception
                    Util.ShowError("NewSession", ex)
                End Try
            End If
        Loop
        AddResultsPage("Results 1")
        ResultsTabs.ResumeLayout()
        Me.ResumeLayout()
        ' Asks the runtime to reclaim the dropped pages and tire data now rather than later.
        GC.Collect()
    End Sub

    Public Sub Clear_Tires()
        For i As Integer = 0 To 9
            common.SetTire(i, Nothing, 0)
        Next
        TireModeSideBar1.TireSelectionPanel1.ClearSetTires()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Removes every tab and adds none, leaving zero pages; unlike NewSession it keeps the states
    ''' and tires. LoadTemplate calls it before adding a template's pages.
    ''' </summary>
    Public Sub NewTemplate()
        Me.SuspendLayout()

        Do Until ResultsTabs.TabCount = 0
            If Not (ResultsTabs Is Nothing) Then
                Try

                    ResultsTabs.TabPages.Remove(ResultsTabs.TabPages.Item(0))
                Catch ex As Exception
                    Util.ShowError("NewTemplate", ex)
                End Try
            End If
        Loop
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Marker bytes SaveTemplate writes first; LoadTemplate compares a stream's first four bytes
    ''' with them to tell this format from one that starts directly with the tab count.
    ''' </summary>
    Public Shared Template_Hdr() As Byte = {212, 208, 198, 183}
    ''' <summary>
    ''' Writes the header, the version string, an Int32 tab count, then per tab its name and a
    ''' Boolean, followed for ResultPane2 pages by the page's data with GraphWriter for each slot.
    ''' LoadTemplate reads these fields in exactly this order.
    ''' </summary>
    Public Sub SaveTemplate(ByVal sw As BinaryWriter)
        For i As Integer = 0 To UBound(Template_Hdr)
            sw.Write(Template_Hdr(i))
        Next
        Dim vername As String
        ' Only the text after the last space is kept: "Tool X" writes "X". With no space, or a
        ' space only at index 0, the whole string is written.
        If Singletons.ProgramVersionString.LastIndexOf(" "c) < 1 Then
            vername = Singletons.ProgramVersionString
        Else
            vername = Singletons.ProgramVersionString.Substring(1 + Singletons.ProgramVersionString.LastIndexOf(" "c))
        End If
        sw.Write(vername)

        sw.Write(ResultsTabs.TabPages.Count)

        For Each page As TabPage In ResultsTabs.TabPages
            sw.Write(page.Text)

            If TypeOf (page) Is ResultPane2 Then
                With DirectCast(page, ResultPane2)
                    ' True tells LoadTemplate to rebuild a full results page; a False entry brings
                    ' back only the tab name.
                    sw.Write(True)
                    .WriteTemplate(sw, AddressOf GraphWriter)
                End With
            Else
                sw.Write(False)
            End If
        Next
    End Sub
    ''' <summary>
    ''' With clear True the existing tabs are removed first, otherwise the loaded tabs are appended
    ''' after them. The status bar is updated at the end because the tab count has changed.
    ''' </summary>
    Public Sub LoadTemplate(ByVal sr As BinaryReader, Optional ByVal clear As Boolean = True)
        Dim written_by_quasator_analyzer As Boolean = True
        Dim tabCount As Int32

        Dim Hdr() As Byte = sr.ReadBytes(Template_Hdr.Length)
        For i As Integer = 0 To UBound(Template_Hdr)
            ' Any one differing byte marks the stream as headerless.
            If Template_Hdr(i) <> Hdr(i) Then written_by_quasator_analyzer = False
        Next
        If written_by_quasator_analyzer Then
            Singletons.Template_Version = sr.ReadString
            tabCount = sr.ReadInt32()
        Else
            ' A headerless stream starts straight with the Int32 tab count, which BinaryWriter
            ' writes little-endian, so the four bytes already read are reassembled: bytes 3,0,0,0
            ' give 3 and 0,1,0,0 give 256.
            tabCount = 16777216 * Hdr(3) + 65536 * Hdr(2) + 256 * Hdr(1) + Hdr(0)
            Singletons.Template_Version = ""
        End If
        If clear Then NewTemplate()

        Dim tabname As String
        Dim tab As TabPage
        Dim is_resultpane2 As Boolean
        Dim pane2 As ResultPane2

        ' Each entry is a name, a flag and, only when the flag is True, page data; this mirrors
        ' SaveTemplate's loop.
        Do While tabCount > 0
            tabname = sr.ReadString

            is_resultpane2 = sr.ReadBoolean
            If is_resultpane2 Then
                pane2 = AddResultsPage(tabname)
                pane2.ReadTemplate(sr, AddressOf GraphReader)
            Else
                ' Unflagged entries become empty TabPages without a grid or slot handlers.
                tab = New TabPage(tabname)
                ResultsTabs.TabPages.Add(tab)
            End If
            tabCount -= 1
        Loop
        SetupStatusBar()
    End Sub

    Private Function GUI_OpenTemplate() As DialogResult
        Dim answer As DialogResult

        ' Yes is the default, so with no tabs open the load runs in clearing mode without asking.
        answer = DialogResult.Yes

        If ResultsTabs.TabCount > 0 Then
            answer = MessageBox.Show(Singletons.TopMostWindow, "Clear the current result pages before loading template?", "QUASATOR TireAnalyzer", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' Cancel stops before the file dialog; No appends the template's pages after the
            ' current ones.
            If answer = DialogResult.Cancel Then Return answer
        End If

        Dim ofd As New OpenFileDialog
        ofd.CheckFileExists = True
        ofd.Filter = "QUASATOR TireAnalyzer Template (*.tpl)|*.tpl"
        ofd.RestoreDirectory = True

        Dim fname As String = My.Settings.Template_Path
        ' The setting holds a file path, so its folder is used. The fallback is the Templates
        ' folder itself.
        If "" = fname Then fname = Util.ApplicationData_Dir() & "\Templates" Else fname = Path.GetDirectoryName(fname)
        If System.IO.Directory.Exists(fname) Then
            ofd.InitialDirectory = fname
        End If

        Dim result As DialogResult = ofd.ShowDialog()
        If result = DialogResult.OK Then
            ' The reader is closed in Finally so the file is released even when LoadTemplate
            ' throws; the path setting is updated only after a load that did not throw.
            Dim sr As New BinaryReader(ofd.OpenFile())
            Try
                LoadTemplate(sr, answer = DialogResult.Yes)
            Finally
                sr.Close()
            End Try
            ' The full file name is stored; the next open or save dialog starts in its folder.
            My.Settings.Template_Path = ofd.FileName
        End If

        Return result
    End Function

    ''' <summary>
    ''' Returns the dialog result so the new-template menu can abort when the user cancels the save.
    ''' </summary>
    Private Function GUI_SaveTemplate() As DialogResult
        Dim answer As DialogResult

        Dim sfd As New SaveFileDialog
        sfd.AddExtension = True
        sfd.DefaultExt = ".tpl"
        sfd.Filter = "QUASATOR TireAnalyzer (*.tpl)|*.tpl"
        sfd.RestoreDirectory = True

        Dim templateDir As String = My.Settings.Template_Path
        If "" = templateDir Then templateDir = Util.ApplicationData_Dir() & "\Templates" Else templateDir = Path.GetDirectoryName(templateDir)
        If System.IO.Directory.Exists(templateDir) Then
            sfd.InitialDirectory = templateDir
        End If
        ' Pre-fills the name of the template last opened or saved.
        sfd.FileName = System.IO.Path.GetFileName(My.Settings.Template_Path)

        answer = sfd.ShowDialog()
        If answer = DialogResult.OK Then
            ' Closed in Finally so a failed SaveTemplate still releases the file; the setting
            ' changes only after a save that did not throw.
            Dim sw As New BinaryWriter(sfd.OpenFile())
            Try
                SaveTemplate(sw)
            Finally
                sw.Close()
            End Try
            My.Settings.Template_Path = sfd.FileName
        End If

        Return answer
    End Function

    Private Sub mnu_Templates_SaveTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Templates_SaveTemplate.Click
        GUI_SaveTemplate()
    End Sub


#End Region

#Region " Graph Context menu - overload for graphs inside these popups "

    Private Sub TireModeForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Cancelling the close and hiding the form keeps its pages and shared data for the next
        ' time it is shown.
        e.Cancel = True
        Me.Hide()
    End Sub

#Region " simple menu "

    ''' <summary>
    ''' Runs from the blank-slot menu and acts only when that menu was opened on a slot. A graph
    ''' from TireModeGraphProperties is placed only when it has at least one line; the side bar's
    ''' check-box events are re-run either way.
    ''' </summary>
    Private Sub CreateGraphItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateGraphItem.Click
        Dim cntl As Object
        Dim slot As TORDENEX_Grid2Slot
        Dim graph As TireGraph

        cntl = DirectCast(sender, MenuItem).GetContextMenu.SourceControl
        If Not TypeOf (cntl) Is TORDENEX_Grid2Slot Then
            Return
        End If
        slot = DirectCast(cntl, TORDENEX_Grid2Slot)

        If Me.CommonDataObject Is Nothing Then
            Return
        End If

        Dim popup As New TireModeGraphProperties
        graph = popup.NewTireGraph(Me.CommonDataObject)
        If graph IsNot Nothing AndAlso graph.lines.Count > 0 Then
            Dim vis As New QUASATOR_GraphVisualization(graph)
            slot.Contents = vis
        End If
        Me.TireModeSideBar1.TireSelectionPanel1.callAllCheckBoxEvents()
    End Sub

    Private Sub EditGraphAppearance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditGraphAppearance.Click
        Dim cntl As Control
        Dim GraphVis As QUASATOR_GraphVisualization

        cntl = DirectCast(sender, MenuItem).GetContextMenu.SourceControl
        If TypeOf (cntl) Is QUASATOR_GraphVisualization Then
            GraphVis = DirectCast(cntl, QUASATOR_GraphVisualization)
            If GraphVis.GraphObject IsNot Nothing Then
                Dim x As New TORDENEX_lineappedittest()
                ' The graph is cast to TireGraph, so a GraphObject of another type throws here;
                ' the editor opens non-modally.
                x.SetGraph(DirectCast(GraphVis.GraphObject, TireGraph))
                x.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the graph with the edited one from TireModeGraphProperties, then resets the view
    ''' and curve-fit menu to a known state before redrawing.
    ''' </summary>
    Private Sub EditGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditGraph.Click
        Dim cntl As Control
        Dim graphvis As QUASATOR_GraphVisualization

        cntl = DirectCast(sender, MenuItem).GetContextMenu.SourceControl
        If TypeOf (cntl) Is QUASATOR_GraphVisualization Then
            graphvis = DirectCast(cntl, QUASATOR_GraphVisualization)
            If graphvis.GraphObject IsNot Nothing Then
                Dim popup As New TireModeGraphProperties
                graphvis.GraphObject = popup.EditTireGraph(DirectCast(graphvis.GraphObject, TireGraph))
                ' All four axis limits go back to "Auto", so fixed limits from the old graph do
                ' not carry over to the edited one.
                graphvis.View.XRange.Min = "Auto"
                graphvis.View.XRange.Max = "Auto"
                graphvis.View.YRange.Min = "Auto"
                graphvis.View.YRange.Max = "Auto"


                ' The curve-fit choice returns to the original line for one curve.
                graphvis.mnuSecondOrderAll.Checked = False
                graphvis.mnuSecondOrderOne.Checked = False
                graphvis.mnuThirdOrderAll.Checked = False
                graphvis.mnuThirdOrderOne.Checked = False
                graphvis.mnuOriginalLineOne.Checked = True
                If graphvis.haveCurveFits = True Then
                    ' The curve-fit submenu is assembled only when it is not yet in the context
                    ' menu, so repeated edits do not add its items twice.
                    If Not graphvis.ContextMenu.MenuItems.Contains(graphvis.mnuCurveFit) Then
                        graphvis.mnuOriginalLine.MenuItems.Add(graphvis.mnuOriginalLineOne)
                        graphvis.mnuOriginalLine.MenuItems.Add(graphvis.mnuOriginalLineAll)
                        graphvis.mnuSecondOrder.MenuItems.Add(graphvis.mnuSecondOrderOne)
                        graphvis.mnuSecondOrder.MenuItems.Add(graphvis.mnuSecondOrderAll)
                        graphvis.mnuThirdOrder.MenuItems.Add(graphvis.mnuThirdOrderOne)
                        graphvis.mnuThirdOrder.MenuItems.Add(graphvis.mnuThirdOrderAll)
                        graphvis.mnuFirstOrder.MenuItems.Add(graphvis.mnuFirstOrderOne)
                        graphvis.mnuFirstOrder.MenuItems.Add(graphvis.mnuFirstOrderAll)
                        graphvis.mnuCurveFit.MenuItems.Add(graphvis.mnuOriginalLine)
                        graphvis.mnuCurveFit.MenuItems.Add(graphvis.mnuSecondOrder)
                        graphvis.mnuCurveFit.MenuItems.Add(graphvis.mnuThirdOrder)
                        graphvis.ContextMenu.MenuItems.Add(graphvis.mnuCurveFit)
                    End If
                    graphvis.mnuCurveFit.Visible = True
                    graphvis.mnuThirdOrder.Visible = True
                    graphvis.mnuSecondOrder.Visible = True
                    graphvis.mnuOriginalLine.Visible = True
                    graphvis.mnuSecondOrderAll.Visible = True
                    graphvis.mnuSecondOrderOne.Visible = True
                    graphvis.mnuThirdOrderAll.Visible = True
                    graphvis.mnuThirdOrderOne.Visible = True
                    graphvis.mnuFirstOrderAll.Visible = True
                    graphvis.mnuFirstOrderOne.Visible = True
                Else
                    graphvis.mnuCurveFit.Visible = False
                    graphvis.mnuThirdOrder.Visible = False
                    graphvis.mnuSecondOrder.Visible = False
                    graphvis.mnuOriginalLine.Visible = False
                    graphvis.mnuSecondOrderAll.Visible = False
                    graphvis.mnuSecondOrderOne.Visible = False
                    graphvis.mnuThirdOrderAll.Visible = False
                    graphvis.mnuThirdOrderOne.Visible = False
                End If
                graphvis.Update_ContextMenu()

                graphvis.Refresh_Graph()
            End If
        End If
        ' Side-bar check-box events are re-run after every edit attempt, including when the menu
        ' source was not a graph.
        Me.TireModeSideBar1.TireSelectionPanel1.callAllCheckBoxEvents()
    End Sub

    ''' <summary>
    ''' Disposes the menu of the slot that held the deleted graph, ignoring disposal errors, then
    ''' unsubscribes itself so the graph no longer calls back into this form.
    ''' </summary>
    Private Sub GraphDeletedHandler(ByVal sender As QUASATOR_GraphVisualization)
        If sender.Parent IsNot Nothing AndAlso TypeOf (sender.Parent) Is TORDENEX_Grid2Slot Then
            With DirectCast(sender.Parent, TORDENEX_Grid2Slot)
                If .ContextMenu IsNot Nothing Then
                    Try
                        .ContextMenu.Dispose()
                        .ContextMenu = Nothing
                    Catch ex As Exception
                    End Try
                End If
            End With
        End If
        RemoveHandler sender.Deleted, AddressOf GraphDeletedHandler
    End Sub

    ''' <summary>
    ''' Reached from a slot's "Delete Graph" item or from the graph menu's delete item; from a graph
    ''' it climbs to the parent slot. The slot is deselected before it is deleted from the grid.
    ''' </summary>
    Private Sub DeleteGraphHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteGraphItem.Click
        Dim cntl As Control

        cntl = DirectCast(sender, MenuItem).GetContextMenu.SourceControl
        If TypeOf (cntl) Is QUASATOR_GraphVisualization Then
            cntl = cntl.Parent
        End If

        If TypeOf (cntl) Is TORDENEX_Grid2Slot Then
            Dim slot As TORDENEX_Grid2Slot
            Dim grid As TORDENEX_Grid2

            slot = DirectCast(cntl, TORDENEX_Grid2Slot)
            ' DirectCast requires the slot's parent to be a TORDENEX_Grid2, and anything else
            ' throws.
            grid = DirectCast(slot.Parent, TORDENEX_Grid2)

            grid.DeleteSelection(slot)
            grid.DeleteItem(DirectCast(cntl, TORDENEX_Grid2Slot))
        End If
    End Sub

    Private Sub GraphWriter(ByVal obj As Object, ByVal bw As BinaryWriter)
        ' The type name is always written, so GraphReader can tell what follows; only graph
        ' visualizations write further data.
        bw.Write(obj.GetType.Name)
        If TypeOf (obj) Is QUASATOR_GraphVisualization Then
            Dim vis As QUASATOR_GraphVisualization = DirectCast(obj, QUASATOR_GraphVisualization)
            vis.GVis_Save(bw, Nothing, Nothing, Nothing, Nothing, True)
        End If
    End Sub

    Private Function GraphReader(ByVal br As BinaryReader, ByVal slot As TORDENEX_Grid2Slot) As Object
        Dim name As String = br.ReadString
        ' Unknown type names read nothing more and return Nothing, leaving the slot unset.
        Select Case name
            Case GetType(QUASATOR_GraphVisualization).Name
                Dim gvis As New QUASATOR_GraphVisualization
                ' TireMode_GraphPre is the factory for the loaded graph, with common in its
                ' argument array, so every loaded graph is bound to this form's shared data.
                gvis.GVis_Load(br, AddressOf TireMode_GraphPre, New Object() {CommonDataObject}, Nothing, Nothing)
                slot.Contents = gvis
                Return gvis
            Case Else
                Return Nothing
        End Select
    End Function

    Private Function TireMode_GraphPre(ByVal bw As BinaryReader, ByVal args() As Object) As QUASATOR_GraphInterface
        ' args(0) must be a CommonData; the reader is not used here.
        Return New TireGraph(DirectCast(args(0), CommonData))
    End Function

    Private Sub EditGraphProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditGraphProperties.Click
        If TypeOf (sender) Is MenuItem Then
            Dim cntl As Control
            Dim slot As TORDENEX_Grid2Slot = Nothing
            Dim grid As TORDENEX_Grid2 = Nothing

            With DirectCast(sender, MenuItem)
                cntl = .GetContextMenu.SourceControl
            End With

            ' Walks up from the menu's source control, noting the last slot seen, and stops at the
            ' first grid; with both found the slot is selected so the property editor opens on it.
            Do While cntl IsNot Nothing
                If TypeOf (cntl) Is TORDENEX_Grid2Slot Then
                    slot = DirectCast(cntl, TORDENEX_Grid2Slot)
                End If
                If TypeOf (cntl) Is TORDENEX_Grid2 Then
                    grid = DirectCast(cntl, TORDENEX_Grid2)
                    Exit Do
                End If
                cntl = cntl.Parent
            Loop

            If slot IsNot Nothing AndAlso grid IsNot Nothing Then
                grid.TrySelect(slot, Keys.None)
            End If
        End If

        ' The property editor is shown even when no slot or grid was found.
        Singletons.GridPropertyEditor2Instance().Show()
    End Sub

#End Region

#Region " Results Properties "


    Private Sub mnu_Templates_NewTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Templates_NewTemplate.Click
        Dim answer As DialogResult

        ' Yes saves first and aborts if the save dialog is cancelled; No discards the current
        ' pages.
        If ResultsTabs.TabCount > 0 Then
            answer = MessageBox.Show(Singletons.TopMostWindow, "Save current template first?", "QUASATOR TireAnalyzer", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If answer = DialogResult.Cancel Then
                Exit Sub
            ElseIf answer = DialogResult.Yes Then
                answer = GUI_SaveTemplate()
                If answer = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        NewTemplate()
    End Sub


    Private Sub mnu_LoadTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Templates_LoadTemplate.Click
        GUI_OpenTemplate()
    End Sub
#End Region

#End Region


    ''' <summary>
    ''' Disposes the per-slot menu made by SlotSetHandler and restores the cursor when a slot is
    ''' emptied.
    ''' </summary>
    Private Sub SlotClearedHandler(ByVal sender As TORDENEX_Grid2Slot, ByVal contents As Control)
        If sender.ContextMenu IsNot Nothing Then
            sender.ContextMenu.Dispose()
            sender.ContextMenu = Nothing
        End If
        sender.Cursor = Cursors.Default
    End Sub

    Private Sub SlotSetHandler(ByVal sender As TORDENEX_Grid2Slot, ByVal contents As Control)
        If contents Is Nothing Then Exit Sub
        ' Graphs share GraphContextMenu and get a Deleted hook; the slot itself gets its own menu
        ' with "Delete Graph" and a hand cursor.
        If TypeOf (contents) Is QUASATOR_GraphVisualization Then
            Dim g As QUASATOR_GraphVisualization = DirectCast(contents, QUASATOR_GraphVisualization)
            g.ContextMenu = GraphContextMenu
            AddHandler g.Deleted, AddressOf GraphDeletedHandler

            ' Each slot gets a new menu because SlotClearedHandler and GraphDeletedHandler dispose
            ' it; a shared one would be disposed for every slot.
            sender.ContextMenu = New ContextMenu
            sender.ContextMenu.MenuItems.Add("Delete Graph", AddressOf DeleteGraphHandler)
            sender.Cursor = Cursors.Hand
        Else
            sender.ContextMenu = New ContextMenu
        End If
    End Sub

    Public Sub mnu_TabAddPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_TabAddPage.Click, mnu_Templates_AddTab.Click
        Dim newName As String

        newName = InputBox("Tab name:", "Create Tab", "New Results Page")
        If newName IsNot Nothing AndAlso newName.Length > 0 Then
            AddResultsPage(newName)
            ' AddResultsPage appends, so the last index selects the new page.
            ResultsTabs.SelectedIndex = ResultsTabs.TabPages.Count - 1
        End If
    End Sub

    Public Sub mnu_Templates_RemoveTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Templates_RemoveTab.Click
        RemoveResultsPage(ResultsTabs.SelectedTab)
    End Sub

    Private Sub mnu_TabDeletePage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_TabDeletePage.Click
        If TypeOf (sender) Is MenuItem Then
            Dim menu As MenuItem = DirectCast(sender, MenuItem)
            Dim cmenu As ContextMenu = menu.GetContextMenu
            If cmenu IsNot Nothing Then
                ' The check looks only at the immediate base type: a plain TabPage, whose base is
                ' Panel, does not pass, nor does a type derived two levels below TabPage.
                If cmenu.SourceControl IsNot Nothing AndAlso cmenu.SourceControl.GetType.BaseType Is GetType(TabPage) Then
                    Dim tabpg As TabPage = DirectCast(cmenu.SourceControl, TabPage)
                    RemoveResultsPage(tabpg)
                End If
            End If
        End If
    End Sub

    Private Sub mnu_TabRenamePage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_TabRenamePage.Click
        If TypeOf (sender) Is MenuItem Then
            Dim menu As MenuItem = DirectCast(sender, MenuItem)
            Dim cmenu As ContextMenu = menu.GetContextMenu
            If cmenu IsNot Nothing Then
                If cmenu.SourceControl IsNot Nothing AndAlso cmenu.SourceControl.GetType.BaseType Is GetType(TabPage) Then
                    Dim tabpg As TabPage = DirectCast(cmenu.SourceControl, TabPage)
                    Dim newName As String

                    newName = InputBox("Change tab name:", "Rename Tab", tabpg.Text)
                    If newName IsNot Nothing AndAlso newName.Length > 0 Then
                        tabpg.Text = newName
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub mnu_TabDuplicatePage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_TabDuplicatePage.Click
        If TypeOf (sender) Is MenuItem Then
            Dim menu As MenuItem = DirectCast(sender, MenuItem)
            Dim cmenu As ContextMenu = menu.GetContextMenu
            If cmenu IsNot Nothing Then
                If cmenu.SourceControl IsNot Nothing AndAlso cmenu.SourceControl.GetType.BaseType Is GetType(TabPage) Then

                    Dim tabpg As TabPage = DirectCast(cmenu.SourceControl, TabPage)
                    If TypeOf (tabpg) Is ResultPane2 Then
                        'Use MemoryStream to copy the tab page contents
                        Dim stream As New MemoryStream
                        Dim sw As New BinaryWriter(stream)
                        Dim rp2 As ResultPane2
                        Dim newRP2 As ResultPane2

                        rp2 = DirectCast(tabpg, ResultPane2)
                        rp2.WriteTemplate(sw, AddressOf GraphWriter)
                        sw.Flush()
                        stream.Position = 0

                        Dim sr As New BinaryReader(stream)
                        newRP2 = AddResultsPage(tabpg.Text & " copy")
                        newRP2.ReadTemplate(sr, AddressOf GraphReader)
                        sr.Close()
                        sw.Close()
                        stream.Close()

                        'shuffle the new tabpage to the next position
                        ResultsTabs.SuspendLayout()
                        ' The index just after the original page is where the copy goes.
                        Dim idxOrig As Integer = ResultsTabs.TabPages.IndexOf(tabpg) + 1

                        ' Moving the copy shifts the tabs after the target one place on. With
                        ' A,B,C and A duplicated, the copy D moves from 3 to 1, giving A,D,B,C.
                        ' (Mono's TabPages.Item setter removes the page that stood at the index.)
                        ResultsTabs.TabPages.Remove(newRP2)
                        ResultsTabs.TabPages.Insert(idxOrig, newRP2)
                        ResultsTabs.ResumeLayout()

                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Records the selected index in Singletons.idxResultTab and shows the position: SelectedIndex
    ''' 1 of three tabs gives "Viewing tab 2 of 3.".
    ''' </summary>
    Public Sub SetupStatusBar()
        If ResultsTabs Is Nothing Then Exit Sub
        Singletons.idxResultTab = ResultsTabs.SelectedIndex

        If ResultsTabs.TabCount <> 0 Then
            TireModeSideBar1.StatusBar1.Text = ("Viewing tab " & (ResultsTabs.SelectedIndex + 1).ToString & " of " & ResultsTabs.TabCount.ToString & ".")
        Else
            TireModeSideBar1.StatusBar1.Text = ("")
        End If
    End Sub

    ''' <summary>
    ''' Redraws every graph in each grid placed directly on a page, then updates the status text;
    ''' any exception is swallowed. Unlike SetupStatusBar it does not update
    ''' Singletons.idxResultTab.
    ''' </summary>
    Private Sub StatusBarChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResultsTabs.SelectedIndexChanged, ResultsTabs.TabIndexChanged
        If ResultsTabs Is Nothing Then Exit Sub
        Try
            For Each p As TabPage In ResultsTabs.TabPages
                For Each cntl As Control In p.Controls
                    If TypeOf cntl Is TORDENEX_Grid2 Then
                        Dim g2 As TORDENEX_Grid2 = DirectCast(cntl, TORDENEX_Grid2)

                        For ix As Integer = 0 To (g2.slotLength - 1)
                            For Each slot_cntl As Control In g2.Slots(ix).Controls
                                If TypeOf slot_cntl Is QUASATOR_GraphVisualization Then
                                    Dim g As QUASATOR_GraphVisualization = DirectCast(slot_cntl, QUASATOR_GraphVisualization)
                                    g.Refresh_Graph()

                                End If
                            Next
                        Next
                    End If
                Next
            Next
            If TireModeSideBar1 IsNot Nothing Then

                If ResultsTabs.TabCount <> 0 Then
                    TireModeSideBar1.StatusBar1.Text = ("Viewing tab " & (ResultsTabs.SelectedIndex + 1).ToString & " of " & ResultsTabs.TabCount.ToString & ".")
                Else
                    TireModeSideBar1.StatusBar1.Text = ("")
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ResultsTabs_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ResultsTabs.MouseDown
        If e.Button = MouseButtons.Right AndAlso ResultsTabs.SelectedTab IsNot Nothing Then
            ' TabMenu opens on the selected page, which the tab delete, rename and duplicate
            ' handlers read back as the menu's SourceControl.
            TabMenu.Show(ResultsTabs.SelectedTab, e.Location)
        End If
    End Sub

    Private Sub TireModeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Maximized again once loaded; the constructor already set this before the handle existed.
        WindowState = FormWindowState.Maximized
    End Sub
End Class
