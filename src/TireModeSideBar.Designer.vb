<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TireModeSideBar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TireModeSideBar))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusBar1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btn_Help = New NorleLor.VistaButtons.VistaButton()
        Me.btn_ManageTires = New NorleLor.VistaButtons.VistaButton()
        Me.TireSelectionPanel1 = New NorleLor.TireSelectionPanel()
        Me.TireModeStateEditor1 = New NorleLor.TireModeStateEditor()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Padding = New System.Windows.Forms.Padding(20, 10, 0, 0)
        Me.PictureBox1.Size = New System.Drawing.Size(328, 82)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 490)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(324, 23)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Tire Summary"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(-1, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(327, 23)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Tire States"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 714)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(328, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusBar1
        '
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(313, 17)
        Me.StatusBar1.Spring = True
        Me.StatusBar1.Visible = False
        '
        'btn_Help
        '
        Me.btn_Help.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_Help.BackColor = System.Drawing.Color.Transparent
        Me.btn_Help.BackImage = Nothing
        Me.btn_Help.BaseColor = System.Drawing.Color.White
        Me.btn_Help.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btn_Help.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_Help.ButtonText = "Help"
        Me.btn_Help.ForeColor = System.Drawing.Color.Black
        Me.btn_Help.GlowColor = System.Drawing.Color.White
        Me.btn_Help.Image = Nothing
        Me.btn_Help.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Help.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_Help.Location = New System.Drawing.Point(177, 438)
        Me.btn_Help.Name = "btn_Help"
        Me.btn_Help.Size = New System.Drawing.Size(95, 29)
        Me.btn_Help.TabIndex = 227
        '
        'btn_ManageTires
        '
        Me.btn_ManageTires.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_ManageTires.BackColor = System.Drawing.Color.Transparent
        Me.btn_ManageTires.BackImage = Nothing
        Me.btn_ManageTires.BaseColor = System.Drawing.Color.White
        Me.btn_ManageTires.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btn_ManageTires.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_ManageTires.ButtonText = "Manage Tires"
        Me.btn_ManageTires.ForeColor = System.Drawing.Color.Black
        Me.btn_ManageTires.GlowColor = System.Drawing.Color.White
        Me.btn_ManageTires.Image = Nothing
        Me.btn_ManageTires.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ManageTires.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_ManageTires.Location = New System.Drawing.Point(177, 403)
        Me.btn_ManageTires.Name = "btn_ManageTires"
        Me.btn_ManageTires.Size = New System.Drawing.Size(95, 29)
        Me.btn_ManageTires.TabIndex = 226
        '
        'TireSelectionPanel1
        '
        Me.TireSelectionPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TireSelectionPanel1.CommonDataObject = Nothing
        Me.TireSelectionPanel1.Location = New System.Drawing.Point(2, 515)
        Me.TireSelectionPanel1.Name = "TireSelectionPanel1"
        Me.TireSelectionPanel1.Size = New System.Drawing.Size(324, 286)
        Me.TireSelectionPanel1.TabIndex = 2
        '
        'TireModeStateEditor1
        '
        Me.TireModeStateEditor1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TireModeStateEditor1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TireModeStateEditor1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TireModeStateEditor1.Location = New System.Drawing.Point(2, 146)
        Me.TireModeStateEditor1.Name = "TireModeStateEditor1"
        Me.TireModeStateEditor1.Size = New System.Drawing.Size(324, 340)
        Me.TireModeStateEditor1.TabIndex = 0
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(0, 82)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(328, 35)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabIndex = 228
        Me.PictureBox2.TabStop = False
        '
        'TireModeSideBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.btn_Help)
        Me.Controls.Add(Me.btn_ManageTires)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TireSelectionPanel1)
        Me.Controls.Add(Me.TireModeStateEditor1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.DoubleBuffered = True
        Me.Name = "TireModeSideBar"
        Me.Size = New System.Drawing.Size(328, 736)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TireModeStateEditor1 As TireModeStateEditor
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents TireSelectionPanel1 As TireSelectionPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents StatusBar1 As ToolStripStatusLabel
    Friend WithEvents btn_ManageTires As VistaButtons.VistaButton
    Friend WithEvents btn_Help As VistaButtons.VistaButton
    Friend WithEvents PictureBox2 As PictureBox
End Class
