<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GraphTitleFormat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GraphTitleFormat))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.chkCustom = New System.Windows.Forms.CheckBox()
        Me.chkYAxis = New System.Windows.Forms.CheckBox()
        Me.chkXAxis = New System.Windows.Forms.CheckBox()
        Me.chkDelta = New System.Windows.Forms.CheckBox()
        Me.chkSpeed = New System.Windows.Forms.CheckBox()
        Me.chkVerbose = New System.Windows.Forms.CheckBox()
        Me.chkSlipR = New System.Windows.Forms.CheckBox()
        Me.chkSlipA = New System.Windows.Forms.CheckBox()
        Me.chkLoad = New System.Windows.Forms.CheckBox()
        Me.chkCamber = New System.Windows.Forms.CheckBox()
        Me.chkPress = New System.Windows.Forms.CheckBox()
        Me.chkConstruction = New System.Windows.Forms.CheckBox()
        Me.chkYear = New System.Windows.Forms.CheckBox()
        Me.btn_Accept = New NorleLor.VistaButtons.VistaButton()
        Me.btn_Cancel = New NorleLor.VistaButtons.VistaButton()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(25, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "Tire"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(25, 154)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 16)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Variables"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(25, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Axis Labels"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(91, 316)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(113, 20)
        Me.TextBox1.TabIndex = 34
        '
        'chkCustom
        '
        Me.chkCustom.Location = New System.Drawing.Point(25, 318)
        Me.chkCustom.Name = "chkCustom"
        Me.chkCustom.Size = New System.Drawing.Size(72, 16)
        Me.chkCustom.TabIndex = 33
        Me.chkCustom.Text = "Custom"
        '
        'chkYAxis
        '
        Me.chkYAxis.Location = New System.Drawing.Point(57, 54)
        Me.chkYAxis.Name = "chkYAxis"
        Me.chkYAxis.Size = New System.Drawing.Size(104, 16)
        Me.chkYAxis.TabIndex = 32
        Me.chkYAxis.Text = "Y Axis"
        '
        'chkXAxis
        '
        Me.chkXAxis.Location = New System.Drawing.Point(57, 38)
        Me.chkXAxis.Name = "chkXAxis"
        Me.chkXAxis.Size = New System.Drawing.Size(104, 16)
        Me.chkXAxis.TabIndex = 31
        Me.chkXAxis.Text = "X Axis"
        '
        'chkDelta
        '
        Me.chkDelta.Location = New System.Drawing.Point(57, 250)
        Me.chkDelta.Name = "chkDelta"
        Me.chkDelta.Size = New System.Drawing.Size(104, 16)
        Me.chkDelta.TabIndex = 30
        Me.chkDelta.Text = "Delta"
        '
        'chkSpeed
        '
        Me.chkSpeed.Location = New System.Drawing.Point(57, 234)
        Me.chkSpeed.Name = "chkSpeed"
        Me.chkSpeed.Size = New System.Drawing.Size(104, 16)
        Me.chkSpeed.TabIndex = 29
        Me.chkSpeed.Text = "Speed"
        '
        'chkVerbose
        '
        Me.chkVerbose.Location = New System.Drawing.Point(25, 284)
        Me.chkVerbose.Name = "chkVerbose"
        Me.chkVerbose.Size = New System.Drawing.Size(104, 16)
        Me.chkVerbose.TabIndex = 28
        Me.chkVerbose.Text = "Verbose Mode"
        '
        'chkSlipR
        '
        Me.chkSlipR.Location = New System.Drawing.Point(57, 218)
        Me.chkSlipR.Name = "chkSlipR"
        Me.chkSlipR.Size = New System.Drawing.Size(104, 16)
        Me.chkSlipR.TabIndex = 27
        Me.chkSlipR.Text = "Slip Ratio"
        '
        'chkSlipA
        '
        Me.chkSlipA.Location = New System.Drawing.Point(57, 202)
        Me.chkSlipA.Name = "chkSlipA"
        Me.chkSlipA.Size = New System.Drawing.Size(104, 16)
        Me.chkSlipA.TabIndex = 26
        Me.chkSlipA.Text = "Slip Angle"
        '
        'chkLoad
        '
        Me.chkLoad.Location = New System.Drawing.Point(57, 186)
        Me.chkLoad.Name = "chkLoad"
        Me.chkLoad.Size = New System.Drawing.Size(104, 16)
        Me.chkLoad.TabIndex = 25
        Me.chkLoad.Text = "Vertical Load"
        '
        'chkCamber
        '
        Me.chkCamber.Location = New System.Drawing.Point(57, 170)
        Me.chkCamber.Name = "chkCamber"
        Me.chkCamber.Size = New System.Drawing.Size(104, 16)
        Me.chkCamber.TabIndex = 24
        Me.chkCamber.Text = "Inclination"
        '
        'chkPress
        '
        Me.chkPress.Location = New System.Drawing.Point(57, 128)
        Me.chkPress.Name = "chkPress"
        Me.chkPress.Size = New System.Drawing.Size(104, 16)
        Me.chkPress.TabIndex = 23
        Me.chkPress.Text = "Pressure"
        '
        'chkConstruction
        '
        Me.chkConstruction.Location = New System.Drawing.Point(57, 112)
        Me.chkConstruction.Name = "chkConstruction"
        Me.chkConstruction.Size = New System.Drawing.Size(104, 16)
        Me.chkConstruction.TabIndex = 22
        Me.chkConstruction.Text = "Construction"
        '
        'chkYear
        '
        Me.chkYear.Location = New System.Drawing.Point(57, 96)
        Me.chkYear.Name = "chkYear"
        Me.chkYear.Size = New System.Drawing.Size(104, 16)
        Me.chkYear.TabIndex = 21
        Me.chkYear.Text = "Year"
        '
        'btn_Accept
        '
        Me.btn_Accept.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_Accept.BackColor = System.Drawing.Color.Transparent
        Me.btn_Accept.BackImage = Nothing
        Me.btn_Accept.BaseColor = System.Drawing.Color.White
        Me.btn_Accept.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btn_Accept.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_Accept.ButtonText = "Accept"
        Me.btn_Accept.ForeColor = System.Drawing.Color.Black
        Me.btn_Accept.GlowColor = System.Drawing.Color.White
        Me.btn_Accept.Image = Nothing
        Me.btn_Accept.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Accept.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_Accept.Location = New System.Drawing.Point(123, 357)
        Me.btn_Accept.Name = "btn_Accept"
        Me.btn_Accept.Size = New System.Drawing.Size(80, 29)
        Me.btn_Accept.TabIndex = 226
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_Cancel.BackColor = System.Drawing.Color.Transparent
        Me.btn_Cancel.BackImage = Nothing
        Me.btn_Cancel.BaseColor = System.Drawing.Color.White
        Me.btn_Cancel.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btn_Cancel.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_Cancel.ButtonText = "Cancel"
        Me.btn_Cancel.ForeColor = System.Drawing.Color.Black
        Me.btn_Cancel.GlowColor = System.Drawing.Color.White
        Me.btn_Cancel.Image = Nothing
        Me.btn_Cancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Cancel.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_Cancel.Location = New System.Drawing.Point(17, 357)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(80, 29)
        Me.btn_Cancel.TabIndex = 227
        '
        'GraphTitleFormat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(221, 397)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Accept)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.chkCustom)
        Me.Controls.Add(Me.chkYAxis)
        Me.Controls.Add(Me.chkXAxis)
        Me.Controls.Add(Me.chkDelta)
        Me.Controls.Add(Me.chkSpeed)
        Me.Controls.Add(Me.chkVerbose)
        Me.Controls.Add(Me.chkSlipR)
        Me.Controls.Add(Me.chkSlipA)
        Me.Controls.Add(Me.chkLoad)
        Me.Controls.Add(Me.chkCamber)
        Me.Controls.Add(Me.chkPress)
        Me.Controls.Add(Me.chkConstruction)
        Me.Controls.Add(Me.chkYear)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GraphTitleFormat"
        Me.Text = "Graph Title Format"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents chkCustom As System.Windows.Forms.CheckBox
    Friend WithEvents chkYAxis As System.Windows.Forms.CheckBox
    Friend WithEvents chkXAxis As System.Windows.Forms.CheckBox
    Friend WithEvents chkDelta As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpeed As System.Windows.Forms.CheckBox
    Friend WithEvents chkVerbose As System.Windows.Forms.CheckBox
    Friend WithEvents chkSlipR As System.Windows.Forms.CheckBox
    Friend WithEvents chkSlipA As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoad As System.Windows.Forms.CheckBox
    Friend WithEvents chkCamber As System.Windows.Forms.CheckBox
    Friend WithEvents chkPress As System.Windows.Forms.CheckBox
    Friend WithEvents chkConstruction As System.Windows.Forms.CheckBox
    Friend WithEvents chkYear As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Accept As NorleLor.VistaButtons.VistaButton
    Friend WithEvents btn_Cancel As NorleLor.VistaButtons.VistaButton
End Class
