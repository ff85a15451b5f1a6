Imports System.ComponentModel
Imports System.IO
Imports QUASATOR_Tire_Loader
Imports QUASATOR_Tire_Model
Imports System.Drawing.Printing
Imports System.Drawing.Printing.PaperKind
Imports GalaSoft.MvvmLight
Public Class MainApplication
    ''' <summary>
    ''' Shared with both mode forms. Whenever it is replaced, SetTireDatabase must be called on each
    ''' form.
    ''' </summary>
    Public tireDB As TireDatabase
    ''' <summary>
    ''' Default session file name
    ''' </summary>
    Private Shared DefaultSession_FN As String = GetAppPath() & "\Session\DefaultSession.quasator"

    Public tireMode As TireModeForm
    Public vehicleMode As VehicleModeForm

    ''' <summary>
    ''' Computed in MainApplication_Load from the screen size, after the licence check.
    ''' </summary>
    Public Shared VM_WindowWidth As Integer
    Public Shared VM_WindowHeight As Integer
    Public Shared VM_Location As System.Drawing.Point
    Public Shared TM_WindowWidth As Integer
    Public Shared TM_WindowHeight As Integer
    Public Shared TM_Location As System.Drawing.Point

    ''' <summary>
    ''' A single space means no printer has been remembered yet. Each print handler checks for this
    ''' exact value before applying PrinterName.
    ''' </summary>
    Dim PrinterName As String = " "

    Private AskIfClosing As Boolean = True ' When true, MainApplication_FormClosing asks the user if they want to exit.

    Dim BailOut As Boolean = False
    Dim Initialized As Boolean = False ' main window

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' myMain is set before anything else so global code can reach this form while it loads.
        inTireMode = True
        DefaultSettingsFile = ApplicationData_Dir & "\DefaultSettings.tap"
        myMain = Me
        Software_Version()
        ' Defaults are applied only when no file name has been set yet, so a name set earlier is
        ' kept.
        If "" = TA_Pref_FN Then
            TA_Pref_FN = ApplicationData_Dir & "\TA_Pref.tap"
        End If
        If "" = Autosave_FN Then
            Autosave_FN = ApplicationData_Dir & "\Sessions\autosave.quasator"
        End If
        MainMenu.Renderer = New Renderers.WindowsVistaRenderer
        ToolStrip1.Renderer = New Renderers.WindowsVistaRenderer
    End Sub

    Private Sub mnu_Mode_VehicleMode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Mode_VehicleMode.Click

        Switch_to_Vehicle_Mode()

        'A SINGLE POINT ANALYSIS HAS NOT BEEN CALLED
        If inAnalysis = 0 Then ' is this line ever occured
            vehicleMode.Call_SinglePointAnalysis()
        End If

    End Sub

    ''' <summary>
    ''' Change to tire mode (graphical design editing)
    ''' </summary>
    Private Sub mnu_View_TireMode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_View_TireMode.Click

        Switch_to_Tire_Mode()
    End Sub


    ''' <summary>
    ''' Sets Cancel to False and, once the load has finished, saves the autosave session and the
    ''' preferences. It does not look at the exit question asked in MainApplication_FormClosing.
    ''' </summary>
    Private Sub MainApplication_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = False
        ' Closed before the load finished (a refused licence): nothing was loaded, so nothing is saved.
        If Not Initialized Then Return

        ' The session must be saved when closing.  
        mySession.SaveSessionFile(Autosave_FN)
        ' save the preference settings
        Dim bw As BinaryWriter = New BinaryWriter(New FileStream(TA_Pref_FN, FileMode.Create))
        SettingsInstance.WritePreferences(bw)
        bw.Close()
    End Sub

    Private Sub UpdatedTireDatabase()
        tireMode.SetTireDatabase(tireDB)
        vehicleMode.SetTireDatabase(tireDB)
    End Sub


    Private Sub MainApplication_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Dim xyz As DialogResult

        ' The exit question is asked only while the licence is valid. Without a valid licence the
        ' program closes without asking.
        If True = AuthenticationVM.CheckLicense("FSAE TireAnalyzer", "") Then
            If True = AskIfClosing Then
                xyz = MessageBox.Show("Exit Program?", "Exit Program", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                ' If they didn't click "Yes".
                If xyz <> Windows.Forms.DialogResult.Yes Then
                    e.Cancel = True
                    ' When the user declines, the current mode's form is shown again.
                    If inTireMode Then
                        Call Switch_to_Tire_Mode()
                    Else
                        Call Switch_to_Vehicle_Mode()
                    End If
                End If
            End If
        End If
        'release authentication resources
        AuthenticationVM.Cleanup()
    End Sub

    ''' <summary>
    ''' Form Loaded.  
    ''' Normal load when Authentication succeeds.
    ''' For unauthorized or unauthenticated users, the program doesn't load.
    ''' </summary>
    Private Sub MainApplication_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Worked example: with Width 1000 and ClientSize.Width 984 the border is 8. With Height
        ' 800 and ClientSize.Height 761 the title is 800 - 761 - 16 = 23.
        Dim scrSize As Size = New Size(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
        Dim BorderThickness As Integer = (Me.Width - Me.ClientSize.Width) \ 2
        ' Compensate for the form height.
        Dim TitleHeight As Integer = CInt(Me.Height - Me.ClientSize.Height - 2 * BorderThickness)

        ' check activation and initialize authentication
        Try
            AuthenticationVM.PerformLicenseCheck()
            Dim SplashScr1 As New SplashScreen(AuthenticationVM)
            SplashScr1.ShowDialog()
        Catch ex As Exception
            ShowError("Initialization or licensing", ex)
            ' Application.Exit does not leave this handler. The CheckLicense test below decides
            ' whether the rest of the load runs.
            Application.Exit()
        End Try

        ' Everything below needs a valid licence. Without one the forms are never created, and
        ' later handlers that use tireMode or vehicleMode must not run.
        If True = AuthenticationVM.CheckLicense("FSAE TireAnalyzer", "") Then
            ' Setup the window for autosize for main window
            VM_WindowWidth = CInt(scrSize.Width - 2 * BorderThickness)
            ' On a 1920 x 1080 screen, with the 42-pixel toolstrip and 24-pixel menu, this gives
            ' 1904 x (1080 - 23 - 42 - 24 - 16) = 1904 x 975.
            VM_WindowHeight = CInt(scrSize.Height - TitleHeight - ToolStrip1.Size.Height - MainMenu.Height - 2 * BorderThickness)

            vehicleMode = New VehicleModeForm(New Size(VM_WindowWidth, VM_WindowHeight))
            VM_Location = New System.Drawing.Point(0, ToolStrip1.Size.Height + MainMenu.Height)

            ' The vehicle form is created with its size before it becomes an MDI child of this
            ' window.
            vehicleMode.MdiParent = Me

            TM_WindowWidth = CInt(scrSize.Width - 2 * BorderThickness)
            TM_WindowHeight = CInt(scrSize.Height - TitleHeight - ToolStrip1.Size.Height - MainMenu.Height - 2 * BorderThickness)
            tireMode = New TireModeForm

            ' The tire form fills the MDI client area instead of using the computed size.
            tireMode.WindowState = FormWindowState.Maximized
            tireMode.MdiParent = Me
            ' make some changes based in permissions 'licensing and versions
            PerformPermissionChanges()

            ' start with the default settings
            Dim PrefCFN As String = DefaultSettingsFile
            ' have previous options/settings now so just use these, otherwise use the defaults
            Dim app_settings As Tireopt_Settings = SettingsInstance()
            Try
                ' The user's saved preferences win over the shipped defaults file. If neither file
                ' exists, the built-in defaults are used.
                If System.IO.File.Exists(TA_Pref_FN) Then
                    PrefCFN = TA_Pref_FN
                End If
                If File.Exists(PrefCFN) Then
                    Using bw As BinaryReader = New BinaryReader(New FileStream(PrefCFN, FileMode.Open))
                        app_settings.ReadPreferences(bw)
                    End Using
                Else
                    app_settings.SetToDefaults()
                End If
            Catch ex As Exception
                ' A failed read is logged, and Update_Global below runs with the built-in defaults.
                WriteErrorLog("Main load preferences: " & PrefCFN, ex)
                app_settings.SetToDefaults()
            End Try

            ' Copy the preference waits and measures to the global values
            app_settings.Update_Global()

            ' From here on, MainApplication_TextChanged rewrites the window title.
            Initialized = True

            ' When no path is set use the default.
            If Use_Tire_DB_Path Then
                Dim def_path As String
                If "" = Tire_DB_Path Then
                    ' The default "Tires" folder is used only if it exists. Otherwise the path
                    ' stays empty and the user is asked to choose one.
                    def_path = GetAppPath() & "\Tires"
                    If System.IO.Directory.Exists(def_path) Then
                        Tire_DB_Path = def_path
                    End If
                End If
            End If

            ' Next, verify that a tire database has been set.
            If (Use_Tire_DB_Path And "" = Tire_DB_Path) Or ((Not Use_Tire_DB_Path) And "" = Tire_DB_File) Then
                MessageBox.Show(TopMostWindow, _
                                "Select a tire database folder holding .tir tire files" & ControlChars.NewLine & _
                                   "or a tire database file", "QUASATOR TireAnalyzer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Call app_settings.DoEditDialog(Tireopt_Settings.PrefPage.TireDBPage)
            End If

            ' The load is attempted even if the user left the database unset. The failure then
            ' comes back through errmsg.
            tireDB = TireDatabaseInstance
            Dim errmsg As String = ""
            Dim loaded As Boolean
            If Use_Tire_DB_Path Then
                loaded = tireDB.Read_Tire_Files(Tire_DB_Path, errmsg)
            Else
                loaded = tireDB.Read_Tire_Database(Tire_DB_File, errmsg)
            End If
            If loaded Then
                ' Tire objects are built only from data that loaded successfully. On failure the
                ' forms keep whatever database they had.
                tireDB.tires = TireObject.StructureTireObjects(tireDB.TireData)
                tireMode.SetTireDatabase(tireDB)
                vehicleMode.SetTireDatabase(tireDB)

                haveMultiplePSIs = tireDB.Multiple_PSIs()
            Else
                ShowError(errmsg, Nothing)
            End If
            ' Try to load the auutosave session file.
            ' First verify that the data exists.
            ' If it does load the file "autosave_fn"

            Dim asPath As String = ApplicationData_Dir & "\Sessions"
            If Not Directory.Exists(asPath) Then
                Directory.CreateDirectory(asPath)
            End If

            Dim fn As String = String.Copy(Autosave_FN)
            Try
                If Not System.IO.File.Exists(fn) Then
                    ' Only the local name falls back to the default session. Autosave_FN is
                    ' unchanged, so closing still writes the autosave file.
                    fn = DefaultSession_FN
                End If
                If mySession Is Nothing Then
                    mySession = New TireAnalyzer_Session
                End If
                Dim tsession As String = mySession.LoadSession(fn)
                If tsession Is Nothing Then
                    ShowError("Session file load error:" & vbCrLf & fn, Nothing)
                    ' LoadSession returns Nothing on failure. Leaving here skips the switch to
                    ' tire mode, so no mode form is brought forward.
                    Exit Sub
                End If
                TireAnalyzer_Session.sessionFilePath = "[Nothing]" ' Don't set a name for the autosave file.
                tireMode.SetTireDatabase(tireDB)
                vehicleMode.SetTireDatabase(tireDB)
                ' Startup always finishes in tire mode.
                Call Switch_to_Tire_Mode()
            Catch ex As Exception
                ShowError("Session file load error:" & vbCrLf & fn, ex)
            End Try
        Else
            Application.Exit()

        End If

    End Sub

    ''' <summary>
    ''' Pop up the graph property editor wizard.
    ''' For either Tire mode or Vehicle mode   
    ''' </summary>
    Private Sub mnu_Graph_PropertyEditor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_Graph_PropertyEditor.Click
        GridPropertyEditor2Instance().Show()
        ActiveGrid2.Invalidate()
    End Sub

    Private Sub mnu_File_NewSession_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_File_NewSession.Click
        mySession.NewSession()
    End Sub

    ''' <summary>
    ''' File Open Session menu handler
    ''' Call the session object's OpenSession function.  The session object will
    ''' load and distribute the session file's contents.
    ''' </summary>
    Private Sub mnu_File_OpenSession_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_File_OpenSession.Click
        mySession.OpenSession()
    End Sub

    ''' <summary>
    ''' Process the file and exit menu item.
    ''' </summary>
    Private Sub mnu_File_Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_File_Exit.Click
        ' Exit from the menu closes without the confirmation question.
        AskIfClosing = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Perform Print Preview on the active tab (results page)
    ''' </summary>
    Private Sub mnu_File_PrintPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_File_PrintPreview.Click
        If ActiveGrid2 IsNot Nothing Then
            PrintPreviewDialog1.Document = ActiveGrid2.PrintDocument
            PrintPreviewDialog1.ShowDialog()
        Else
            MessageBox.Show(TopMostWindow, "No results page currently selected to preview.", "QUASATOR TireAnalyzer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    Private Sub mnu_File_PageSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_File_PageSetup.Click
        If ActiveGrid2 IsNot Nothing Then
            ' The dialog edits the active grid's own DefaultPageSettings, so the changes carry
            ' over to later prints of that grid.
            PageSetupDialog1.PageSettings = ActiveGrid2.PrintDocument.DefaultPageSettings
            PageSetupDialog1.ShowDialog()
        Else
            MessageBox.Show(TopMostWindow, "No results page currently selected.", "QUASATOR TireAnalyzer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
   Private Sub mnu_File_Print_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_File_Print.Click
        Dim printer As DialogResult
        If Not ActiveGrid2 Is Nothing Then
            ' if a start sheet or states sheet is active do the permitted action
            PrintDialog1.Document = ActiveGrid2.PrintDocument
            ' Applies the last printer chosen, so the dialog opens on it.
            If " " <> PrinterName Then
                PrintDialog1.Document.PrinterSettings.PrinterName = PrinterName
            End If
            printer = PrintDialog1.ShowDialog
            If printer = System.Windows.Forms.DialogResult.OK Then
                PrintDialog1.Document.Print()
            End If
            ' The printer choice is remembered even when the dialog is cancelled.
            PrinterName = PrintDialog1.Document.PrinterSettings.PrinterName

        Else
            MessageBox.Show(TopMostWindow, "No results page currently selected to print.", "QUASATOR TireAnalyzer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' This function handles the preferences dialog
    ''' </summary>
    Private Sub mnu_File_Preferences_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_File_Preferences.Click, TS_Preferences.Click
        Dim realChanges As Integer

        realChanges = SettingsInstance.DoEditDialog(Tireopt_Settings.PrefPage.TireDBPage)
        ' realChanges works as a level, and each threshold also runs the steps below it. A value
        ' of 3 leaves vehicle mode, reloads the tires and refreshes the graphs. A value of 2
        ' reloads and refreshes. A value of 1 only refreshes. A value of 0 only raises the
        ' data-changed events.
        If 3 = realChanges Then
            If Not inTireMode Then
                inAnalysis = 0
                vehicleMode.NewSession()
                Call Switch_to_Tire_Mode()
            End If
        End If
        ' The new database must be stored in TireDatabaseInstance and passed to both mode forms,
        ' or they keep drawing from the old one.
        If 2 <= realChanges Then
            ' recreate the tire database
            tireDB = Nothing
            System.GC.Collect()
            tireDB = New TireDatabase
            TireDatabaseInstance = tireDB
            Dim errmsg As String = ""
            Dim loaded As Boolean
            ' When modifications in the preference are limited to the colors then 
            '   we don't need to reload the tires.  That saves time.
            If Use_Tire_DB_Path Then
                loaded = tireDB.Read_Tire_Files(Tire_DB_Path, errmsg)
            Else
                loaded = tireDB.Read_Tire_Database(Tire_DB_File, errmsg)
            End If
            If loaded Then
                tireDB.tires = TireObject.StructureTireObjects(tireDB.TireData)
                tireMode.SetTireDatabase(tireDB)
                vehicleMode.SetTireDatabase(tireDB)
                haveMultiplePSIs = tireDB.Multiple_PSIs()
            Else
                ShowError(errmsg, Nothing)
            End If

        End If

        If 0 < realChanges Then
            ' update all of the tire mode pages
            Update_TireMode_Graphs_FromPreferences()
            Update_VehicleMode_Graphs_FromPreferences()
            VehicleColorsUpdates = True
        End If
        ' These two calls run on every return from the dialog, including when nothing changed.
        tireMode.CommonDataObject.RaiseDataChanged()
        vehicleMode.CommonDataObject.RaiseDataChanged()
    End Sub

    Public Sub Update_TireMode_Graphs_FromPreferences()
        If tireMode Is Nothing OrElse tireMode.ResultsTabs Is Nothing Then
            Return
        End If
        Dim app_settings As Tireopt_Settings = SettingsInstance()

        ' Must stay paired with the ResumeLayout at the end of the loop.
        tireMode.ResultsTabs.SuspendLayout()
        For Each tabs As TabPage In tireMode.ResultsTabs.TabPages
            For Each xControl As Control In tabs.Controls
                If TypeOf xControl Is TORDENEX_Grid2 Then
                    Dim myGrid As TORDENEX_Grid2 = CType(xControl, TORDENEX_Grid2)
                    ' Slots run from 0 to slotLength - 1.
                    For i As Integer = 0 To myGrid.slotLength - 1
                        For Each acontrol As Control In myGrid(i).Controls
                            If TypeOf acontrol Is QUASATOR_GraphVisualization Then
                                Dim graphvisual As QUASATOR_GraphVisualization = CType(acontrol, QUASATOR_GraphVisualization)
                                For yk = 0 To graphvisual.graph.LineCount - 1
                                    Dim la As Tireopt_LineAppearance = CType(graphvisual.graph.Line(yk).Appearance.Clone, Tireopt_LineAppearance)
                                    la.MarkerIndex = yk Mod app_settings.tire_positionMarker.Length
                                    la.ColorIndex = yk Mod app_settings.tire_colorOrder.Length
                                    la.LineWidth = app_settings.tire_lineWidth
                                    la.MarkerSize = app_settings.tire_markerSize
                                    la.LineType = app_settings.tire_positionType(yk Mod app_settings.tire_positionType.Length)
                                    graphvisual.graph.Line(yk).Appearance = la
                                Next
                                ' Redraws the graph so the new appearance shows without waiting
                                ' for another change.
                                graphvisual.Refresh_Graph()
                            End If
                        Next
                    Next
                End If
            Next
        Next
        tireMode.ResultsTabs.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Unlike the tire-mode version, this has no Nothing guard. vehicleMode and its ResultsTabs
    ''' must already exist, and they are created in MainApplication_Load.
    ''' </summary>
    Public Sub Update_VehicleMode_Graphs_FromPreferences()
        Dim app_settings As Tireopt_Settings = SettingsInstance()

        ' Must stay paired with ResumeLayout at the end. An exception in between leaves the tab
        ' control's layout suspended.
        vehicleMode.ResultsTabs.SuspendLayout()
        For Each tabs As TabPage In vehicleMode.ResultsTabs.TabPages
            For Each xControl As Control In tabs.Controls
                If TypeOf xControl Is TORDENEX_Grid2 Then
                    Dim myGrid As TORDENEX_Grid2 = CType(xControl, TORDENEX_Grid2)
                    For i As Integer = 0 To myGrid.slotLength - 1
                        For Each acontrol As Control In myGrid(i).Controls
                            If TypeOf acontrol Is QUASATOR_GraphVisualization Then
                                Dim graphvisual As QUASATOR_GraphVisualization = CType(acontrol, QUASATOR_GraphVisualization)
                                ' One color per tire is used when the graph is tire-indexed or
                                ' when inAnalysis is neither 1 nor 2. Otherwise the line keeps its
                                ' specific color.
                                Dim multiiColor As Boolean = graphvisual.isTireIndexed Or (1 <> inAnalysis And (2 <> inAnalysis))
                                For yk = 0 To graphvisual.graph.LineCount - 1
                                    Dim la As Tireopt_LineAppearance = CType(graphvisual.graph.Line(yk).Appearance.Clone, Tireopt_LineAppearance)
                                    ' For analysis 2, every line, curve fits included, gets the
                                    ' pressure marker. For other analyses, curve-fit lines keep
                                    ' their own marker.
                                    If 2 = inAnalysis Then
                                        la.MarkerIndex = app_settings.veh_InPresMarkerType
                                    Else
                                        ' safe for curve fit line
                                        If Not TypeOf graphvisual.graph.Line(yk) Is CurveFitLine Then
                                            la.MarkerIndex = app_settings.veh_stateMarker
                                        End If
                                    End If
                                    If multiiColor Then
                                        ' Coloring by tireIndex gives the same tire the same color
                                        ' on every graph. With 4 colors, tireIndex 5 gets color 1.
                                        la.ColorIndex = graphvisual.graph.Line(yk).tireIndex Mod app_settings.veh_positionColor.Length
                                    Else
                                        la.ColorSpecific = la.color_spec
                                    End If
                                    la.LineWidth = app_settings.veh_lineWidth
                                    la.MarkerSize = app_settings.veh_markerSize
                                    graphvisual.graph.Line(yk).Appearance = la
                                Next
                                graphvisual.Update_Show_Original()
                                graphvisual.Refresh_Graph()
                            End If
                        Next
                    Next
                End If
            Next
        Next
        vehicleMode.ResultsTabs.ResumeLayout()
    End Sub

    Private Sub mnu_Help_ActivateLicense_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Help_ActivateLicense.Click
        Dim SplashScr As New SplashScreen(AuthenticationVM)
        If SplashScr.LicenseActivate Then
            SplashScr.ShowDialog()
        End If
        ' Permissions are re-applied even when the activation dialog was not shown.
        PerformPermissionChanges()
    End Sub

    ''' <summary>
    ''' Call the save session function when File | Save Session is clicked 
    ''' </summary>
    Private Sub mnu_File_SaveSession_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_File_SaveSession.Click
        mySession.SaveSession()
    End Sub

    ''' <summary>
    ''' Call the Save Session As button when File | Save Session As is clicked
    ''' </summary>
    Private Sub mnu_File_SaveSessionAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_File_SaveSessionAs.Click
        mySession.SaveSessionAs()
    End Sub

#Region "Expand_Sidebar"

    Private Sub TBB_Arrow_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The sidebar that toggles follows the Vehicle Mode menu check, which the Switch_to_
        ' methods keep in step with the mode.
        If mnu_Mode_VehicleMode.Checked Then
            vehicleMode.VM_Sidebar.SidebarToggle_Click(sender, e)
        Else
            tireMode.TireModeSideBar1.SidebarToggle_Click(sender, e)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Switch to vehicle mode. 
    ''' </summary>
    Public Sub Switch_to_Vehicle_Mode()
        'set the toolstrip
        TS_VehicleMode.Checked = True
        TS_TireMode.Checked = False
        TS_AddTab.Visible = False
        TS_DelTab.Visible = False
        Me.Text = "QUASATOR TireAnalyzer - Vehicle Mode"
        ' New graphs created in vehicle mode use this size. Switch_to_Tire_Mode sets its own size.
        QUASATOR_GraphVisualization.NewDefaultSize = New System.Drawing.Size(445, 405)
        ' hide the other 
        tireMode.Visible = False

        ' Contain the amount of memory required for the program to run.
        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()

        ' inTireMode is what closing, preferences and Manage Tires use to decide which form is
        ' current.
        inTireMode = False  ' we have changed to vehicle mode from tire mode
        vehicleMode.BringToFront()
        vehicleMode.Visible = True
        ' Turns the negative tire-mode value back into the analysis kind. A result of 0 means no
        ' analysis has been chosen, which the Vehicle Mode handlers test right after this call.
        inAnalysis = Math.Abs(inAnalysis)
        ' This frame will show the appropiate controls for the different types of analysis  
        mnu_Mode_VehicleMode.Checked = True
        mnu_View_TireMode.Checked = False
        If inAnalysis = 4 Then
        End If

    End Sub

    ''' <summary>
    ''' Switch to tire mode. This will call the tire mode form.
    ''' </summary>
    Public Sub Switch_to_Tire_Mode()

        'set toolstrip
        TS_VehicleMode.Checked = False
        TS_TireMode.Checked = True
        TS_AddTab.Visible = True
        TS_DelTab.Visible = True

        Me.Text = "QUASATOR TireAnalyzer - Tire Mode"
        QUASATOR_GraphVisualization.NewDefaultSize = New System.Drawing.Size(432, 413)
        ' hide the others first  This is the default startup.
        vehicleMode.Visible = False

        ' Contain the amount of memory required for the program to run.
        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()

        ' tiremode designer NO ThickselectionTool
        tireMode.BringToFront()
        tireMode.Visible = True
        inTireMode = True   ' we have changed to Tire Mode step 1 
        ' Runs after the form is visible, so the tire selection panel's checkbox handlers fire
        ' against the shown tire mode.
        tireMode.TireModeSideBar1.TireSelectionPanel1.callAllCheckBoxEvents()
        ' The sign of inAnalysis records the mode and its size keeps the analysis kind. It is
        ' negative while in tire mode and made non-negative again in Switch_to_Vehicle_Mode. For
        ' example, 2 becomes -2 here and 2 again on the way back.
        inAnalysis = -Math.Abs(inAnalysis)
        mnu_View_TireMode.Checked = True
        mnu_Mode_VehicleMode.Checked = False
    End Sub

    ''' <summary>
    ''' Buttons for tire mode changes
    ''' </summary>
    Private Sub TS_NewSession_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TS_NewSession.Click
        mySession.NewSession()

    End Sub

    Private Sub TS_OpenSession_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TS_OpenSession.Click
        mySession.OpenSession()
    End Sub

    Private Sub TS_SaveSession_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TS_SaveSession.Click
        mySession.SaveSession()
    End Sub

    ''' <summary>
    ''' Preview the active results page 
    ''' </summary>
    Private Sub TS_PrintPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TS_PrintPreview.Click
        If ActiveGrid2 IsNot Nothing Then
            ' if a start sheet or states sheet is active do the permitted action
            inPrinting = True
            If " " <> PrinterName Then
                PrintDialog1.Document.PrinterSettings.PrinterName = PrinterName
            End If
            PrintPreviewDialog1.Document = ActiveGrid2.PrintDocument
            PrintPreviewDialog1.ShowDialog()
        Else
            MessageBox.Show(TopMostWindow, "No results page currently selected to preview.", "QUASATOR TireAnalyzer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        inPrinting = False
    End Sub
    ''' <summary>
    ''' Print the active tire mode graph window.
    ''' </summary>
    Private Sub TS_Print_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TS_Print.Click
        If ActiveGrid2 IsNot Nothing Then
            ' if a start sheet or states sheet is active do the permitted action
            PrintDialog1.Document = ActiveGrid2.PrintDocument
            If " " <> PrinterName Then
                PrintDialog1.Document.PrinterSettings.PrinterName = PrinterName
            End If
            If System.Windows.Forms.DialogResult.OK = PrintDialog1.ShowDialog Then
                Try
                    PrintDialog1.Document.Print()
                    ' Here the printer is remembered only after Print returns without an
                    ' exception.
                    PrinterName = PrintDialog1.Document.PrinterSettings.PrinterName
                Catch ex As Exception

                End Try

            End If
        Else
            MessageBox.Show(TopMostWindow, "No results page currently selected to print.", "QUASATOR TireAnalyzer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Similar to the toolbar of main menu option for the vehicle mode.
    ''' </summary>
    Private Sub TS_VehicleMode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TS_VehicleMode.Click
        Call Switch_to_Vehicle_Mode()

        'A SINGLE POINT ANALYSIS HAS NOT BEEN CALLED
        If inAnalysis = 0 Then
            vehicleMode.Call_SinglePointAnalysis()
        End If
    End Sub

    ''' <summary>
    ''' Similar to the toolbar of main menu option for the tire mode
    ''' </summary>
    Private Sub TS_TireMode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TS_TireMode.Click
        Call Switch_to_Tire_Mode()
    End Sub
    ''' <summary>
    ''' Add a Tab using the ToolStrip 
    ''' </summary>
    Private Sub TS_AddTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TS_AddTab.Click
        tireMode.mnu_TabAddPage_Click(sender, e)
        ' The status bar is rebuilt so it counts the new tab.
        tireMode.SetupStatusBar()
    End Sub
    ''' <summary>
    ''' Delete a Tab using the ToolStrip. The tab must be in tire mode.
    ''' </summary>
    Private Sub TS_DelTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TS_DelTab.Click
        tireMode.mnu_Templates_RemoveTab_Click(sender, e)
        ' The status bar is rebuilt so it counts the tabs left.
        tireMode.SetupStatusBar()
    End Sub

    ''' <summary>
    ''' Display the mu evaluation form.  This format lets the user evalulate Mu vs. Speed,
    '''  Mu vs. State, Mu vs. Quad, constant mu, and quad mu.
    ''' </summary>
    Private Sub TS_GlobalMu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TS_GlobalMu.Click
        ' The Mu form opens at x = 750 on the top edge of the screen.
        Dim def_location As New System.Drawing.Point(750, 0)
        Dim Muform As New UniversalMuForm(def_location)
        Muform.ShowDialog()

    End Sub

    ''' <summary>
    ''' Handle Printing of all tabs for the current mode (Tire or Vehicle).  Use a dialog 
    '''   to allow the user to select the tabs to print.
    ''' </summary>
    Private Sub mnu_File_PrintMultipleTabs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_File_PrintMultipleTabs.Click
        ' display a checkbox dialog that allows you to set the tabs to print
        If Not ActiveGrid2 Is Nothing Then
            Dim x As New PrintAllDialog
            Dim r As DialogResult
            PrintDialog1.Document = ActiveGrid2.PrintDocument
            System.Windows.Forms.Clipboard.SetDataObject(PrintDialog1.Document)
            If " " <> PrinterName Then
                PrintDialog1.Document.PrinterSettings.PrinterName = PrinterName
            End If
            ' Only the visible mode form's tabs are listed. The Switch_to_ methods hide the other
            ' form, so normally just one of these two blocks runs.
            If vehicleMode.Visible Then
                ' use in vehicle mode
                For Each tp As TabPage In vehicleMode.ResultsTabs.TabPages
                    x.ListBox1.Items.Add(tp.Text)
                Next
                r = x.ShowDialog
                If DialogResult.OK = r Then
                    Dim s As System.Windows.Forms.DialogResult = PrintDialog1.ShowDialog()
                    If Windows.Forms.DialogResult.OK = s Then
                        PrinterName = PrintDialog1.Document.PrinterSettings.PrinterName
                        For Each item As Integer In x.ListBox1.SelectedIndices
                            ' ActiveGrid2 is read again after the tab changes. The remembered
                            ' printer is set again because a new document is taken on each pass.
                            vehicleMode.ResultsTabs.SelectedIndex = item
                            PrintDialog1.Document = ActiveGrid2.PrintDocument
                            PrintDialog1.Document.PrinterSettings.PrinterName = PrinterName
                            PrintDialog1.Document.Print()
                        Next
                    End If
                End If
            End If
            If tireMode.Visible Then
                ' use in tire mode
                For Each tp As TabPage In tireMode.ResultsTabs.TabPages
                    x.ListBox1.Items.Add(tp.Text)
                Next
                r = x.ShowDialog
                If DialogResult.OK = r Then
                    If Windows.Forms.DialogResult.OK = PrintDialog1.ShowDialog() Then
                        PrinterName = PrintDialog1.Document.PrinterSettings.PrinterName
                        ' SelectedIndices are tab indices, because the list box was filled in
                        ' tab-page order.
                        For Each item As Integer In x.ListBox1.SelectedIndices
                            tireMode.ResultsTabs.SelectedIndex = item
                            PrintDialog1.Document = ActiveGrid2.PrintDocument
                            PrintDialog1.Document.PrinterSettings.PrinterName = PrinterName
                            PrintDialog1.Document.Print()
                        Next
                    End If
                End If
            End If
        Else
            MessageBox.Show(TopMostWindow, "No results page currently selected to preview.", "QUASATOR TireAnalyzer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Display the about program information screen
    ''' </summary>
    Private Sub mnu_Help_About_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Help_About.Click
        Dim splashScreen1 As New SplashScreen(AuthenticationVM, False)
        splashScreen1.Button_Activate.Visible = False
        splashScreen1.ShowDialog()
        ' Manual is filled by the About screen. The viewer opens only for a non-empty path to an
        ' existing file.
        If Len(splashScreen1.Manual) > 0 AndAlso File.Exists(splashScreen1.Manual) Then
            ' Repaints the main window before the viewer starts.
            Me.Update()
            ViewManual(splashScreen1.Manual)
        End If

    End Sub

    ''' <summary>
    ''' Open the user's manual
    ''' </summary>
    Private Sub mnu_Help_UsersGuide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Help_UsersGuide.Click
        Dim manual As String = GetAppPath() & "\QUASATOR TireAnalyzer Manual.pdf"
        ViewManual(manual)
    End Sub
    ''' <summary>
    ''' Open the program's quickstart guide
    ''' </summary>
    Private Sub mnu_Help_QuickStartGuide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Help_QuickStartGuide.Click
        Dim manual As String = GetAppPath() & "\QUASATOR TireAnalyzer Quick Reference.pdf"
        ViewManual(manual)
    End Sub

    ''' <summary>
    ''' Display the QUASATOR tech support web address for the software
    ''' </summary>
    Private Sub mnu_Help_ContactQUASATOR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Help_ContactQUASATOR.Click
        System.Diagnostics.Process.Start("www.tireanalyzer-support.example/index_contact_us.php")
    End Sub

    ''' <summary>
    ''' Toggle the side bar on and off with the Ctrl+B keys
    ''' </summary>
    Private Sub mnu_View_Sidebar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_View_Sidebar.Click
        mnu_View_Sidebar.Checked = Not mnu_View_Sidebar.Checked
        ' One menu check drives both sidebars, so they stay in the same state across mode
        ' switches.
        vehicleMode.VM_Sidebar.Visible = mnu_View_Sidebar.Checked
        tireMode.TireModeSideBar1.Visible = mnu_View_Sidebar.Checked
    End Sub

    Private Sub mnu_Help_BuyNow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Help_BuyNow.Click
        Dim regForm As New RegistrationForm(AuthenticationVM)
        regForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Perform changes based upon the user's permissions and liscense.
    ''' </summary>
    Private Sub PerformPermissionChanges()
        ' Trial licences disable printing, print preview and template saving. This is called again
        ' after activation so the items can be turned back on.
        Dim enabled As Boolean
        ' do a few enable items
        enabled = Not m_trialVersion
        TS_Print.Enabled = enabled
        mnu_File_Print.Enabled = enabled
        TS_PrintPreview.Enabled = enabled
        mnu_File_PrintPreview.Enabled = enabled
        ' Requires tireMode to exist, which is why this is called only after it is created.
        tireMode.mnu_Templates_SaveTemplate.Enabled = enabled
    End Sub

    Private Sub mnu_File_ManageTires_Click(sender As Object, e As EventArgs) Handles mnu_File_ManageTires.Click
        If inTireMode Then
            ' Manage Tires goes to whichever mode is current. Nothing is passed for sender and e.
            tireMode.TireModeSideBar1.btn_ManageTires_Click(Nothing, Nothing)
        Else
            vehicleMode.VM_Sidebar.VM_TirePanel.btn_Manage_Tires_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Property to set the MainTitle of the main window. This is 
    ''' prepended to "QUASATOR FSAE TireAnalyzer" window title.
    ''' </summary>
    Private _MainTitle As String = ""
    Public Property MainTitle As String
        Get
            Return _MainTitle
        End Get
        Set(value As String)
            _MainTitle = value
            ' Modify the window's title.
            Me.Text = _MainTitle & IIf(Len(_MainTitle) > 0, " - ", "") & "QUASATOR-FSAE TireAnalyzer"
        End Set
    End Property

    Private Main_TextChanged As Boolean = False

    '''' <summary>
    '''' The Form's text changed
    '''' </summary>
    Private Sub MainApplication_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
        ' Once Initialized, any change to Text is rewritten from MainTitle. For example,
        ' Switch_to_Tire_Mode sets "QUASATOR TireAnalyzer - Tire Mode", and this handler replaces it
        ' with MainTitle & " - QUASATOR-FSAE TireAnalyzer".
        If Not Initialized Then
            Return
        End If
        If Main_TextChanged Then
            Return
        End If
        ' Setting MainTitle assigns Me.Text, which raises TextChanged again. This flag makes that
        ' nested call return at once instead of recursing.
        Main_TextChanged = True
        myMain.MainTitle = MainTitle
        Main_TextChanged = False
    End Sub

    ''' <summary>
    ''' Handle keyboard commands.
    ''' </summary>
    Private Sub MainApplication_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' The help text is built on every key press, whichever key matched, so Ctrl+Shift+Space
        ' can list all the debug keys. KeyPreview is set on the form, so these keys arrive before
        ' the child controls see them.
        Dim dbg_list As String = ""
        ' Tire Model dumps
        dbg_list &= vbCrLf & "Ctrl+Shift+D Tire Model debug flags"
        If (e.KeyCode = Keys.D) And e.Control And e.Shift Then
            Call Model_Dump_Flag()
            e.Handled = True
        End If
        dbg_list &= vbCrLf & "Ctrl+Shift+F saves Tire Model debug file"
        If (e.KeyCode = Keys.F) And e.Control And e.Shift Then
            dbg_OpenClose(dbg_TA, dbg_TA_FN, "dbg_TireModel", "Tire Model debug dump")
            e.Handled = True
        End If

        dbg_list &= vbCrLf & "Ctrl+Shift+U Tire #1 Unit conversion"
        If (e.KeyCode = Keys.U) And e.Control And e.Shift Then
            Dim wptr As TA_Tire
            ' Index 0 is the tire shown as "Tire #1".
            wptr = myMain.tireMode.CommonDataObject.GetTire(0)
            MsgBox(
                "Tire #1 Unit Conversion" & vbCrLf &
                "  SA=" & dFormat(wptr.SA_Unit_Conv, 4) & "  IA=" & dFormat(wptr.IA_Unit_Conv, 4) & vbCrLf &
                "  SR=" & dFormat(wptr.SR_Unit_Conv, 4) & "  Input_FZ=" & dFormat(wptr.Input_FZ_Unit_Conv, 4) & "  FX=" & dFormat(wptr.FX_Unit_Conv, 4) & vbCrLf &
                "  FY=" & dFormat(wptr.FY_Unit_Conv, 4) & "  FZ=" & dFormat(wptr.FZ_Unit_Conv, 4) & "  MX=" & dFormat(wptr.MX_Unit_Conv, 4) & vbCrLf &
                "  MZ=" & dFormat(wptr.MZ_Unit_Conv, 4) & "  LR=" & dFormat(wptr.LR_Unit_Conv, 4) & "  Speed=" & dFormat(wptr.Speed_Unit_Conv, 4)
                )
            wptr = Nothing
            e.Handled = True
        End If

        If (e.KeyCode = Keys.Space) And e.Control And e.Shift Then
            If Len(dbg_list) > 0 Then
                MsgBox(Mid(dbg_list, 2), MsgBoxStyle.OkOnly, "Vehicle Mode Ctrl+Shift Debug Keys")
            End If
            e.Handled = True
        End If
    End Sub

End Class
