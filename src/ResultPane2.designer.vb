<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ResultPane2
    Inherits System.Windows.Forms.TabPage

    'Component overrides dispose to clean up the component list.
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

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ResultPane2))
        Me.BlankSlotMenu = New System.Windows.Forms.ContextMenu()
        Me.CreateGraphItem = New System.Windows.Forms.MenuItem()
        Me.GroutMenu = New System.Windows.Forms.ContextMenu()
        Me.EditProperties = New System.Windows.Forms.MenuItem()
        Me.pnl_Grid = New NorleLor.TORDENEX_Grid2(Me.components)
        Me.SuspendLayout()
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
        'GroutMenu
        '
        Me.GroutMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.EditProperties})
        '
        'EditProperties
        '
        Me.EditProperties.Index = 0
        Me.EditProperties.Text = "Edit Properties"
        '
        'pnl_Grid
        '
        Me.pnl_Grid.AutoScroll = True
        Me.pnl_Grid.BackColor = System.Drawing.Color.White
        Me.pnl_Grid.BackgroundImage = CType(resources.GetObject("pnl_Grid.BackgroundImage"), System.Drawing.Image)
        Me.pnl_Grid.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnl_Grid.DefaultMinSize = New System.Drawing.Size(200, 150)
        Me.pnl_Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_Grid.GridDimensions = New System.Drawing.Size(2, 2)
        Me.pnl_Grid.Grout = 10
        Me.pnl_Grid.Location = New System.Drawing.Point(0, 0)
        Me.pnl_Grid.Name = "pnl_Grid"
        Me.pnl_Grid.PageSettings = CType(resources.GetObject("pnl_Grid.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.pnl_Grid.PrintGrout = 2
        Me.pnl_Grid.Selectable = True
        Me.pnl_Grid.Size = New System.Drawing.Size(504, 384)
        Me.pnl_Grid.TabIndex = 0
        '
        'ResultPane2
        '
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Size = New System.Drawing.Size(504, 384)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BlankSlotMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents CreateGraphItem As System.Windows.Forms.MenuItem
    Friend WithEvents GroutMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents EditProperties As System.Windows.Forms.MenuItem
    Friend WithEvents pnl_Grid As NorleLor.TORDENEX_Grid2
End Class
