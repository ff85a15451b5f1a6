''' <summary>
''' Hosts the vehicle-mode window, which shows the result pages of one tire analysis at a time
''' beside a sidebar that shares one CommonData object with it. The constructors turn each entry of
''' analyses into an Analysis menu item. Clicking an item runs OptimizationCallback, which checks
''' that four tires are set, rebuilds ResultsTabs from that analysis's pages and sets shared flags
''' such as inAnalysis, inContourGraphs and inGains. Tab changes then flow through
''' StatusBarChangeResultsTabs and StatusBarChangeTireStateTabs, which refresh the status bar, the
''' summary panels and the graph styling. The position of each analysis in the array is relied on
''' throughout, since menu indexes, AnalysisNum values and numeric checks all assume that order.
''' </summary>
Public Class VehicleModeForm

    Private common As CommonData

    ''' <summary>
    ''' Same setup as the parameterless constructor, but the given size is applied after
    ''' InitializeComponent, so it replaces the designer size.
    ''' </summary>
    Public Sub New(_Size As Size)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Size = _Size

        common = New CommonData()

        ' The sidebar is handed the same CommonData instance this form reads its tires and states
        ' from.
        VM_Sidebar.CommonDataObject = common

        'Handles the event when something happens to the tire data
        AddHandler common.events.DataChangedEvent, AddressOf UpdateOptTitle


        ' Set here, before OptimizationCallback builds any analysis pages.
        QUASATOR_GraphVisualization.NewDefaultSize = New System.Drawing.Size(445, 405)

        ' Items are added in array order and each is mapped to its array index in analyses_hash,
        ' so DropDownItems(i) stands for analyses(i); Set_Analysis_Menu_InActive and
        ' Call_SinglePointAnalysis rely on that.
        For i = 0 To analyses.Length - 1
            Dim MenuItem As ToolStripMenuItem = New ToolStripMenuItem(analyses(i).ShortName)
            AddHandler MenuItem.Click, AddressOf OptimizationCallback
            analyses_hash.Add(MenuItem, i)
            mnu_Analysis.DropDownItems.Add(MenuItem)
        Next

        ' With a database holding several pressures every analysis is enabled; otherwise only the
        ' lateral and gains items stay enabled.
        Analysis_Menu_InActive_Flag = common.Tire_Database.Multiple_PSIs
        Call Set_Analysis_Menu_InActive(Analysis_Menu_InActive_Flag)

        ' Assigning the WithEvents field hooks StatusBarChangeTireStateTabs to the sidebar's
        ' vehicle state tabs.
        tabs = VM_Sidebar.VehicleStatesPanel1.VehicleStatesTabs

    End Sub

    ''' <summary>
    ''' Same setup as the sized constructor, leaving the window at its designer size.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        common = New CommonData()

        VM_Sidebar.CommonDataObject = common

        'Handles the event when something happens to the tire data
        AddHandler common.events.DataChangedEvent, AddressOf UpdateOptTitle


        QUASATOR_GraphVisualization.NewDefaultSize = New System.Drawing.Size(445, 405)

        For i = 0 To analyses.Length - 1
            Dim MenuItem As ToolStripMenuItem = New ToolStripMenuItem(analyses(i).ShortName)
            AddHandler MenuItem.Click, AddressOf OptimizationCallback
            analyses_hash.Add(MenuItem, i)
            mnu_Analysis.DropDownItems.Add(MenuItem)
        Next

        Analysis_Menu_InActive_Flag = common.Tire_Database.Multiple_PSIs
        Call Set_Analysis_Menu_InActive(Analysis_Menu_InActive_Flag)

        tabs = VM_Sidebar.VehicleStatesPanel1.VehicleStatesTabs

    End Sub

    ''' <summary>
    ''' Resets the form to show no analysis. current_analysis returns to -1, so the next menu pick
    ''' rebuilds the pages even for the analysis shown before.
    ''' </summary>
    Public Sub NewSession()
        For i As Integer = 0 To analyses.Length - 1
            If (analyses(i) IsNot Nothing) Then
                analyses(i).ClearGraphs()
            End If
        Next

        ResultsTabs.TabPages.Clear()
        current_analysis = -1

        GC.Collect()

    End Sub

    ''' <summary>
    ''' Empties all four tire slots, positions 0 to 3, in the shared data.
    ''' </summary>
    Public Sub Clear_Tires()
        For i As Integer = 0 To 3
            Call common.SetTire(i, Nothing, 0)
        Next

        GC.Collect()

    End Sub

    ''' <summary>
    ''' Does nothing when common is Nothing. Otherwise the database goes to common, the sidebar is
    ''' given the object again and the menu enables are recomputed from the new database's
    ''' Multiple_PSIs.
    ''' </summary>
    Public Sub SetTireDatabase(ByVal db As TireDatabase)
        If (common IsNot Nothing) Then
            Call common.SetTireDatabase(db)

            VM_Sidebar.CommonDataObject = common

            Analysis_Menu_InActive_Flag = common.Tire_Database.Multiple_PSIs
            Call Set_Analysis_Menu_InActive(Analysis_Menu_InActive_Flag)
        End If
    End Sub

    ReadOnly Property CommonDataObject As CommonData
        Get
            Return common
        End Get
    End Property


