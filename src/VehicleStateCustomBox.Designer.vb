<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VehicleStateCustomBox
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VehicleStateCustomBox))
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnOK = New NorleLor.VistaButtons.VistaButton()
        Me.QuasaTor_Button1 = New NorleLor.VistaButtons.VistaButton()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(93, 43)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(143, 20)
        Me.TextBox1.TabIndex = 2
        Me.TextBox1.Text = "Custom"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(329, 40)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Enter a custom"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.BackImage = Nothing
        Me.btnOK.BaseColor = System.Drawing.Color.White
        Me.btnOK.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btnOK.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btnOK.ButtonText = "Accept"
        Me.btnOK.ForeColor = System.Drawing.Color.Black
        Me.btnOK.GlowColor = System.Drawing.Color.White
        Me.btnOK.Image = Nothing
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.ImageSize = New System.Drawing.Size(12, 12)
        Me.btnOK.Location = New System.Drawing.Point(127, 78)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(95, 29)
        Me.btnOK.TabIndex = 236
        '
        'QuasaTor_Button1
        '
        Me.QuasaTor_Button1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.QuasaTor_Button1.BackColor = System.Drawing.Color.Transparent
        Me.QuasaTor_Button1.BackImage = Nothing
        Me.QuasaTor_Button1.BaseColor = System.Drawing.Color.White
        Me.QuasaTor_Button1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.QuasaTor_Button1.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.QuasaTor_Button1.ButtonText = "Cancel"
        Me.QuasaTor_Button1.ForeColor = System.Drawing.Color.Black
        Me.QuasaTor_Button1.GlowColor = System.Drawing.Color.White
        Me.QuasaTor_Button1.Image = Nothing
        Me.QuasaTor_Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.QuasaTor_Button1.ImageSize = New System.Drawing.Size(12, 12)
        Me.QuasaTor_Button1.Location = New System.Drawing.Point(228, 78)
        Me.QuasaTor_Button1.Name = "QuasaTor_Button1"
        Me.QuasaTor_Button1.Size = New System.Drawing.Size(95, 29)
        Me.QuasaTor_Button1.TabIndex = 237
        '
        'VehicleStateCustomBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(329, 114)
        Me.Controls.Add(Me.QuasaTor_Button1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VehicleStateCustomBox"
        Me.Text = "QUASATOR TireAnalyzer - Custom Entry"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btnOK As VistaButtons.VistaButton
    Friend WithEvents QuasaTor_Button1 As VistaButtons.VistaButton
End Class
