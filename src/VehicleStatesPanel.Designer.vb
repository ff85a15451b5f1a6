Imports NorleLor.VistaButtons

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VehicleStatesPanel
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VehicleStatesPanel))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_Last = New NorleLor.VistaButtons.VistaButton()
        Me.btn_First = New NorleLor.VistaButtons.VistaButton()
        Me.RemoveTab = New NorleLor.VistaButtons.VistaButton()
        Me.AddTab = New NorleLor.VistaButtons.VistaButton()
        Me.btnSaveStates = New NorleLor.VistaButtons.VistaButton()
        Me.LoadFile = New NorleLor.VistaButtons.VistaButton()
        Me.VehicleStatesTabs = New NorleLor.TabcontrolADV()
        Me.PicBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PicBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_Last
        '
        Me.btn_Last.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Last.BackColor = System.Drawing.Color.Transparent
        Me.btn_Last.BackImage = Nothing
        Me.btn_Last.BaseColor = System.Drawing.Color.White
        Me.btn_Last.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btn_Last.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_Last.ButtonText = ""
        Me.btn_Last.CornerRadius = 14
        Me.btn_Last.ForeColor = System.Drawing.Color.Black
        Me.btn_Last.GlowColor = System.Drawing.Color.White
        Me.btn_Last.Image = CType(resources.GetObject("btn_Last.Image"), System.Drawing.Image)
        Me.btn_Last.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_Last.ImageSize = New System.Drawing.Size(24, 24)
        Me.btn_Last.Location = New System.Drawing.Point(261, 534)
        Me.btn_Last.Name = "btn_Last"
        Me.btn_Last.Size = New System.Drawing.Size(30, 30)
        Me.btn_Last.TabIndex = 227
        Me.ToolTip1.SetToolTip(Me.btn_Last, "Last")
        '
        'btn_First
        '
        Me.btn_First.BackColor = System.Drawing.Color.Transparent
        Me.btn_First.BackImage = Nothing
        Me.btn_First.BaseColor = System.Drawing.Color.White
        Me.btn_First.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btn_First.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_First.ButtonText = ""
        Me.btn_First.CornerRadius = 14
        Me.btn_First.ForeColor = System.Drawing.Color.Black
        Me.btn_First.GlowColor = System.Drawing.Color.White
        Me.btn_First.Image = CType(resources.GetObject("btn_First.Image"), System.Drawing.Image)
        Me.btn_First.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_First.ImageSize = New System.Drawing.Size(24, 24)
        Me.btn_First.Location = New System.Drawing.Point(12, 534)
        Me.btn_First.Name = "btn_First"
        Me.btn_First.Size = New System.Drawing.Size(30, 30)
        Me.btn_First.TabIndex = 226
        Me.ToolTip1.SetToolTip(Me.btn_First, "First")
        '
        'RemoveTab
        '
        Me.RemoveTab.BackColor = System.Drawing.Color.Transparent
        Me.RemoveTab.BackImage = Nothing
        Me.RemoveTab.BaseColor = System.Drawing.Color.White
        Me.RemoveTab.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.RemoveTab.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.RemoveTab.ButtonText = ""
        Me.RemoveTab.CornerRadius = 12
        Me.RemoveTab.ForeColor = System.Drawing.Color.Black
        Me.RemoveTab.GlowColor = System.Drawing.Color.White
        Me.RemoveTab.Image = CType(resources.GetObject("RemoveTab.Image"), System.Drawing.Image)
        Me.RemoveTab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RemoveTab.ImageSize = New System.Drawing.Size(12, 12)
        Me.RemoveTab.Location = New System.Drawing.Point(50, 125)
        Me.RemoveTab.Name = "RemoveTab"
        Me.RemoveTab.Size = New System.Drawing.Size(28, 26)
        Me.RemoveTab.TabIndex = 222
        Me.ToolTip1.SetToolTip(Me.RemoveTab, "Remove current state")
        '
        'AddTab
        '
        Me.AddTab.BackColor = System.Drawing.Color.Transparent
        Me.AddTab.BackImage = Nothing
        Me.AddTab.BaseColor = System.Drawing.Color.White
        Me.AddTab.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.AddTab.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.AddTab.ButtonText = ""
        Me.AddTab.CornerRadius = 12
        Me.AddTab.ForeColor = System.Drawing.Color.Black
        Me.AddTab.GlowColor = System.Drawing.Color.White
        Me.AddTab.Image = CType(resources.GetObject("AddTab.Image"), System.Drawing.Image)
        Me.AddTab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AddTab.ImageSize = New System.Drawing.Size(12, 12)
        Me.AddTab.Location = New System.Drawing.Point(20, 125)
        Me.AddTab.Name = "AddTab"
        Me.AddTab.Size = New System.Drawing.Size(28, 26)
        Me.AddTab.TabIndex = 221
        Me.ToolTip1.SetToolTip(Me.AddTab, "Add new state")
        '
        'btnSaveStates
        '
        Me.btnSaveStates.BackColor = System.Drawing.Color.Transparent
        Me.btnSaveStates.BackImage = Nothing
        Me.btnSaveStates.BaseColor = System.Drawing.Color.White
        Me.btnSaveStates.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btnSaveStates.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btnSaveStates.ButtonText = "Save States"
        Me.btnSaveStates.Enabled = False
        Me.btnSaveStates.ForeColor = System.Drawing.Color.Black
        Me.btnSaveStates.GlowColor = System.Drawing.Color.White
        Me.btnSaveStates.Image = CType(resources.GetObject("btnSaveStates.Image"), System.Drawing.Image)
        Me.btnSaveStates.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveStates.ImageSize = New System.Drawing.Size(16, 16)
        Me.btnSaveStates.Location = New System.Drawing.Point(206, 125)
        Me.btnSaveStates.Name = "btnSaveStates"
        Me.btnSaveStates.Size = New System.Drawing.Size(96, 26)
        Me.btnSaveStates.TabIndex = 224
        Me.btnSaveStates.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnSaveStates, "Save vehicle states to .vst file")
        '
        'LoadFile
        '
        Me.LoadFile.BackColor = System.Drawing.Color.Transparent
        Me.LoadFile.BackImage = Nothing
        Me.LoadFile.BaseColor = System.Drawing.Color.White
        Me.LoadFile.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.LoadFile.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.LoadFile.ButtonText = "Load States"
        Me.LoadFile.ForeColor = System.Drawing.Color.Black
        Me.LoadFile.GlowColor = System.Drawing.Color.White
        Me.LoadFile.Image = CType(resources.GetObject("LoadFile.Image"), System.Drawing.Image)
        Me.LoadFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LoadFile.ImageSize = New System.Drawing.Size(16, 16)
        Me.LoadFile.Location = New System.Drawing.Point(109, 125)
        Me.LoadFile.Name = "LoadFile"
        Me.LoadFile.Size = New System.Drawing.Size(96, 26)
        Me.LoadFile.TabIndex = 223
        Me.LoadFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.LoadFile, "Load vehicle states from file or from clipboard")
        '
        'VehicleStatesTabs
        '
        Me.VehicleStatesTabs.Cursor = System.Windows.Forms.Cursors.Default
        Me.VehicleStatesTabs.Location = New System.Drawing.Point(3, 152)
        Me.VehicleStatesTabs.Name = "VehicleStatesTabs"
        Me.VehicleStatesTabs.SelectedIndex = 0
        Me.VehicleStatesTabs.Size = New System.Drawing.Size(300, 382)
        Me.VehicleStatesTabs.TabIndex = 225
        '
        'PicBox1
        '
        Me.PicBox1.BackColor = System.Drawing.Color.Transparent
        Me.PicBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PicBox1.Image = CType(resources.GetObject("PicBox1.Image"), System.Drawing.Image)
        Me.PicBox1.Location = New System.Drawing.Point(0, 0)
        Me.PicBox1.Name = "PicBox1"
        Me.PicBox1.Padding = New System.Windows.Forms.Padding(20, 10, 0, 0)
        Me.PicBox1.Size = New System.Drawing.Size(306, 82)
        Me.PicBox1.TabIndex = 228
        Me.PicBox1.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 82)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(306, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 229
        Me.PictureBox1.TabStop = False
        '
        'VehicleStatesPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PicBox1)
        Me.Controls.Add(Me.btn_Last)
        Me.Controls.Add(Me.btn_First)
        Me.Controls.Add(Me.VehicleStatesTabs)
        Me.Controls.Add(Me.btnSaveStates)
        Me.Controls.Add(Me.LoadFile)
        Me.Controls.Add(Me.RemoveTab)
        Me.Controls.Add(Me.AddTab)
        Me.Name = "VehicleStatesPanel"
        Me.Size = New System.Drawing.Size(306, 608)
        CType(Me.PicBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AddTab As VistaButton
    Friend WithEvents RemoveTab As VistaButton
    Friend WithEvents LoadFile As VistaButton
    Friend WithEvents btnSaveStates As VistaButton
    Friend WithEvents VehicleStatesTabs As TabcontrolADV
    Friend WithEvents btn_First As VistaButton
    Friend WithEvents btn_Last As VistaButton
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents PicBox1 As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
End Class
