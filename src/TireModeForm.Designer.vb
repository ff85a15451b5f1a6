<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TireModeForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TireModeForm))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnu_Main_Templates = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Templates_NewTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Templates_LoadTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Templates_SaveTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_Templates_AddTab = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Templates_RemoveTab = New System.Windows.Forms.ToolStripMenuItem()
        Me.GraphContextMenu = New System.Windows.Forms.ContextMenu()
        Me.EditGraph = New System.Windows.Forms.MenuItem()
        Me.EditGraphProperties = New System.Windows.Forms.MenuItem()
        Me.EditGraphAppearance = New System.Windows.Forms.MenuItem()
        Me.DeleteGraphItem = New System.Windows.Forms.MenuItem()
        Me.BlankSlotMenu = New System.Windows.Forms.ContextMenu()
        Me.CreateGraphItem = New System.Windows.Forms.MenuItem()
        Me.TabMenu = New System.Windows.Forms.ContextMenu()
        Me.mnu_TabAddPage = New System.Windows.Forms.MenuItem()
        Me.mnu_TabDeletePage = New System.Windows.Forms.MenuItem()
        Me.mnu_TabRenamePage = New System.Windows.Forms.MenuItem()
        Me.mnu_TabDuplicatePage = New System.Windows.Forms.MenuItem()
        Me.ResultsTabs = New NorleLor.TabcontrolADV()
        Me.TireModeSideBar1 = New NorleLor.TireModeSideBar()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Main_Templates})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1260, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'mnu_Main_Templates
        '
        Me.mnu_Main_Templates.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Templates_NewTemplate, Me.mnu_Templates_LoadTemplate, Me.mnu_Templates_SaveTemplate, Me.ToolStripSeparator1, Me.mnu_Templates_AddTab, Me.mnu_Templates_RemoveTab})
        Me.mnu_Main_Templates.Name = "mnu_Main_Templates"
        Me.mnu_Main_Templates.Size = New System.Drawing.Size(74, 20)
        Me.mnu_Main_Templates.Text = "&Templates"
        '
        'mnu_Templates_NewTemplate
        '
        Me.mnu_Templates_NewTemplate.Name = "mnu_Templates_NewTemplate"
        Me.mnu_Templates_NewTemplate.Size = New System.Drawing.Size(153, 22)
        Me.mnu_Templates_NewTemplate.Text = "New Template"
        '
        'mnu_Templates_LoadTemplate
        '
        Me.mnu_Templates_LoadTemplate.Name = "mnu_Templates_LoadTemplate"
        Me.mnu_Templates_LoadTemplate.Size = New System.Drawing.Size(153, 22)
        Me.mnu_Templates_LoadTemplate.Text = "Load Template"
        '
        'mnu_Templates_SaveTemplate
        '
        Me.mnu_Templates_SaveTemplate.Name = "mnu_Templates_SaveTemplate"
        Me.mnu_Templates_SaveTemplate.Size = New System.Drawing.Size(153, 22)
        Me.mnu_Templates_SaveTemplate.Text = "Save Template"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(150, 6)
        '
        'mnu_Templates_AddTab
        '
        Me.mnu_Templates_AddTab.Name = "mnu_Templates_AddTab"
        Me.mnu_Templates_AddTab.Size = New System.Drawing.Size(153, 22)
        Me.mnu_Templates_AddTab.Text = "Add Tab"
        '
        'mnu_Templates_RemoveTab
        '
        Me.mnu_Templates_RemoveTab.Name = "mnu_Templates_RemoveTab"
        Me.mnu_Templates_RemoveTab.Size = New System.Drawing.Size(153, 22)
        Me.mnu_Templates_RemoveTab.Text = "Remove Tab"
        '
        'GraphContextMenu
        '
        Me.GraphContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.EditGraph, Me.EditGraphProperties, Me.EditGraphAppearance, Me.DeleteGraphItem})
        '
        'EditGraph
        '
        Me.EditGraph.Index = 0
        Me.EditGraph.Shortcut = System.Windows.Forms.Shortcut.CtrlG
        Me.EditGraph.Text = "Edit Graph Definition"
        '
        'EditGraphProperties
        '
        Me.EditGraphProperties.Index = 1
        Me.EditGraphProperties.Shortcut = System.Windows.Forms.Shortcut.CtrlR
        Me.EditGraphProperties.Text = "Edit Graph Properties"
        '
        'EditGraphAppearance
        '
        Me.EditGraphAppearance.Index = 2
        Me.EditGraphAppearance.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.EditGraphAppearance.Text = "Edit Line Appearances"
        '
        'DeleteGraphItem
        '
        Me.DeleteGraphItem.Index = 3
        Me.DeleteGraphItem.Shortcut = System.Windows.Forms.Shortcut.Del
        Me.DeleteGraphItem.Text = "Delete Graph"
        '
        'BlankSlotMenu
        '
        Me.BlankSlotMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CreateGraphItem})
        '
        'CreateGraphItem
        '
        Me.CreateGraphItem.Index = 0
        Me.CreateGraphItem.Text = "Create New Graph"
        '
        'TabMenu
        '
        Me.TabMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_TabAddPage, Me.mnu_TabDeletePage, Me.mnu_TabRenamePage, Me.mnu_TabDuplicatePage})
        '
        'mnu_TabAddPage
        '
        Me.mnu_TabAddPage.Index = 0
        Me.mnu_TabAddPage.Text = "Add Tab"
        '
        'mnu_TabDeletePage
        '
        Me.mnu_TabDeletePage.Index = 1
        Me.mnu_TabDeletePage.Text = "Delete Tab"
        '
        'mnu_TabRenamePage
        '
        Me.mnu_TabRenamePage.Index = 2
        Me.mnu_TabRenamePage.Text = "Rename Tab"
        '
        'mnu_TabDuplicatePage
        '
        Me.mnu_TabDuplicatePage.Index = 3
        Me.mnu_TabDuplicatePage.Text = "Duplicate Tab"
        '
        'ResultsTabs
        '
        Me.ResultsTabs.Cursor = System.Windows.Forms.Cursors.Default
        Me.ResultsTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultsTabs.Location = New System.Drawing.Point(336, 0)
        Me.ResultsTabs.Name = "ResultsTabs"
        Me.ResultsTabs.SelectedIndex = 0
        Me.ResultsTabs.Size = New System.Drawing.Size(924, 909)
        Me.ResultsTabs.TabIndex = 6
        '
        'TireModeSideBar1
        '
        Me.TireModeSideBar1.BackColor = System.Drawing.Color.Transparent
        Me.TireModeSideBar1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TireModeSideBar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TireModeSideBar1.Location = New System.Drawing.Point(0, 0)
        Me.TireModeSideBar1.Name = "TireModeSideBar1"
        Me.TireModeSideBar1.Size = New System.Drawing.Size(336, 909)
        Me.TireModeSideBar1.TabIndex = 7
        '
        'TireModeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1260, 909)
        Me.ControlBox = False
        Me.Controls.Add(Me.ResultsTabs)
        Me.Controls.Add(Me.TireModeSideBar1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "TireModeForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "TireModeForm"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnu_Main_Templates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Templates_NewTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Templates_LoadTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Templates_SaveTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_Templates_AddTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Templates_RemoveTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResultsTabs As NorleLor.TabcontrolADV
    Friend WithEvents TireModeSideBar1 As NorleLor.TireModeSideBar
    Friend WithEvents GraphContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents EditGraph As System.Windows.Forms.MenuItem
    Friend WithEvents EditGraphProperties As System.Windows.Forms.MenuItem
    Friend WithEvents EditGraphAppearance As System.Windows.Forms.MenuItem
    Friend WithEvents DeleteGraphItem As System.Windows.Forms.MenuItem
    Friend WithEvents BlankSlotMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents CreateGraphItem As System.Windows.Forms.MenuItem
    Friend WithEvents TabMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents mnu_TabAddPage As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TabDeletePage As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TabRenamePage As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TabDuplicatePage As System.Windows.Forms.MenuItem
End Class
