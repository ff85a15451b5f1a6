<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VehicleModeSidebar
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusBar1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_Veh_Status = New System.Windows.Forms.Label()
        Me.VM_TirePanel = New NorleLor.VehicleTireSelectionPanel()
        Me.VehicleStatesPanel1 = New NorleLor.VehicleStatesPanel()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 714)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(317, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 9
        Me.StatusStrip1.Text = "StatusStrip1"
        Me.StatusStrip1.Visible = False
        '
        'StatusBar1
        '
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(302, 17)
        Me.StatusBar1.Spring = True
        Me.StatusBar1.Visible = False
        '
        'lbl_Veh_Status
        '
        Me.lbl_Veh_Status.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Veh_Status.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbl_Veh_Status.Location = New System.Drawing.Point(0, 761)
        Me.lbl_Veh_Status.Name = "lbl_Veh_Status"
        Me.lbl_Veh_Status.Size = New System.Drawing.Size(317, 20)
        Me.lbl_Veh_Status.TabIndex = 10
        Me.lbl_Veh_Status.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Veh_Status.Visible = False
        '
        'VM_TirePanel
        '
        Me.VM_TirePanel.BackColor = System.Drawing.Color.Transparent
        Me.VM_TirePanel.CommonDataObject = Nothing
        Me.VM_TirePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VM_TirePanel.Location = New System.Drawing.Point(0, 577)
        Me.VM_TirePanel.Name = "VM_TirePanel"
        Me.VM_TirePanel.Padding = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.VM_TirePanel.PsiRangeDisplay = False
        Me.VM_TirePanel.Size = New System.Drawing.Size(317, 184)
        Me.VM_TirePanel.TabIndex = 8
        '
        'VehicleStatesPanel1
        '
        Me.VehicleStatesPanel1.BackColor = System.Drawing.Color.Transparent
        Me.VehicleStatesPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.VehicleStatesPanel1.Location = New System.Drawing.Point(0, 0)
        Me.VehicleStatesPanel1.Name = "VehicleStatesPanel1"
        Me.VehicleStatesPanel1.Size = New System.Drawing.Size(317, 577)
        Me.VehicleStatesPanel1.TabIndex = 0
        '
        'VehicleModeSidebar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.VM_TirePanel)
        Me.Controls.Add(Me.VehicleStatesPanel1)
        Me.Controls.Add(Me.lbl_Veh_Status)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "VehicleModeSidebar"
        Me.Size = New System.Drawing.Size(317, 781)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents VehicleStatesPanel1 As VehicleStatesPanel
    Friend WithEvents VM_TirePanel As VehicleTireSelectionPanel
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents StatusBar1 As ToolStripStatusLabel
    Friend WithEvents lbl_Veh_Status As Label
End Class
