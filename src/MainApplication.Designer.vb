<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainApplication
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainApplication))
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_File_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Main_Mode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Mode_VehicleMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_View_TireMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_File_Preferences = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_File_PrintMultipleTabs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_File_SaveSessionAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_File_PrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_File_PageSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_File_Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Main_Graph = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Graph_PropertyEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.TS_TireMode = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TS_GlobalMu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TS_DelTab = New System.Windows.Forms.ToolStripButton()
        Me.TS_VehicleMode = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TS_PrintPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TS_NewSession = New System.Windows.Forms.ToolStripButton()
        Me.TS_OpenSession = New System.Windows.Forms.ToolStripButton()
        Me.TS_SaveSession = New System.Windows.Forms.ToolStripButton()
        Me.TS_Preferences = New System.Windows.Forms.ToolStripButton()
        Me.TS_Print = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.TS_AddTab = New System.Windows.Forms.ToolStripButton()
        Me.mnu_File_SaveSession = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_File_OpenSession = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_File_NewSession = New System.Windows.Forms.ToolStripMenuItem()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.mnu_Main_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_File_ManageTires = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Main_View = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_View_Sidebar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Main_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Help_About = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Help_ContactQUASATOR = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Help_BuyNow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Help_ActivateLicense = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_Help_UsersGuide = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Help_QuickStartGuide = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.MainMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.ShowIcon = False
        Me.PrintPreviewDialog1.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(225, 6)
        '
        'mnu_File_Exit
        '
        Me.mnu_File_Exit.Name = "mnu_File_Exit"
        Me.mnu_File_Exit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.mnu_File_Exit.Size = New System.Drawing.Size(228, 22)
        Me.mnu_File_Exit.Text = "E&xit"
        '
        'mnu_Main_Mode
        '
        Me.mnu_Main_Mode.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Mode_VehicleMode, Me.mnu_View_TireMode})
        Me.mnu_Main_Mode.Name = "mnu_Main_Mode"
        Me.mnu_Main_Mode.Size = New System.Drawing.Size(50, 20)
        Me.mnu_Main_Mode.Text = "&Mode"
        '
        'mnu_Mode_VehicleMode
        '
        Me.mnu_Mode_VehicleMode.Name = "mnu_Mode_VehicleMode"
        Me.mnu_Mode_VehicleMode.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.mnu_Mode_VehicleMode.Size = New System.Drawing.Size(186, 22)
        Me.mnu_Mode_VehicleMode.Text = "&Vehicle Mode"
        '
        'mnu_View_TireMode
        '
        Me.mnu_View_TireMode.Name = "mnu_View_TireMode"
        Me.mnu_View_TireMode.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.mnu_View_TireMode.Size = New System.Drawing.Size(186, 22)
        Me.mnu_View_TireMode.Text = "&Tire Mode"
        '
        'mnu_File_Preferences
        '
        Me.mnu_File_Preferences.Name = "mnu_File_Preferences"
        Me.mnu_File_Preferences.Size = New System.Drawing.Size(228, 22)
        Me.mnu_File_Preferences.Text = "P&references"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(225, 6)
        '
        'mnu_File_PrintMultipleTabs
        '
        Me.mnu_File_PrintMultipleTabs.Name = "mnu_File_PrintMultipleTabs"
        Me.mnu_File_PrintMultipleTabs.Size = New System.Drawing.Size(228, 22)
        Me.mnu_File_PrintMultipleTabs.Text = "Print &Multiple Tabs"
        '
        'mnu_File_SaveSessionAs
        '
        Me.mnu_File_SaveSessionAs.Name = "mnu_File_SaveSessionAs"
        Me.mnu_File_SaveSessionAs.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnu_File_SaveSessionAs.Size = New System.Drawing.Size(228, 22)
        Me.mnu_File_SaveSessionAs.Text = "Save Session &As"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(225, 6)
        '
        'mnu_File_PrintPreview
        '
        Me.mnu_File_PrintPreview.Name = "mnu_File_PrintPreview"
        Me.mnu_File_PrintPreview.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnu_File_PrintPreview.Size = New System.Drawing.Size(228, 22)
        Me.mnu_File_PrintPreview.Text = "Print Pre&view"
        '
        'mnu_File_PageSetup
        '
        Me.mnu_File_PageSetup.Name = "mnu_File_PageSetup"
        Me.mnu_File_PageSetup.Size = New System.Drawing.Size(228, 22)
        Me.mnu_File_PageSetup.Text = "Page Setup"
        '
        'mnu_File_Print
        '
        Me.mnu_File_Print.Name = "mnu_File_Print"
        Me.mnu_File_Print.Size = New System.Drawing.Size(228, 22)
        Me.mnu_File_Print.Text = "&Print"
        '
        'mnu_Main_Graph
        '
        Me.mnu_Main_Graph.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Graph_PropertyEditor})
        Me.mnu_Main_Graph.Name = "mnu_Main_Graph"
        Me.mnu_Main_Graph.Size = New System.Drawing.Size(51, 20)
        Me.mnu_Main_Graph.Text = "&Graph"
        Me.mnu_Main_Graph.Visible = False
        '
        'mnu_Graph_PropertyEditor
        '
        Me.mnu_Graph_PropertyEditor.Name = "mnu_Graph_PropertyEditor"
        Me.mnu_Graph_PropertyEditor.Size = New System.Drawing.Size(153, 22)
        Me.mnu_Graph_PropertyEditor.Text = "Property Editor"
        '
        'TS_TireMode
        '
        Me.TS_TireMode.Checked = True
        Me.TS_TireMode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TS_TireMode.Image = CType(resources.GetObject("TS_TireMode.Image"), System.Drawing.Image)
        Me.TS_TireMode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TS_TireMode.Name = "TS_TireMode"
        Me.TS_TireMode.Size = New System.Drawing.Size(65, 39)
        Me.TS_TireMode.Text = "Tire Mode"
        Me.TS_TireMode.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Margin = New System.Windows.Forms.Padding(40, 0, 0, 0)
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 42)
        '
        'TS_GlobalMu
        '
        Me.TS_GlobalMu.Image = CType(resources.GetObject("TS_GlobalMu.Image"), System.Drawing.Image)
        Me.TS_GlobalMu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TS_GlobalMu.Name = "TS_GlobalMu"
        Me.TS_GlobalMu.Size = New System.Drawing.Size(66, 39)
        Me.TS_GlobalMu.Text = "Global Mu"
        Me.TS_GlobalMu.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 42)
        '
        'TS_DelTab
        '
        Me.TS_DelTab.Image = CType(resources.GetObject("TS_DelTab.Image"), System.Drawing.Image)
        Me.TS_DelTab.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TS_DelTab.Name = "TS_DelTab"
        Me.TS_DelTab.Size = New System.Drawing.Size(51, 39)
        Me.TS_DelTab.Text = "Del Tab"
        Me.TS_DelTab.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TS_VehicleMode
        '
        Me.TS_VehicleMode.Image = CType(resources.GetObject("TS_VehicleMode.Image"), System.Drawing.Image)
        Me.TS_VehicleMode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TS_VehicleMode.Name = "TS_VehicleMode"
        Me.TS_VehicleMode.Size = New System.Drawing.Size(83, 39)
        Me.TS_VehicleMode.Text = "Vehicle Mode"
        Me.TS_VehicleMode.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 42)
        '
        'TS_PrintPreview
        '
        Me.TS_PrintPreview.Image = CType(resources.GetObject("TS_PrintPreview.Image"), System.Drawing.Image)
        Me.TS_PrintPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TS_PrintPreview.Name = "TS_PrintPreview"
        Me.TS_PrintPreview.Size = New System.Drawing.Size(80, 39)
        Me.TS_PrintPreview.Text = "Print Preview"
        Me.TS_PrintPreview.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TS_NewSession, Me.TS_OpenSession, Me.TS_SaveSession, Me.TS_Preferences, Me.ToolStripSeparator4, Me.TS_Print, Me.TS_PrintPreview, Me.ToolStripSeparator7, Me.TS_TireMode, Me.TS_VehicleMode, Me.ToolStripSeparator5, Me.TS_GlobalMu, Me.ToolStripSeparator6, Me.TS_DelTab, Me.TS_AddTab})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(968, 42)
        Me.ToolStrip1.TabIndex = 25
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TS_NewSession
        '
        Me.TS_NewSession.Image = CType(resources.GetObject("TS_NewSession.Image"), System.Drawing.Image)
        Me.TS_NewSession.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TS_NewSession.Name = "TS_NewSession"
        Me.TS_NewSession.Size = New System.Drawing.Size(77, 39)
        Me.TS_NewSession.Text = "New Session"
        Me.TS_NewSession.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TS_NewSession.Visible = False
        '
        'TS_OpenSession
        '
        Me.TS_OpenSession.Image = CType(resources.GetObject("TS_OpenSession.Image"), System.Drawing.Image)
        Me.TS_OpenSession.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TS_OpenSession.Name = "TS_OpenSession"
        Me.TS_OpenSession.Size = New System.Drawing.Size(82, 39)
        Me.TS_OpenSession.Text = "Open Session"
        Me.TS_OpenSession.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TS_SaveSession
        '
        Me.TS_SaveSession.Image = CType(resources.GetObject("TS_SaveSession.Image"), System.Drawing.Image)
        Me.TS_SaveSession.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TS_SaveSession.Name = "TS_SaveSession"
        Me.TS_SaveSession.Size = New System.Drawing.Size(77, 39)
        Me.TS_SaveSession.Text = "Save Session"
        Me.TS_SaveSession.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TS_Preferences
        '
        Me.TS_Preferences.Image = CType(resources.GetObject("TS_Preferences.Image"), System.Drawing.Image)
        Me.TS_Preferences.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TS_Preferences.Name = "TS_Preferences"
        Me.TS_Preferences.Size = New System.Drawing.Size(72, 39)
        Me.TS_Preferences.Text = "Preferences"
        Me.TS_Preferences.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TS_Print
        '
        Me.TS_Print.Image = CType(resources.GetObject("TS_Print.Image"), System.Drawing.Image)
        Me.TS_Print.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TS_Print.Name = "TS_Print"
        Me.TS_Print.Size = New System.Drawing.Size(36, 39)
        Me.TS_Print.Text = "Print"
        Me.TS_Print.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Margin = New System.Windows.Forms.Padding(0, 0, 40, 0)
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 42)
        '
        'TS_AddTab
        '
        Me.TS_AddTab.Image = CType(resources.GetObject("TS_AddTab.Image"), System.Drawing.Image)
        Me.TS_AddTab.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TS_AddTab.Name = "TS_AddTab"
        Me.TS_AddTab.Size = New System.Drawing.Size(56, 39)
        Me.TS_AddTab.Text = "Add Tab"
        Me.TS_AddTab.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'mnu_File_SaveSession
        '
        Me.mnu_File_SaveSession.Name = "mnu_File_SaveSession"
        Me.mnu_File_SaveSession.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnu_File_SaveSession.Size = New System.Drawing.Size(228, 22)
        Me.mnu_File_SaveSession.Text = "&Save Session"
        '
        'mnu_File_OpenSession
        '
        Me.mnu_File_OpenSession.Name = "mnu_File_OpenSession"
        Me.mnu_File_OpenSession.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnu_File_OpenSession.Size = New System.Drawing.Size(228, 22)
        Me.mnu_File_OpenSession.Text = "&Open Session"
        '
        'mnu_File_NewSession
        '
        Me.mnu_File_NewSession.Name = "mnu_File_NewSession"
        Me.mnu_File_NewSession.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnu_File_NewSession.Size = New System.Drawing.Size(228, 22)
        Me.mnu_File_NewSession.Text = "&New Session"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = -1
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3, Me.MenuItem5})
        Me.MenuItem1.Text = "Global Mu"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 0
        Me.MenuItem3.Text = "Global Mu"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.ShowShortcut = False
        Me.MenuItem5.Text = ""
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Main_File, Me.mnu_Main_View, Me.mnu_Main_Mode, Me.mnu_Main_Graph, Me.mnu_Main_Help})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(968, 24)
        Me.MainMenu.TabIndex = 24
        Me.MainMenu.Text = "MenuStrip1"
        '
        'mnu_Main_File
        '
        Me.mnu_Main_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_File_NewSession, Me.mnu_File_OpenSession, Me.mnu_File_SaveSession, Me.mnu_File_SaveSessionAs, Me.ToolStripSeparator1, Me.mnu_File_PrintPreview, Me.mnu_File_PageSetup, Me.mnu_File_Print, Me.mnu_File_PrintMultipleTabs, Me.ToolStripSeparator2, Me.mnu_File_Preferences, Me.mnu_File_ManageTires, Me.ToolStripSeparator3, Me.mnu_File_Exit})
        Me.mnu_Main_File.Name = "mnu_Main_File"
        Me.mnu_Main_File.Size = New System.Drawing.Size(37, 20)
        Me.mnu_Main_File.Text = "&File"
        '
        'mnu_File_ManageTires
        '
        Me.mnu_File_ManageTires.Name = "mnu_File_ManageTires"
        Me.mnu_File_ManageTires.Size = New System.Drawing.Size(228, 22)
        Me.mnu_File_ManageTires.Text = "Manage &Tires"
        '
        'mnu_Main_View
        '
        Me.mnu_Main_View.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_View_Sidebar})
        Me.mnu_Main_View.Name = "mnu_Main_View"
        Me.mnu_Main_View.Size = New System.Drawing.Size(44, 20)
        Me.mnu_Main_View.Text = "&View"
        '
        'mnu_View_Sidebar
        '
        Me.mnu_View_Sidebar.Checked = True
        Me.mnu_View_Sidebar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnu_View_Sidebar.Name = "mnu_View_Sidebar"
        Me.mnu_View_Sidebar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.mnu_View_Sidebar.Size = New System.Drawing.Size(154, 22)
        Me.mnu_View_Sidebar.Text = "Side&bar"
        '
        'mnu_Main_Help
        '
        Me.mnu_Main_Help.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnu_Main_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Help_About, Me.mnu_Help_ContactQUASATOR, Me.mnu_Help_BuyNow, Me.mnu_Help_ActivateLicense, Me.ToolStripSeparator8, Me.mnu_Help_UsersGuide, Me.mnu_Help_QuickStartGuide})
        Me.mnu_Main_Help.Name = "mnu_Main_Help"
        Me.mnu_Main_Help.Size = New System.Drawing.Size(44, 20)
        Me.mnu_Main_Help.Text = "Help"
        '
        'mnu_Help_About
        '
        Me.mnu_Help_About.Name = "mnu_Help_About"
        Me.mnu_Help_About.Size = New System.Drawing.Size(166, 22)
        Me.mnu_Help_About.Text = "About"
        '
        'mnu_Help_ContactQUASATOR
        '
        Me.mnu_Help_ContactQUASATOR.Name = "mnu_Help_ContactQUASATOR"
        Me.mnu_Help_ContactQUASATOR.Size = New System.Drawing.Size(166, 22)
        Me.mnu_Help_ContactQUASATOR.Text = "Contact QUASATOR"
        '
        'mnu_Help_BuyNow
        '
        Me.mnu_Help_BuyNow.Name = "mnu_Help_BuyNow"
        Me.mnu_Help_BuyNow.Size = New System.Drawing.Size(166, 22)
        Me.mnu_Help_BuyNow.Text = "Buy Now"
        Me.mnu_Help_BuyNow.Visible = False
        '
        'mnu_Help_ActivateLicense
        '
        Me.mnu_Help_ActivateLicense.Name = "mnu_Help_ActivateLicense"
        Me.mnu_Help_ActivateLicense.Size = New System.Drawing.Size(166, 22)
        Me.mnu_Help_ActivateLicense.Text = "Activate License"
        Me.mnu_Help_ActivateLicense.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(163, 6)
        '
        'mnu_Help_UsersGuide
        '
        Me.mnu_Help_UsersGuide.Name = "mnu_Help_UsersGuide"
        Me.mnu_Help_UsersGuide.Size = New System.Drawing.Size(166, 22)
        Me.mnu_Help_UsersGuide.Text = "User's Guide"
        Me.mnu_Help_UsersGuide.Visible = False
        '
        'mnu_Help_QuickStartGuide
        '
        Me.mnu_Help_QuickStartGuide.Name = "mnu_Help_QuickStartGuide"
        Me.mnu_Help_QuickStartGuide.Size = New System.Drawing.Size(166, 22)
        Me.mnu_Help_QuickStartGuide.Text = "Quick Start Guide"
        Me.mnu_Help_QuickStartGuide.Visible = False
        '
        'MainApplication
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(968, 770)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MainMenu)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MainMenu
        Me.Name = "MainApplication"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Dravilia Engineering Services - TireAnalyzer"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_File_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Main_Mode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Mode_VehicleMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_View_TireMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_File_Preferences As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_File_PrintMultipleTabs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_File_SaveSessionAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_File_PrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_File_PageSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_File_Print As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Main_Graph As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Graph_PropertyEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_TireMode As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TS_GlobalMu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TS_DelTab As System.Windows.Forms.ToolStripButton
    Friend WithEvents TS_VehicleMode As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TS_PrintPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TS_NewSession As System.Windows.Forms.ToolStripButton
    Friend WithEvents TS_OpenSession As System.Windows.Forms.ToolStripButton
    Friend WithEvents TS_SaveSession As System.Windows.Forms.ToolStripButton
    Friend WithEvents TS_Print As System.Windows.Forms.ToolStripButton
    Friend WithEvents TS_AddTab As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnu_File_SaveSession As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_File_OpenSession As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_File_NewSession As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnu_Main_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents mnu_Main_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Help_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Help_UsersGuide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Help_ContactQUASATOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_Main_View As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_View_Sidebar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Help_BuyNow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Help_QuickStartGuide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Help_ActivateLicense As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TS_Preferences As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnu_File_ManageTires As ToolStripMenuItem
End Class
