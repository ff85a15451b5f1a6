<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VehicleModeForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VehicleModeForm))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnu_Analysis = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbl_OptimizationName = New System.Windows.Forms.Label()
        Me.ResultsTabs = New NorleLor.TabcontrolADV()
        Me.VM_Sidebar = New NorleLor.VehicleModeSidebar()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Analysis})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1075, 24)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'mnu_Analysis
        '
        Me.mnu_Analysis.Name = "mnu_Analysis"
        Me.mnu_Analysis.Size = New System.Drawing.Size(58, 20)
        Me.mnu_Analysis.Text = "&Analysis"
        '
        'lbl_OptimizationName
        '
        Me.lbl_OptimizationName.BackColor = System.Drawing.Color.Transparent
        Me.lbl_OptimizationName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_OptimizationName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_OptimizationName.Location = New System.Drawing.Point(309, 0)
        Me.lbl_OptimizationName.Name = "lbl_OptimizationName"
        Me.lbl_OptimizationName.Size = New System.Drawing.Size(955, 16)
        Me.lbl_OptimizationName.TabIndex = 10
        Me.lbl_OptimizationName.Text = "(no analysis selected)"
        Me.lbl_OptimizationName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ResultsTabs
        '
        Me.ResultsTabs.Cursor = System.Windows.Forms.Cursors.Default
        Me.ResultsTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultsTabs.Location = New System.Drawing.Point(309, 16)
        Me.ResultsTabs.Name = "ResultsTabs"
        Me.ResultsTabs.SelectedIndex = 0
        Me.ResultsTabs.Size = New System.Drawing.Size(955, 897)
        Me.ResultsTabs.TabIndex = 9
        '
        'VM_Sidebar
        '
        Me.VM_Sidebar.BackColor = System.Drawing.Color.Transparent
        Me.VM_Sidebar.Dock = System.Windows.Forms.DockStyle.Left
        Me.VM_Sidebar.Location = New System.Drawing.Point(0, 0)
        Me.VM_Sidebar.Name = "VM_Sidebar"
        Me.VM_Sidebar.Size = New System.Drawing.Size(309, 913)
        Me.VM_Sidebar.TabIndex = 11
        '
        'VehicleModeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1264, 913)
        Me.ControlBox = False
        Me.Controls.Add(Me.ResultsTabs)
        Me.Controls.Add(Me.lbl_OptimizationName)
        Me.Controls.Add(Me.VM_Sidebar)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "VehicleModeForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "VehicleModeForm"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnu_Analysis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VM_Sidebar As NorleLor.VehicleModeSidebar
    Friend WithEvents ResultsTabs As NorleLor.TabcontrolADV
    Friend WithEvents lbl_OptimizationName As System.Windows.Forms.Label
End Class