#Region "Accessor Variables"
    ''' <summary>
    ''' Index i is menu item i and AnalysisNum value i + 1, which is also the value inAnalysis
    ''' takes; index 6 (PressureBuildAnalysis) gives 7. Reordering or adding entries means updating
    ''' Set_Analysis_Menu_InActive, the numeric checks in OptimizationCallback and
    ''' StatusBarChangeResultsTabs, and Call_SinglePointAnalysis.
    ''' </summary>
    Public analyses() As QUASATOR_TireAnalysis = {New PressureOptimization, New ForcevsInflation, New CamberOptimization, New LateralOptimization, New FullCornerAnalysis, New GainsOptimization, New PressureBuildAnalysis}
    ''' <summary>
    ''' Maps each Analysis menu item to its index in analyses; OptimizationCallback looks the sender
    ''' up here.
    ''' </summary>
    Private analyses_hash As Hashtable = New Hashtable()
    ''' <summary>
    ''' True while OptimizationCallback replaces the result pages; StatusBarChangeResultsTabs skips
    ''' graph restyling while it is set.
    ''' </summary>
    Private ChangingAnalysis As Boolean = False
    Private Analysis_Menu_InActive_Flag As Boolean = False
    ''' <summary>
    ''' Index into analyses of the analysis on display, or -1 when none is.
    ''' </summary>
    Public current_analysis As Integer = -1
    Friend WithEvents tabs As TabControl
    ''' <summary>
    ''' Each value is one more than the analysis index, matching inAnalysis; 0 means no analysis.
    ''' </summary>
    Public Enum AnalysisNum As Integer
        _NoAnalysis = 0
        _PressureOptimization
        _ForcevsInflation
        _CamberOptimization
        _LateralOptimization
        _FullCornerAnalysis
        _GainsOptimization
        _PressureBuildAnalysis
    End Enum
