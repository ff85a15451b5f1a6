' Shows a tab control in which each tab hosts a VehicleStateEditor for one vehicle state held in a
' shared CommonData, and each tab index is kept equal to its state index. States come from a
' comma-delimited file or from clipboard text. Both are parsed into StateVariables_Double objects,
' which are appended to CommonData before the tabs are rebuilt; SaveVehicleStatesFile writes the
' same layout that the file parser reads. Selecting a tab makes that state current in CommonData,
' raises its change event, and saves and restores the zoom of each result graph for each state.
' SetCommonData must supply the CommonData before most handlers do anything, and Option Compare
' Text makes the = and <> string tests in this file case-insensitive.
Option Compare Text

Public Class VehicleStatesPanel
    ''' <summary>
    ''' The kinds of state-name suffix that Singletons.typeOfSuffix holds.
    ''' </summary>
    Public Enum SufType
        Letter = 0
        Number = 1
        Custom = 2
    End Enum

    ''' <summary>
    ''' Shared state store supplied through SetCommonData. It is Nothing until then, and several
    ''' handlers return early while it is Nothing.
    ''' </summary>
    Private common As CommonData

    ' data for states....
    Protected Shared ExperimentName As String
    Protected Shared FileLocation As String
    Protected Shared Filename As String
    Protected Shared ModelType As String
    Protected Shared ModelName As String
    Protected Shared SimScript As String
    Protected Shared SimStrategy As String
    Protected Shared DesignType As String
    Protected Shared NumberRuns As Integer
    Protected Shared RunOrder As String
    Protected Shared FactorCount As Integer
    Protected Shared ResponseCount As Integer
    Protected Shared DateGenerated As String
    Protected Shared InsightVersion As String
    Protected Shared Map As String
    Protected Shared Req As String
    Protected Shared PiDataset As String
    Protected Shared LfOffset As String
    Protected Shared RfOffset As String
    Protected Shared LrOffset As String
    Protected Shared RrOffset As String
    Protected Shared Factors As FactorList
    Protected Shared MyModel As Model
    Protected Shared Responses As ResponseList
    Protected Shared Constants As ResponseList
    Protected Shared Turns() As String
    ''' <summary>
    ''' Number of filled entries in Turns, rebuilt from zero by CreateTurnArray.
    ''' </summary>
    Protected Shared TurnCount As Integer = 0
    ''' <summary>
    ''' Fixed array of 20 slots, indexes 0 to 19.
    ''' </summary>
    Protected Shared DOEnotes(19) As String

    ''' <summary>
    ''' Path of the last file that was loaded or saved successfully, shared by all instances of the
    ''' panel.
    ''' </summary>
    Private Shared filepath As String

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        common = Nothing ' ==> important, search for common object
        ' Each session update rebuilds the tabs through CommonDataChanged. The handler reads
        ' common without a null check, so SetCommonData must have run before the event fires.
        AddHandler Singletons.UpdateSessionEvent, AddressOf CommonDataChanged
    End Sub
    Private Sub CommonDataChanged(sender As Object, e As EventArgs)

        ' Discards every existing tab and builds one tab per state, in state order, so that tab i
        ' edits state i.
        VehicleStatesTabs.TabPages.Clear()
        For i As Integer = 0 To common.StateCount - 1

            Dim newState As New VehicleStateEditor(common, i)
            Dim newTab As New TabPage(newState.ToString())
            newTab.Tag = newState
            newTab.Controls.Add(newState)
            VehicleStatesTabs.TabPages.Add(newTab)
            ' The editor is sized to the page after the page is added, so it fills the tab it was
            ' placed in.
            newState.Size = newTab.Size
            ' Selects the tab of CommonData's current state. This raises SelectedIndexChanged,
            ' which sets that same state again and refreshes the graphs.
            If (common.GetState(i) Is common.GetCurrentState()) Then
                VehicleStatesTabs.SelectedIndex = i
            End If
            newState.UpdateGUIFromData()
            Call showButtons()
        Next


    End Sub
    ''' <summary>
    ''' Stores the CommonData that every handler reads and changes. Until this runs, adding,
    ''' removing, loading and tab-change handling do nothing.
    ''' </summary>
    Public Sub SetCommonData(ByRef data As CommonData)
        common = data
    End Sub

    Private Sub AddTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddTab.Click
        If Not common Is Nothing Then
            ' AddState returns the new state's index, or a negative value when no state was added,
            ' in which case no tab is created.
            Dim i As Integer = common.AddState()
            If i >= 0 Then
                Dim newState As New VehicleStateEditor(common, i)
                Dim newTab As New TabPage(newState.ToString())
                newTab.Tag = newState
                newTab.Controls.Add(newState)
                ' The new tab is appended last, which keeps tab index equal to state index as long
                ' as AddState appends at the end.
                VehicleStatesTabs.TabPages.Add(newTab)
                newState.Size = newTab.Size
                ' Selecting the new tab raises SelectedIndexChanged, which makes the new state
                ' current in common.
                VehicleStatesTabs.SelectedTab = newTab
            End If
        End If
        Call showButtons()
    End Sub

    Private Sub RemoveTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveTab.Click
        If Not VehicleStatesTabs.SelectedTab Is Nothing Then
            Dim r = MessageBox.Show(NorleLor.Singletons.TopMostWindow, _
            "Delete " & VehicleStatesTabs.SelectedTab.Text & "?", _
            "Remove State", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If r = Windows.Forms.DialogResult.Yes Then
                If Not common Is Nothing Then
                    ' The editor stored in the tab's Tag supplies the state number to remove.
                    common.RemoveState(CType(VehicleStatesTabs.SelectedTab.Tag, VehicleStateEditor).stateNumber)
                    ' Starts at the selected tab and decrements the state number of each editor
                    ' from there to the end. Once the selected tab is removed, the tabs after it
                    ' move down one place and their editors again hold their new indexes.
                    For i As Integer = VehicleStatesTabs.SelectedIndex To VehicleStatesTabs.TabCount - 1
                        CType(VehicleStatesTabs.TabPages(i).Tag, VehicleStateEditor).stateNumber -= 1
                    Next
                    VehicleStatesTabs.TabPages.Remove(VehicleStatesTabs.SelectedTab)
                End If
            End If
        End If
        Call showButtons()
    End Sub

    ''' <summary>
    ''' Makes the selected tab's state current and then keeps a per-state zoom for each non-contour
    ''' graph in the visible results grid. Example with three tabs, a graph last shown for state 0,
    ''' and a switch to state 2: zoomViews is resized to 3 and the current view is saved in slot 0.
    ''' Slot 2 is still empty, so startingRange is applied. After the redraw, the view is saved in
    ''' slot 2 and previousIndex becomes 2.
    ''' </summary>
    Private Sub VehicleStatesTabs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VehicleStatesTabs.SelectedIndexChanged
        If common Is Nothing Then Return
        If VehicleStatesTabs Is Nothing Then Return
        If VehicleStatesTabs.SelectedTab Is Nothing Then Return

        Dim pastStateIndex As Integer
        ' Captured before SetState so that the state being left can be used as a fallback slot for
        ' saving the graph view.
        pastStateIndex = common.currentStateIndex

        common.SetState(CType(VehicleStatesTabs.SelectedTab.Tag, VehicleStateEditor).stateNumber)

        Dim vehicleMain As VehicleModeForm = Singletons.myMain.vehicleMode
        ' Raised before the graph pass, so listeners update for the new state before the zoom
        ' ranges are restored.
        common.events.Raise_DataChangedEvent(common)

        ' BUG FIX 13400
        If vehicleMain.ResultsTabs.TabCount = 0 Then
            Return
        End If

        ' Returns when the results tab has no controls. Otherwise, the first control of the
        ' selected results tab is expected to be the grid, and CType throws if it is not.
        If vehicleMain.ResultsTabs.SelectedTab.Controls.Count = 0 Then
            Return
        End If

        Dim mygrid As TORDENEX_Grid2 = CType(vehicleMain.ResultsTabs.SelectedTab.Controls(0), TORDENEX_Grid2)
        For i As Integer = 0 To mygrid.slotLength - 1
            ' And evaluates both sides, which is harmless here because TypeOf on Nothing simply
            ' yields False.
            If ((Not mygrid(i).Contents Is Nothing) And TypeOf (mygrid(i).Contents) Is QUASATOR_GraphVisualization) Then
                Dim graphVis As QUASATOR_GraphVisualization = CType(mygrid(i).Contents, QUASATOR_GraphVisualization)
                'NOTE: ContourGraph does not support Views.
                If Not TypeOf (graphVis.graph) Is QUASATOR_ContourGraph Then
                    'The following line of code is to allow scale memory.
                    'BUG 48044
                    ReDim Preserve graphVis.zoomViews(VehicleStatesTabs.TabCount - 1)
                    ' Saves the outgoing view into the first valid slot found, in this order: the
                    ' index this graph was last shown for, then common's previous state, then the
                    ' tab recorded on mouse entry. An index of -1 or one past the resized array is
                    ' skipped.
                    If (graphVis.previousIndex <> -1 And graphVis.previousIndex < graphVis.zoomViews.Length) Then
                        graphVis.zoomViews(graphVis.previousIndex) = CType(graphVis.View.Clone, QUASATOR_GraphViewSettings)
                    ElseIf (pastStateIndex <> -1 And pastStateIndex < graphVis.zoomViews.Length) Then
                        graphVis.zoomViews(pastStateIndex) = CType(graphVis.View.Clone, QUASATOR_GraphViewSettings)
                    ElseIf (oldStateIndex <> -1 And oldStateIndex < graphVis.zoomViews.Length) Then
                        graphVis.zoomViews(oldStateIndex) = CType(graphVis.View.Clone, QUASATOR_GraphViewSettings)
                    End If
                    'if zoomViews is not empty then
                    If (Not graphVis.zoomViews(VehicleStatesTabs.SelectedIndex) Is Nothing) Then
                        ' Restores all four axis limits from the view saved for the newly selected
                        ' state.
                        graphVis.View.XRange.Max = CType(graphVis.zoomViews(VehicleStatesTabs.SelectedIndex).Clone, QUASATOR_GraphViewSettings).XRange.Max
                        graphVis.View.XRange.Min = CType(graphVis.zoomViews(VehicleStatesTabs.SelectedIndex).Clone, QUASATOR_GraphViewSettings).XRange.Min
                        graphVis.View.YRange.Max = CType(graphVis.zoomViews(VehicleStatesTabs.SelectedIndex).Clone, QUASATOR_GraphViewSettings).YRange.Max
                        graphVis.View.YRange.Min = CType(graphVis.zoomViews(VehicleStatesTabs.SelectedIndex).Clone, QUASATOR_GraphViewSettings).YRange.Min
                    ElseIf (graphVis.startingRange IsNot Nothing) Then 'if zoomViews is empty then
                        ' On the first visit to a state, falls back to the graph's starting range.
                        graphVis.View.XRange.Max = CType(graphVis.startingRange.Clone, QUASATOR_GraphViewSettings).XRange.Max
                        graphVis.View.XRange.Min = CType(graphVis.startingRange.Clone, QUASATOR_GraphViewSettings).XRange.Min
                        graphVis.View.YRange.Max = CType(graphVis.startingRange.Clone, QUASATOR_GraphViewSettings).YRange.Max
                        graphVis.View.YRange.Min = CType(graphVis.startingRange.Clone, QUASATOR_GraphViewSettings).YRange.Min
                    ElseIf (graphVis.originalRangemin(0) IsNot Nothing And graphVis.originalrangemax(0) IsNot Nothing) Then
                        ' As a last fallback, element 0 of the original range arrays gives the X
                        ' limits and element 1 gives the Y limits.
                        graphVis.View.XRange.Max = graphVis.originalrangemax(0)
                        graphVis.View.XRange.Min = graphVis.originalRangemin(0)
                        graphVis.View.YRange.Max = graphVis.originalrangemax(1)
                        graphVis.View.YRange.Min = graphVis.originalRangemin(1)
                    End If
                    graphVis.RedrawGraph(graphVis.graph)
                    ' The redrawn view is stored for the selected state, and previousIndex is set
                    ' so the next switch saves into this slot.
                    graphVis.zoomViews(VehicleStatesTabs.SelectedIndex) = CType(graphVis.View.Clone, QUASATOR_GraphViewSettings)
                    graphVis.previousIndex = VehicleStatesTabs.SelectedIndex
                ElseIf TypeOf (graphVis.graph) Is QUASATOR_ContourGraph Then
                    With CType(graphVis.graph, QUASATOR_ContourGraph)
                        ' Contour graphs keep no zoom per state. Their tire's flag is set and they
                        ' are rebuilt from the new state's data.
                        Singletons.contourDataChanged(.tireIndex) = True
                        .UpdateContourGraph()
                        graphVis.Refresh_Graph()
                    End With
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reads a comma-delimited states file into an ArrayList of StateVariables_Double. The first
    ''' line must start with "Experiment Name:". The second line is skipped, and lines are then
    ''' scanned up to one containing "Tire States". Each state is a "[name]" header line, four
    ''' corner lines (LF, RF, LR, RR) holding load, slip angle, camber and slip ratio in columns 1
    ''' to 4, a line starting with "CG ", and a value line. Reading stops at end of file or at an
    ''' empty line. Format failures show a message and return Nothing.
    ''' </summary>
    Public Shared Function ParseVehicleStatesFile(ByVal path As String) As ArrayList

        Dim br As Boolean
        Dim line As String
        Dim tokens() As String

        Dim states As New ArrayList
        Dim errmsg As String = ""
        Dim cnt As Integer = 0

        Try
            ' The Using block closes the reader even when the early Return statements or an
            ' exception leave it.
            Using stream As New IO.StreamReader(path)

            line = stream.ReadLine
            tokens = line.Split(",")
            errmsg = "No 'Experiment Name' line found"
            If tokens(0) <> "Experiment Name:" Then
                MsgBox("Error Reading vehicle states CSV file:" & vbCrLf & path & vbCrLf & errmsg)
                Return Nothing
            End If

            stream.ReadLine()

            errmsg = "No 'Tire States' line found"
            Do
                line = stream.ReadLine
                ' Stops at end of file or at the first line containing "Tire States"; the header
                ' line itself is consumed here.
                br = line Is Nothing OrElse line.IndexOf("Tire States") >= 0
            Loop Until br
            If line Is Nothing Then
                MsgBox("Error Reading vehicle states CSV file:" & vbCrLf & path & vbCrLf & errmsg)
                Return Nothing
            End If

            Do While Not line Is Nothing AndAlso Len(line) > 0

                Dim st As New StateVariables_Double
                line = stream.ReadLine
                ' An empty line or end of file after a complete state ends the list normally.
                If line Is Nothing OrElse Len(line) = 0 Then Exit Do

                tokens = line.Split(",")
                st.turnLocationName = tokens(0) 'take turnLocationName
                ' For the header "[Turn 3],Vertical Load,..." the first token is "[Turn 3]".
                ' Splitting on "[" and then on "]" leaves "Turn 3".
                st.turnLocationName = st.turnLocationName.Split("[")(1)
                st.turnLocationName = st.turnLocationName.Split("]")(0)

                If Singletons.isSuffixUsed Then
                    Select Case Singletons.typeOfSuffix
                        Case SufType.Letter 'letter suffix
                            ' Letter suffix: with getSuffixPosition 2, the name becomes "Turn 3 ("
                            ' plus alpha(2) plus ")". The Number case gives "Turn 3 (3)" for the
                            ' same position.
                            st.turnLocationName = st.turnLocationName & " (" & Singletons.alpha(Singletons.getSuffixPosition) & ")"
                        Case SufType.Number
                            st.turnLocationName = st.turnLocationName & " (" & (Singletons.getSuffixPosition + 1).ToString & ")"
                        Case SufType.Custom
                            ' A custom suffix is appended after one space, without parentheses.
                            st.turnLocationName = st.turnLocationName & " " & Singletons.Custom_Suffix
                    End Select
                End If

                For i As Integer = 0 To 3

                    line = stream.ReadLine
                    tokens = line.Split(",")

                    st.load(i) = Double.Parse(tokens(1), Globalization.CultureInfo.InvariantCulture)
                    st.slipAngle(i) = Double.Parse(tokens(2), Globalization.CultureInfo.InvariantCulture)
                    st.camber(i) = Double.Parse(tokens(3), Globalization.CultureInfo.InvariantCulture)
                    If i = 0 Or i = 2 Then
                        ' Left-corner cambers (LF and LR) are negated on read, matching the
                        ' negation SaveVehicleStatesFile applies on write, so a saved value reads
                        ' back with its original sign.
                        st.camber(i) = -st.camber(i)
                    End If
                    st.slipRatio(i) = Double.Parse(tokens(4), Globalization.CultureInfo.InvariantCulture)
                Next

                errmsg = "No 'CG STATE, AX, AY, AZ, SPEED' line found"
                line = stream.ReadLine
                ' Text comparison makes this test case-insensitive. A line shorter than three
                ' characters throws, and the exception path reports the message prepared above.
                If line.Substring(0, 3) <> "CG " Then
                    MsgBox("Error Reading vehicle states CSV file:" & vbCrLf & path & vbCrLf & errmsg)
                    Return Nothing
                End If
                line = stream.ReadLine
                tokens = line.Split(",")
                ' The value line follows the "CG STATE, AX, AY, AZ, SPEED" layout: column 1 is
                ' longitudinal, column 2 is lateral, and column 4 is speed. Column 3 (AZ) is
                ' ignored.
                st.speed = Double.Parse(tokens(4), Globalization.CultureInfo.InvariantCulture)
                st.lateralAcceleration = Double.Parse(tokens(2), Globalization.CultureInfo.InvariantCulture)
                st.longitudinalAcceleration = Double.Parse(tokens(1), Globalization.CultureInfo.InvariantCulture)

                states.Add(st)

            Loop

            End Using

        Catch exp As Exception
            MsgBox("Error Reading vehicle states CSV file named:" & vbCrLf & path & vbCrLf & errmsg _
             & vbCrLf & exp.Message, MsgBoxStyle.Exclamation, "file format error")
            ' On any exception, suffixing is switched off and the result is Nothing.
            Singletons.isSuffixUsed = False
            states = Nothing
        End Try
        ' Runs only when the method reaches its end, including after an exception. When a suffix
        ' is in use, the position moves on so the next load gets the next letter or number. The
        ' early Return Nothing exits skip this step.
        If Singletons.isSuffixUsed Then Singletons.getSuffixPosition += 1 ' BUG 60484
        Return states
    End Function
    Private Sub LoadFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoadFile.Click
        If common Is Nothing Then Exit Sub

        ' Clears any suffix setting left over from an earlier load before this load begins.
        Singletons.isSuffixUsed = False 'reset it for the load read_in

        Dim states As ArrayList
        Dim drOverwrite As DialogResult
        Dim dr As DialogResult

        ' The first dialog chooses the source: Yes reads a file, any other result except Cancel
        ' reads the clipboard.
        Dim frm As New VehicleStatesOverwriteLoad(1)
        dr = frm.ShowDialog()
        frm.Dispose()

        If (dr = Windows.Forms.DialogResult.Cancel) Then
            Exit Sub
        End If

        ' The overwrite question appears only when tabs already exist. Otherwise drOverwrite keeps
        ' its default value, which matches neither branch below, and the new states are appended
        ' to whatever common holds.
        If VehicleStatesTabs.TabCount > 0 Then
            Dim frm2 As New VehicleStatesOverwriteLoad(0)
            drOverwrite = frm2.ShowDialog()
            frm2.Dispose()
            If (drOverwrite = Windows.Forms.DialogResult.Cancel) Then
                Exit Sub
            End If
        End If

        If (dr = Windows.Forms.DialogResult.Yes) Then
            Dim loadDialog As New OpenFileDialog

            loadDialog.RestoreDirectory = True
            Dim directorypath As String = My.Settings.ReadData_Path
            ' ReadData_Path holds the last file opened, so its directory is used. When the setting
            ' is empty, the Templates folder under the application data directory is used instead.
            If ("" = directorypath) Then
                directorypath = (Util.ApplicationData_Dir + "\Templates")
            Else
                directorypath = IO.Path.GetDirectoryName(directorypath)
            End If
            If (IO.Directory.Exists(directorypath)) Then
                loadDialog.InitialDirectory = directorypath
            End If

            loadDialog.Title = "Open QUASATOR TireAnalyzer Vehicle States file from .vst or .csv file"
            loadDialog.Filter = "QUASATOR TireAnalyzer Vehicle States file (.vst)|*.vst|Read Vehicle States from .csv file|*.csv"
            If (loadDialog.ShowDialog() <> DialogResult.OK) Then Exit Sub

            My.Settings.ReadData_Path = loadDialog.FileName
            states = ParseVehicleStatesFile(loadDialog.FileName)
            If Not IsNothing(states) Then
                ' filepath is updated only when the file parsed successfully.
                filepath = loadDialog.FileName
            End If

        Else
            states = Me.GetVehicleStatesFromClipboard()
        End If


        If (states Is Nothing) Then
            Singletons.isSuffixUsed = False
            Exit Sub
        End If

        ' Singletons.allowEvent is held False while the tabs are rebuilt and is set back to True
        ' afterwards.
        Singletons.allowEvent = False

        ' No: every existing state is discarded and the suffix position is reset, so the loaded
        ' states replace everything.
        If (drOverwrite = Windows.Forms.DialogResult.No) Then
            VehicleStatesTabs.TabPages.Clear()
            common.ClearStates()
            common.SetState(0)
            Singletons.isSuffixUsed = False
            Singletons.getSuffixPosition = 0
        ElseIf (drOverwrite = Windows.Forms.DialogResult.Yes) Then 'replace
            ' Yes: the existing states stay in common and only the tabs are cleared. All tabs, old
            ' and new, are rebuilt from common below.
            VehicleStatesTabs.TabPages.Clear()
            'if replace it's the same as updating session
        End If

        ' Loaded states are appended after any states kept, and one tab is built for every state
        ' in common.
        common.AddStates(states)
        For i As Integer = 0 To common.StateCount - 1

            Dim newState As New VehicleStateEditor(common, i)
            newState.UpdateGUIFromData()
            Dim newTab As New TabPage(newState.ToString())
            newTab.Tag = newState
            newTab.Controls.Add(newState)
            VehicleStatesTabs.TabPages.Add(newTab)
            newState.Size = newTab.Size
        Next
        ' Setting index 1 and then index 0 forces a real index change, so SelectedIndexChanged
        ' runs even if index 0 was already selected.
        VehicleStatesTabs.SelectedIndex = 1
        VehicleStatesTabs.SelectedIndex = 0 ' this is a work-around.

        Call showButtons()
        Singletons.allowEvent = True

        If (VehicleStatesTabs.TabPages.Count > 0) Then
            Dim vsEditor As VehicleStateEditor = CType(VehicleStatesTabs.TabPages(0).Controls(0), VehicleStateEditor)
            vsEditor.UpdateGUIFromData()

            ' Marks the data of every contour graph as changed so each one rebuilds against the
            ' loaded states.
            For i As Integer = 0 To Singletons.contourDataChanged.Length - 1
                Singletons.contourDataChanged(i) = True
            Next
        End If

        common.events.Raise_DataChangedEvent(common)
        common.RaiseDataChanged()
    End Sub

    Private Function GetVehicleStatesFromClipboard() As ArrayList
        Dim ClipboardData As String
        Try
            Dim iData As IDataObject = Clipboard.GetDataObject
            ClipboardData = CStr(iData.GetData(DataFormats.Text))
        Catch x As Exception
            MessageBox.Show("Could not read vehicle states text from Clipboard", "Clipboard Error", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try

        Dim Retval As New ArrayList

        Try
            ' Text with no "[" contains no state name and is rejected before any splitting is
            ' done.
            If ClipboardData.IndexOf("["c) < 0 Then
                MessageBox.Show("Bad format vehicle states turn name from Clipboard", "Vehicle States Error", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If

            Dim vstr() As String
            vstr = ClipboardData.Split("]")

            ' At least one "]" is required. Each "]" produces one state, with vstr(i + 1) holding
            ' the values after the i-th name.
            If Not vstr.Length - 1 > 0 Then
                MsgBox("Incorrect Data Format")
                Return Nothing
            End If

            Dim i As Integer

            Dim turnloc As String
            For i = 0 To vstr.Length - 2

                Dim s As New StateVariables_Double
                turnloc = vstr(1 + i)
                ' The i-th name is the text between the (i+1)-th "[" and the next "]".
                s.turnLocationName = ClipboardData.Split("[")(1 + i)
                s.turnLocationName = s.turnLocationName.Split("]")(0)

                If Singletons.isSuffixUsed Then
                    Select Case Singletons.typeOfSuffix
                        Case SufType.Letter 'letter suffix
                            s.turnLocationName = s.turnLocationName & " (" & Singletons.alpha(Singletons.getSuffixPosition) & ")"
                        Case SufType.Number
                            s.turnLocationName = s.turnLocationName & " (" & (Singletons.getSuffixPosition + 1).ToString & ")"
                        Case SufType.Custom
                            s.turnLocationName = s.turnLocationName & " " & Singletons.Custom_Suffix
                    End Select
                End If

                ' LOAD (FZ) order of corners is: LF, RF, LR, RR
                s.load(0) = Double.Parse(turnloc.Split(vbTab)(0))
                s.load(1) = Double.Parse(turnloc.Split(vbTab)(1))
                s.load(2) = Double.Parse(turnloc.Split(vbTab)(2))
                s.load(3) = Double.Parse(turnloc.Split(vbTab)(3).Split(" ")(1))
                ' SLIP ANGLE (SA) order of corners is: LF, RF, LR, RR
                s.slipAngle(0) = Double.Parse(turnloc.Split(vbTab)(3).Split(vbLf)(1))
                s.slipAngle(1) = Double.Parse(turnloc.Split(vbTab)(4))
                s.slipAngle(2) = Double.Parse(turnloc.Split(vbTab)(5))
                s.slipAngle(3) = Double.Parse(turnloc.Split(vbTab)(6).Split(" ")(1))
                ' CAMBER ANGLE (CA) order of corners is: LF, RF, LR, RR
                ' Left Tires IA is positive, Right Tires IA is Negative
                s.camber(0) = -Double.Parse(turnloc.Split(vbTab)(6).Split(vbLf)(1))
                s.camber(1) = Double.Parse(turnloc.Split(vbTab)(7))
                s.camber(2) = -Double.Parse(turnloc.Split(vbTab)(8))
                s.camber(3) = Double.Parse(turnloc.Split(vbTab)(9).Split(" ")(1))
                ' SLIP RATIO (SR) order of corners is: LF, RF, LR, RR
                s.slipRatio(0) = Double.Parse(turnloc.Split(vbTab)(9).Split(vbLf)(1))
                s.slipRatio(1) = Double.Parse(turnloc.Split(vbTab)(10))
                s.slipRatio(2) = Double.Parse(turnloc.Split(vbTab)(11))
                s.slipRatio(3) = Double.Parse(turnloc.Split(vbTab)(12).Split(" ")(1))

                s.lateralAcceleration = Double.Parse(turnloc.Split(vbTab)(12).Split(vbLf)(2))
                s.longitudinalAcceleration = Double.Parse(turnloc.Split(vbTab)(12).Split(vbLf)(1))
                s.speed = Double.Parse(turnloc.Split(vbTab)(12).Split(vbLf)(4))

                Retval.Add(s)

            Next

        Catch x As Exception
            MessageBox.Show("Bad format vehicle states text from Clipboard", "Vehicle States Error", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try

        ' Text that produced no states returns Nothing, which makes LoadFile_Click stop.
        If Retval.Count = 0 Then
            Return Nothing
        End If

        Return Retval
    End Function

    ''' <summary>
    ''' Fills Turns with turn names taken from response names, trying one naming pattern at a time.
    ''' First it looks for names containing "SPRING_MR_LF" (ignoring case) and takes the text after
    ''' the first "-". Only if none match does it try the prefixes "FZ_LF", "Vert_Load_LF average",
    ''' "Vertical Force RF-" and "LF_Vertical_Force-" in that order, moving to the next prefix only
    ''' while TurnCount is still 0. For example, "FZ_LF-Turn1" gives "Turn1".
    ''' </summary>
    Private Sub CreateTurnArray()
        Dim i As Integer
        Dim range As Integer = 0
        Dim springMrResults As Boolean = False
        If Not (Turns Is Nothing) Then
            ' Clearing blanks the old entries but keeps the array length. ReDim Preserve below
            ' resizes the array to match each new count.
            Array.Clear(Turns, 0, Turns.Length)
        End If
        TurnCount = 0
        For i = 0 To ResponseCount - 1

            ' Special code to create turnlist for SAR model (standardized responses)
            If (Responses(i).Name.ToUpper.IndexOf("SPRING_MR_LF") > -1) Then
                If Not springMrResults Then
                    springMrResults = True
                End If
                ReDim Preserve Turns(TurnCount)
                ' If the name has no "-", IndexOf returns -1 and the whole name is kept.
                Turns(TurnCount) = Responses(i).Name.Substring((Responses(i).Name.IndexOf("-") + 1))
                TurnCount = (TurnCount + 1)
            End If
        Next
        ' GHSP-2181 ADD SPRING M/R results list
        If Not springMrResults Then
            For i = 0 To ResponseCount - 1
                ' Special code to create turnlist if using a model that the ContourLoader does
                '    not know how to read VCTS tires from (GHSP-1602)
                Try
                    ' The test is case-insensitive under Option Compare Text, and names shorter
                    ' than the prefix throw inside the Try and are skipped.
                    If (Responses(i).Name.Substring(0, 5) = "FZ_LF") Then
                        ReDim Preserve Turns(TurnCount)
                        ' Skips the five prefix characters plus the one separator character after
                        ' them.
                        Turns(TurnCount) = Responses(i).Name.Substring(6)
                        TurnCount = (TurnCount + 1)
                    End If
                Catch ' name is too short to take substring
                End Try
            Next
            If TurnCount = 0 Then
                'BUG 54004: added spaces
                For i = 0 To ResponseCount - 1
                    ' Special code to create turnlist using special FBAR/VCTS name.
                    Try
                        If (Responses(i).Name.Substring(0, 20) = "Vert_Load_LF average") Then
                            ReDim Preserve Turns(TurnCount)
                            ' Skips the 20-character prefix and the separator after it.
                            Turns(TurnCount) = Responses(i).Name.Substring(21)
                            TurnCount = (TurnCount + 1)
                        End If
                    Catch ' name is too short to take substring
                    End Try
                Next
            End If
            ' This is a check for QASTM Data 
            If TurnCount = 0 Then
                'BUG 54004: added spaces
                For i = 0 To ResponseCount - 1
                    ' Special code to create turnlist using special QASTM name.
                    Try
                        ' Here the prefix already ends in "-", so the turn name starts right after
                        ' it at index 18.
                        If (Responses(i).Name.Substring(0, 18) = "Vertical Force RF-") Then
                            ReDim Preserve Turns(TurnCount)
                            Turns(TurnCount) = Responses(i).Name.Substring(18)
                            TurnCount = (TurnCount + 1)
                        End If
                    Catch ' name is too short to take substring
                    End Try
                Next
            End If
            'BUG 53000: Adding check for Project 2 Data 
            If TurnCount = 0 Then
                'BUG 54004: added spaces
                For i = 0 To ResponseCount - 1
                    ' Special code to create turnlist using special vertical force name.
                    Try
                        If (Responses(i).Name.Substring(0, 18) = "LF_Vertical_Force-") Then
                            ReDim Preserve Turns(TurnCount)
                            Turns(TurnCount) = Responses(i).Name.Substring(18)
                            TurnCount = (TurnCount + 1)
                        End If
                    Catch ' name is too short to take substring
                    End Try
                Next
            End If
        End If
    End Sub

    Private Sub btnSaveStates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveStates.Click

        Dim SaveDialog As New SaveFileDialog
        SaveDialog.Title = "Save QUASATOR TireAnalyzer Vehicle States file"
        SaveDialog.Filter = "Vehicle States as Comma-Delimited (.vst)|*.vst"
        SaveDialog.RestoreDirectory = True
        ' SaveData_Path may hold a directory or the last saved file name. When it is empty, the
        ' application data directory is used.
        Dim directorypath As String = String.Copy(My.Settings.SaveData_Path)
        If ("" = directorypath) Then
            directorypath = Util.ApplicationData_Dir
        ElseIf Not IO.Directory.Exists(directorypath) Then
            ' The setting holds the last saved file name, so only its directory is used.
            directorypath = IO.Path.GetDirectoryName(directorypath)
        End If
        If (IO.Directory.Exists(directorypath)) Then
            SaveDialog.InitialDirectory = directorypath
        End If

        If SaveDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        My.Settings.SaveData_Path = SaveDialog.FileName
        SaveVehicleStatesFile(SaveDialog.FileName)
    End Sub

    ''' <summary>
    ''' Writes every state of common to the file, replacing it.
    ''' </summary>
    Public Sub SaveVehicleStatesFile(ByVal fileName As String)
        ' The experiment name written on the first line is the chosen file name without its
        ' extension.
        Dim experimentName As String = IO.Path.GetFileNameWithoutExtension(fileName)
        filepath = fileName

        If IO.File.Exists(filepath) Then
            ' The old file is deleted first, so the states are never appended to an earlier file.
            IO.File.Delete(filepath)
        End If

        Dim fileNum As Integer

        fileNum = FreeFile()
        'data
        FileOpen(fileNum, filepath, OpenMode.Output)
        ' The header lines match what ParseVehicleStatesFile expects: "Experiment Name:" as the
        ' first token, one line that is skipped, then "Tire States".
        PrintLine(fileNum, "Experiment Name:," & experimentName)
        'PRINT HEADER
        PrintLine(fileNum, "V Factors:")
        PrintLine(fileNum, "Tire States:")
        For i As Integer = 0 To common.StateCount - 1

            Dim state As StateVariables_Double = common.GetState(i)
            Dim inv As IFormatProvider = Globalization.CultureInfo.InvariantCulture

            PrintLine(fileNum, "[" & state.turnLocationName & "],Vertical Load,Slip Angle,Camber,Slip Ratio")
            ' Left-corner cambers are written negated and ParseVehicleStatesFile negates them
            ' again; for example, a camber of 0.5 is stored as -0.5 and read back as 0.5.
            ' Invariant culture keeps "." as the decimal separator so the values parse on any
            ' machine.
            PrintLine(fileNum, "Left Front, " & state.load(0).ToString(inv) & ", " & state.slipAngle(0).ToString(inv) & ", " & (-state.camber(0)).ToString(inv) & ", " & state.slipRatio(0).ToString(inv))
            PrintLine(fileNum, "Right Front, " & state.load(1).ToString(inv) & ", " & state.slipAngle(1).ToString(inv) & ", " & state.camber(1).ToString(inv) & ", " & state.slipRatio(1).ToString(inv))
            PrintLine(fileNum, "Left Rear, " & state.load(2).ToString(inv) & ", " & state.slipAngle(2).ToString(inv) & ", " & (-state.camber(2)).ToString(inv) & ", " & state.slipRatio(2).ToString(inv))
            PrintLine(fileNum, "Right Rear, " & state.load(3).ToString(inv) & ", " & state.slipAngle(3).ToString(inv) & ", " & state.camber(3).ToString(inv) & ", " & state.slipRatio(3).ToString(inv))
            ' Starts with "CG ", which the parser checks before reading the value line.
            PrintLine(fileNum, "CG STATE, AX, AY, AZ, SPEED, ")
            ' The leading " , " leaves column 0 blank and the empty field leaves AZ blank, so
            ' speed lands in column 4 where the parser reads it. The leading spaces are accepted
            ' by Double.Parse.
            PrintLine(fileNum, " , " & state.longitudinalAcceleration.ToString(inv) & ", " & state.lateralAcceleration.ToString(inv) & ", , " & state.speed.ToString(inv))

        Next

        FileClose(fileNum)
    End Sub
    ''' <summary>
    ''' Adds up an estimated header width for every tab: the measured text width plus 44 pixels per
    ''' tab. It releases the Graphics it creates.
    ''' </summary>
    Private Sub showButtons()
        Dim len As Double = 0
        Dim Graphics As Graphics = VehicleStatesTabs.CreateGraphics()
        For Each tp As TabPage In VehicleStatesTabs.TabPages
            len = len + Graphics.MeasureString(tp.Text, VehicleStatesTabs.Font).Width + 44
        Next
        Graphics.Dispose()
    End Sub
    Private Sub VehicleStatesTabs_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VehicleStatesTabs.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Right-clicking renames the currently selected tab, not necessarily the tab under the
            ' pointer, and the prompt appears at the click position.
            Dim str As String = InputBox("Enter name", "New Name", VehicleStatesTabs.SelectedTab.Text, e.X, e.Y)
            ' InputBox returns an empty string when cancelled, so a cancel leaves the name
            ' unchanged.
            If str.Length > 0 Then
                VehicleStatesTabs.SelectedTab.Text = str
                ' Uses the tab index as the state index, relying on tabs and states staying in the
                ' same order.
                common.GetState(VehicleStatesTabs.SelectedIndex).turnLocationName = str
                Me.Invalidate()
                common.RaiseDataChanged()
            End If
        End If
    End Sub

    Private Sub btn_First_Click(sender As Object, e As EventArgs) Handles btn_First.Click
        ' Changing the index raises SelectedIndexChanged, which switches the current state and the
        ' graph views.
        VehicleStatesTabs.SelectedIndex = 0
    End Sub

    Private Sub btn_Last_Click(sender As Object, e As EventArgs) Handles btn_Last.Click
        ' With no tabs this sets -1, which leaves nothing selected.
        VehicleStatesTabs.SelectedIndex = VehicleStatesTabs.TabCount - 1
    End Sub
    ''' <summary>
    ''' Tab index recorded when the pointer enters the tab control. SelectedIndexChanged uses it as
    ''' the last fallback slot when saving the outgoing graph view.
    ''' </summary>
    Public oldStateIndex As Integer = -1

    Private Sub VehicleStatesTabs_MouseEnter(sender As Object, e As EventArgs) Handles VehicleStatesTabs.MouseEnter
        oldStateIndex = VehicleStatesTabs.SelectedIndex
    End Sub
End Class