#End Region


    ''' <summary>
    ''' Closing is cancelled and the form is hidden instead, so the same instance and its analyses
    ''' stay alive for reuse.
    ''' </summary>
    Private Sub VehicleModeForm_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub OptimizationCallback(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim new_analysis As Integer = -2

        ' -2 means there is nothing to show. When an analysis is already on display, a sender that
        ' is not a menu item, such as Nothing, falls back to index 3, the lateral analysis; a menu
        ' item sender overrides that with its own index.
        If (current_analysis >= 0 AndAlso analyses IsNot Nothing AndAlso current_analysis < analyses.Length) Then
            new_analysis = 3
        End If

        If (analyses_hash.Contains(sender)) Then
            new_analysis = analyses_hash.Item(sender)
        End If

        ' Reached only when no analysis is showing and the sender is not a known menu item.
        If (new_analysis < 0) Then
            Return
        End If


        'Protects against Analysis with out selecting 4 tires
        For i = 0 To 3
            ' Each of the four positions needs both the tire object and the tire. The first gap
            ' opens the tire manager and abandons the switch, leaving the current pages untouched.
            If (common.GetTireObject(i) Is Nothing OrElse common.GetTire(i) Is Nothing) Then
                MsgBox("Select all 4 tires before selecting an Analysis")
                VM_Sidebar.VM_TirePanel.btn_Manage_Tires_Click(Nothing, Nothing)
                Return
            End If
        Next

        ' inAnalysis follows AnalysisNum numbering and is set even when the same analysis is
        ' picked again.
        inAnalysis = new_analysis + 1

        If_PressureBuild_Analysis = ((7 = (new_analysis + 1)))

        ' if we are already displaying the new analysis, don't do anything
        If (new_analysis <> current_analysis) Then

            ' Layout stays suspended while pages are swapped; the early return below also resumes
            ' it, so suspend and resume stay paired.
            Call SuspendLayout()

            ' Clearing and adding pages fires ResultsTabs selection events, and this flag keeps
            ' their handler from restyling graphs on half-built pages.
            ChangingAnalysis = True

            'Remove all output tabs
            ResultsTabs.TabPages.Clear()

            ' This check runs after the result tabs were cleared. On return the tabs stay empty
            ' and current_analysis is reset to -1, so picking any analysis again rebuilds it.
            If (TypeOf analyses.ElementAt(new_analysis) Is FullCornerAnalysis) Then
                If VM_Sidebar.VehicleStatesPanel1.VehicleStatesTabs.TabCount < 2 Then
                    MsgBox("Full Corner Analysis needs at least 2 Vehicle States")
                    ChangingAnalysis = False
                    current_analysis = -1
                    Call ResumeLayout()
                    Return
                End If
            End If

            Dim an_copy As QUASATOR_TireAnalysis = analyses.ElementAt(new_analysis)
            ' Pages are built from the shared data. A page that fails to add is reported, and the
            ' remaining pages are still added.
            Dim pages As ArrayList = an_copy.GetPages(CommonDataObject, Me)
            For i As Integer = 0 To pages.Count - 1
                Try
                    ResultsTabs.TabPages.Add(pages.Item(i))
                Catch ex As Exception
                    ShowError("OptimizationCallback", ex)
                End Try
            Next

            ChangingAnalysis = False



            ' ActiveGrid2 changes only when the selected page is a ResultPane2; otherwise it keeps
            ' its earlier value, which StatusBarChangeResultsTabs then reads.
            If Not ResultsTabs.SelectedTab Is Nothing Then
                If (TypeOf ResultsTabs.SelectedTab Is ResultPane2) Then
                    ActiveGrid2 = CType(ResultsTabs.SelectedTab, ResultPane2).GridObject
                End If
            End If

            'changes the colors
            If VehicleColorsUpdates Then
                myMain.Update_VehicleMode_Graphs_FromPreferences()
            End If

            Call ResumeLayout()

            ' current_analysis is set only after the pages are in place, so the checks below use
            ' the new index. A value of 1 for current_analysis + 1 is the pressure analysis, which
            ' gets multiline tabs; 3 is the camber analysis, which has contour graphs.
            current_analysis = new_analysis

            If ((current_analysis + 1) = 1) Then
                'The tab control is multiline
                ResultsTabs.Multiline = True
            Else
                ResultsTabs.Multiline = False
            End If

            'checks to see if you are in the contour graphs
            If ((current_analysis + 1) = 3) Then
                inContourGraphs = True
            Else
                inContourGraphs = False
            End If

            VM_Sidebar.VM_TirePanel.btnUpdateContour.Visible = inContourGraphs

            'Added the if statement to Check if inGains will update correctly for updating the Corner Load Variable
            inGains = False

            ' Each branch sets the sidebar's pressure-range display, which is shown only for the
            ' pressure analysis. The pressure build branch leaves that display unchanged and hands
            ' the shared data to the analysis instead.
            If (TypeOf analyses.ElementAt(current_analysis) Is PressureOptimization) Then
                VM_Sidebar.VM_TirePanel.PsiRangeDisplay = True

            ElseIf (TypeOf analyses.ElementAt(current_analysis) Is LateralOptimization) Then

                VM_Sidebar.VM_TirePanel.PsiRangeDisplay = False

                For Each tp As TabPage In ResultsTabs.TabPages
                    ' Every page of this analysis must have a TORDENEX_Grid2 as its first control, or
                    ' the CType throws.
                    If (TypeOf CType(tp.Controls(0), TORDENEX_Grid2)(0).Contents Is LateralOpt_SummaryPanel) Then

                        Dim grid As TORDENEX_Grid2 = CType(tp.Controls(0), TORDENEX_Grid2)

                        ' Shrinking is triggered when the two lower slots with their padding
                        ' exceed the grid or the selected tab, or the grid is taller than the tab.
                        ' Every slot and the grid then shrink by the overflow plus 15. With slots
                        ' totalling 600 in a 500-high tab, difference is 600 - 500 + 15 = 115.
                        If ((grid(1).Size.Height _
                             + grid(1).DockPadding.Top _
                             + grid(1).DockPadding.Bottom _
                             + grid(2).Size.Height _
                             + grid(2).DockPadding.Top _
                             + grid(2).DockPadding.Bottom _
                             > (grid.Height + 0)) _
                             Or (grid(1).Size.Height _
                            + grid(1).DockPadding.Top _
                            + grid(1).DockPadding.Bottom _
                            + grid(2).Size.Height _
                            + grid(2).DockPadding.Top _
                            + grid(2).DockPadding.Bottom _
                            > (ResultsTabs.SelectedTab.Size.Height + 0)) _
                            Or grid.Size.Height > ResultsTabs.SelectedTab.Size.Height) Then

                            Dim difference As Int32 = (grid(1).Size.Height + grid(1).DockPadding.Top + grid(1).DockPadding.Bottom + grid(2).Size.Height + grid(2).DockPadding.Top + grid(2).DockPadding.Bottom) - ResultsTabs.SelectedTab.Size.Height + 15

                            grid(0).Size = New Size(grid(0).Size.Width, grid(0).Size.Height - difference)
                            grid(1).Size = New Size(grid(1).Size.Width, grid(1).Size.Height - difference) 'The 1 represents the individual analysis containers.
                            grid(2).Size = New Size(grid(2).Size.Width, grid(2).Size.Height - difference)
                            ' MinSize is read from the Size already reduced above, so each minimum
                            ' ends twice the difference below the original height; for a
                            ' difference of 115 that is 230.
                            grid(0).MinSize = New Size(grid(0).Size.Width, grid(0).Size.Height - difference)
                            grid(1).MinSize = New Size(grid(1).Size.Width, grid(1).Size.Height - difference)
                            grid(2).MinSize = New Size(grid(2).Size.Width, grid(2).Size.Height - difference)
                            grid.Size = New Size(grid.Size.Width, grid.Size.Height - difference)
                        End If
                    End If
                Next
            ElseIf (TypeOf analyses.ElementAt(current_analysis) Is GainsOptimization) Then
                VM_Sidebar.VM_TirePanel.PsiRangeDisplay = False
                inGains = True
            ElseIf (TypeOf analyses.ElementAt(current_analysis) Is PressureBuildAnalysis) Then
                If_PressureBuild_Analysis = True
                CType(an_copy, PressureBuildAnalysis).SetCommonData(common)
            Else
                VM_Sidebar.VM_TirePanel.PsiRangeDisplay = False
            End If

        End If

        ' Raised on every call, including a repeat pick of the analysis already shown, so
        ' UpdateOptTitle and the other DataChangedEvent handlers refresh.
        common.events.Raise_DataChangedEvent(common)

        SetupStatusBar()

    End Sub

    Public Sub Call_SinglePointAnalysis()
        ' analyses_hash is keyed by the menu items, so the Single Point Analysis item is passed.
        OptimizationCallback(mnu_Analysis.DropDownItems(3), Nothing)
    End Sub

    ''' <summary>
    ''' Writes the analysis count, then each analysis in array order; LoadTemplate reads this layout
    ''' back.
    ''' </summary>
    Public Sub SaveTemplate(ByVal sw As System.IO.BinaryWriter)
        sw.Write(analyses.Length)

        For i As Integer = 0 To analyses.Length - 1
            analyses(i).Write(sw)
        Next

    End Sub

    Public Sub LoadTemplate(ByVal sr As System.IO.BinaryReader)
        Dim num, j As Integer
        Dim tmpstring As String
        Dim found As Boolean

        num = sr.ReadInt32()

        ' current_analysis is marked as none, so the title shows no analysis and the next menu
        ' pick rebuilds the pages.
        current_analysis = -1
        UpdateOptTitle(common)

        ' Records are matched by type name, not by position, so the stored order need not match
        ' analyses. A record with no matching analysis is skipped so the reader stays aligned with
        ' the next record, and a count of zero or less reads nothing.
        While (num > 0)
            tmpstring = QUASATOR_TireAnalysis.ReadTypeName(sr)

            found = False

            For j = 0 To analyses.Length - 1
                If tmpstring.Equals(analyses(j).GetType.Name) Then
                    analyses(j).Read(sr)
                    found = True
                    Exit For
                End If
            Next

            If Not found Then QUASATOR_TireAnalysis.Skip(sr)

            num -= 1

        End While

        SetupStatusBar()

    End Sub

    ''' <summary>
    ''' With a current state whose turnLocationName is "Turn 1", the label reads the analysis Name
    ''' followed by " - Turn 1". When current_analysis is -1 it reads "(no analysis selected)".
    ''' </summary>
    Private Sub UpdateOptTitle(ByVal sender As CommonData)
        Dim temp_title As String
        If (current_analysis >= 0 AndAlso analyses IsNot Nothing AndAlso current_analysis < analyses.Length) Then
            temp_title = analyses(current_analysis).Name
            If (common IsNot Nothing) Then
                Dim current_state As StateVariables_Double
                current_state = common.GetCurrentState()
                If (current_state IsNot Nothing) Then temp_title = temp_title + " - " + current_state.turnLocationName
            End If
        Else
            temp_title = "(no analysis selected)"
        End If
        lbl_OptimizationName.Text = temp_title
    End Sub

    ''' <summary>
    ''' Builds text such as "Viewing tire state 2 of 3.  Viewing tab 1 of 4." from the sidebar's
    ''' state tabs and ResultsTabs. When tabs is Nothing the tire part is not rewritten, and the tab
    ''' part is appended to whatever text is already there.
    ''' </summary>
    Private Sub SetupStatusBar()

        'if there are no vehicle states
        If tabs IsNot Nothing Then
            If tabs.TabCount <> 0 Then
                VM_Sidebar.StatusBar1.Text = "Viewing tire state " + (VM_Sidebar.VehicleStatesPanel1.VehicleStatesTabs.SelectedIndex + 1).ToString + " of " + VM_Sidebar.VehicleStatesPanel1.VehicleStatesTabs.TabCount.ToString + ".  "
            Else
                VM_Sidebar.StatusBar1.Text = ""
            End If
        End If

        If ResultsTabs.TabCount <> 0 Then
            VM_Sidebar.StatusBar1.Text += "Viewing tab " + (ResultsTabs.SelectedIndex + 1).ToString + " of " + ResultsTabs.TabCount.ToString + "."
        Else
            VM_Sidebar.StatusBar1.Text += ""
        End If

    End Sub

    ''' <summary>
    ''' Runs when the vehicle state tabs change selection, tab index or parent. With no results, or
    ''' no result page selected, only the tire part is written. Otherwise inContourGraphs is
    ''' recomputed from the selected page's title and both parts are written.
    ''' </summary>
    Private Sub StatusBarChangeTireStateTabs(ByVal sender As Object, ByVal e As EventArgs) Handles tabs.SelectedIndexChanged, tabs.TabIndexChanged, tabs.ParentChanged
        If ResultsTabs Is Nothing Then
            'if there are no vehicle states
            If tabs.TabCount <> 0 Then
                VM_Sidebar.StatusBar1.Text = "Viewing tire state " + (VM_Sidebar.VehicleStatesPanel1.VehicleStatesTabs.SelectedIndex + 1).ToString + " of " + VM_Sidebar.VehicleStatesPanel1.VehicleStatesTabs.TabCount.ToString + ".  "
            Else
                VM_Sidebar.StatusBar1.Text = ""
            End If
            Return
        End If

        If ResultsTabs.SelectedIndex < 0 Then
            'if there are no vehicle states
            If tabs.TabCount <> 0 Then
                VM_Sidebar.StatusBar1.Text = "Viewing tire state " + (VM_Sidebar.VehicleStatesPanel1.VehicleStatesTabs.SelectedIndex + 1).ToString + " of " + VM_Sidebar.VehicleStatesPanel1.VehicleStatesTabs.TabCount.ToString + ".  "
            Else
                VM_Sidebar.StatusBar1.Text = ""
            End If
            Return
        End If

        If ResultsTabs.TabCount <> 0 Then
            inContourGraphs = ResultsTabs.SelectedTab.Text = "Contour Graphs"
        End If

        'if there are no vehicle states
        If tabs.TabCount <> 0 Then
            VM_Sidebar.StatusBar1.Text = "Viewing tire state " + (VM_Sidebar.VehicleStatesPanel1.VehicleStatesTabs.SelectedIndex + 1).ToString + " of " + VM_Sidebar.VehicleStatesPanel1.VehicleStatesTabs.TabCount.ToString + ".  "
        Else
            VM_Sidebar.StatusBar1.Text = ""
        End If

        If ResultsTabs.TabCount <> 0 Then
            VM_Sidebar.StatusBar1.Text += "Viewing tab " + (ResultsTabs.SelectedIndex + 1).ToString + " of " + ResultsTabs.TabCount.ToString + ".  "
        Else
            VM_Sidebar.StatusBar1.Text += ""
        End If

    End Sub

    Private Sub StatusBarChangeResultsTabs(ByVal sender As Object, ByVal e As EventArgs) Handles ResultsTabs.SelectedIndexChanged, ResultsTabs.TabIndexChanged

        If ResultsTabs Is Nothing Then Return

        ' Recorded before the negative-index return, so idxResultTab can hold -1 when nothing is
        ' selected.
        idxResultTab = ResultsTabs.SelectedIndex


        If ResultsTabs.SelectedIndex < 0 Then Return 'just in case it isn't showing anything

        ' On the "Contour Graphs" page both inGains and inContourGraphs are set. On any other page
        ' only inContourGraphs is cleared, and inGains keeps its value.
        If Not ResultsTabs.TabCount = 0 Then
            'sets the color dialogue to true if you are in the results tab of the contour graphs
            If ResultsTabs.SelectedTab.Text = "Contour Graphs" Then
                inGains = True
                inContourGraphs = True
            Else
                inContourGraphs = False
            End If
        End If

        Dim i As Integer

        ' Every forceContour entry is set True on each results tab change.
        For i = 0 To forceContour.Length - 1
            forceContour(i) = True
        Next


        'The code in the following if statement fixes the bug with shading
        'The order of these if statements is very important
        If Not ActiveGrid2 Is Nothing Then
            ' Slot 0 of the active grid decides which panel to sync. Both branches do the same
            ' work, either on a LateralOpt_SummaryPanel or on the wide panel inside a
            ' Gains_SummaryPage.
            Dim content_of_1 = ActiveGrid2(0).Contents

            'Fixes the graphical display of the LateralOpt_SummaryPanel
            If TypeOf (content_of_1) Is LateralOpt_SummaryPanel Then
                'changes the rbuts when toggling to the local graph in the tires graphical display
                Dim lop = CType(content_of_1, LateralOpt_SummaryPanel)

                ' The radio buttons mirror common's local/SAE and pure/combined settings.
                lop.rbut_Local.Checked = common.isLocal
                lop.rbut_SAE.Checked = Not (common.isLocal)
                lop.rbut_Pure.Checked = common.isPure
                lop.rbut_Combined.Checked = Not (common.isPure)

                ' The old image is held until the new one is assigned and only then disposed, so
                ' the PictureBox never shows a disposed image.
                Dim previousImage As Image = lop.PictureBox2.Image
                lop.PictureBox2.Image = RenderCorneringForces(25, CarPic.GetImage())
                If previousImage IsNot Nothing Then previousImage.Dispose()

                lop.UpdateDisplay()

                lop = Nothing

            ElseIf TypeOf content_of_1 Is Gains_SummaryPage Then

                'changes the rbuts when toggling to the local graph in the tires graphical display
                Dim lop = CType(content_of_1, Gains_SummaryPage).LateralOpt_SummaryPanel_wide1

                lop.rbut_Local.Checked = common.isLocal
                lop.rbut_SAE.Checked = Not (common.isLocal)
                lop.rbut_Pure.Checked = common.isPure
                lop.rbut_Combined.Checked = Not (common.isPure)

                Dim previousImage As Image = lop.PictureBox2.Image
                lop.PictureBox2.Image = RenderCorneringForces(25, CarPic.GetImage())
                If previousImage IsNot Nothing Then previousImage.Dispose()

                lop.UpdateDisplay()

                lop = Nothing
            End If

            content_of_1 = Nothing

        End If

        'if there are no vehicle states
        If tabs IsNot Nothing Then
            ' Only the tire state part is written here; the tab count part is not appended.
            If tabs.TabCount <> 0 Then
                VM_Sidebar.StatusBar1.Text = "Viewing tire state " + (VM_Sidebar.VehicleStatesPanel1.VehicleStatesTabs.SelectedIndex + 1).ToString + " of " + VM_Sidebar.VehicleStatesPanel1.VehicleStatesTabs.TabCount.ToString + ".  "
            Else
                VM_Sidebar.StatusBar1.Text = ""
            End If
        Else
            VM_Sidebar.StatusBar1.Text = ""
        End If

        'setting graph appearences
        Dim _tireSettings As Tireopt_Settings = SettingsInstance()
        ' Restyling runs only outside an analysis switch and only for the controls on the selected
        ' page.
        Try
            If Not ChangingAnalysis Then
                If ResultsTabs.TabCount <> 0 Then

                    ' ResumeLayout is also called in the Catch, so a failure while restyling does
                    ' not leave the layout suspended.
                    ResultsTabs.SuspendLayout()

                    For Each ctl As Control In ResultsTabs.SelectedTab.Controls
                        If (TypeOf (ctl) Is TORDENEX_Grid2) Then
                            Dim g = CType(ctl, TORDENEX_Grid2)

                            Dim ii, jj As Integer

                            For ii = 0 To (g.slotLength - 1)

                                For Each con2 As Control In g(ii).Controls
                                    If (TypeOf (con2) Is QUASATOR_GraphVisualization) Then
                                        Dim sgv As QUASATOR_GraphVisualization
                                        sgv = CType(con2, QUASATOR_GraphVisualization)

                                        Dim i_C_T As Boolean

                                        ' Colors follow tire position when the graph is
                                        ' tire-indexed or when the analysis is neither 1
                                        ' (pressure) nor 2 (force vs inflation); otherwise each
                                        ' line keeps its own specific color.
                                        i_C_T = sgv.isTireIndexed Or (inAnalysis <> 1 And inAnalysis <> 2)

                                        For jj = 0 To sgv.graph.LineCount - 1

                                            If (sgv.graph.Line(jj).IsActive) Then
                                                Dim appear As Tireopt_LineAppearance
                                                ' The appearance is cloned, changed and then
                                                ' assigned back, so each line receives a whole new
                                                ' appearance object.
                                                appear = sgv.graph.Line(jj).Appearance.Clone

                                                ' Analysis 2 gives every line the inflation-pressure
                                                ' marker. Elsewhere curve-fit lines keep their
                                                ' marker and other lines get the state marker.
                                                If (inAnalysis = 2) Then
                                                    appear.MarkerIndex = _tireSettings.veh_InPresMarkerType
                                                ElseIf Not (TypeOf (sgv.graph.Line(jj)) Is CurveFitLine) Then
                                                    appear.MarkerIndex = _tireSettings.veh_stateMarker
                                                End If

                                                If (i_C_T) Then
                                                    ' The modulo wraps the index around the palette:
                                                    ' tireIndex 5 with 4 position colors gives color 1.
                                                    appear.ColorIndex = sgv.graph.Line(jj).tireIndex Mod _tireSettings.veh_positionColor.Length
                                                Else
                                                    appear.ColorSpecific = appear.color_spec
                                                End If

                                                appear.LineWidth = _tireSettings.veh_lineWidth
                                                appear.MarkerSize = _tireSettings.veh_markerSize

                                                sgv.graph.Line(jj).Appearance = appear

                                            End If

                                        Next
                                        sgv.Refresh_Graph()

                                    End If
                                Next

                            Next

                        End If

                    Next

                End If

                ResultsTabs.ResumeLayout()
            End If
        Catch ex As Exception
            ResultsTabs.ResumeLayout()
            ShowError("StatusBarChangeResultsTabs", ex)
        End Try

    End Sub


    Private Sub VehicleModeForm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Re-evaluated each time the form is activated, so the save-states button follows
        ' m_trialVersion.
        VM_Sidebar.VehicleStatesPanel1.btnSaveStates.Enabled = m_trialVersion
    End Sub

    Private Sub VehicleModeForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim MsgStr As String = ""

        ' Alt+Shift+Space is marked handled. The message box appears only when MsgStr has text,
        ' and its first character is dropped.
        If ((e.KeyCode = Keys.Space) And (e.Alt And e.Shift)) Then

            If Len(MsgStr) > 0 Then MsgBox(MsgStr.Substring(1), , "Main Alt+Shift Debug Keys")

            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' True enables all seven items; False enables only items 3 (lateral) and 5 (gains) and
    ''' disables the rest. These indexes assume the menu was built from analyses in order.
    ''' </summary>
    Private Sub Set_Analysis_Menu_InActive(ByVal SetActive As Boolean)

        If (SetActive) Then

            mnu_Analysis.DropDownItems.Item(0).Enabled = True   'PressureOptimization
            mnu_Analysis.DropDownItems.Item(1).Enabled = True   'ForcevsInflation
            mnu_Analysis.DropDownItems.Item(2).Enabled = True   'CamberOptimization
            mnu_Analysis.DropDownItems.Item(3).Enabled = True   'LateralOptimization
            mnu_Analysis.DropDownItems.Item(4).Enabled = True   'FullCornerAnalysis
            mnu_Analysis.DropDownItems.Item(5).Enabled = True   'GainsOptimization
            mnu_Analysis.DropDownItems.Item(6).Enabled = True   'PressureBuildAnalysis

        Else

            mnu_Analysis.DropDownItems.Item(0).Enabled = False  'PressureOptimization
            mnu_Analysis.DropDownItems.Item(1).Enabled = False  'ForcevsInflation
            mnu_Analysis.DropDownItems.Item(2).Enabled = False  'CamberOptimization
            mnu_Analysis.DropDownItems.Item(3).Enabled = True   'LateralOptimization
            mnu_Analysis.DropDownItems.Item(4).Enabled = False  'FullCornerAnalysis
            mnu_Analysis.DropDownItems.Item(5).Enabled = True   'GainsOptimization
            mnu_Analysis.DropDownItems.Item(6).Enabled = False  'PressureBuildAnalysis

        End If

    End Sub

    Private Sub VM_Sidebar_Load(sender As Object, e As EventArgs) Handles VM_Sidebar.Load

    End Sub


End Class
