<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CarPic
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CarPic))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_Browse = New NorleLor.VistaButtons.VistaButton()
        Me.btn_Cancel = New NorleLor.VistaButtons.VistaButton()
        Me.btn_Default = New NorleLor.VistaButtons.VistaButton()
        Me.btn_OK = New NorleLor.VistaButtons.VistaButton()
        Me.SuspendLayout()
        '
        'btn_Browse
        '
        Me.btn_Browse.BackColor = System.Drawing.Color.Transparent
        Me.btn_Browse.BackImage = Nothing
        Me.btn_Browse.BaseColor = System.Drawing.Color.White
        Me.btn_Browse.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btn_Browse.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_Browse.ButtonText = "Browse"
        Me.btn_Browse.ForeColor = System.Drawing.Color.Black
        Me.btn_Browse.GlowColor = System.Drawing.Color.White
        Me.btn_Browse.Image = Nothing
        Me.btn_Browse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Browse.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_Browse.Location = New System.Drawing.Point(187, 550)
        Me.btn_Browse.Name = "btn_Browse"
        Me.btn_Browse.Size = New System.Drawing.Size(60, 28)
        Me.btn_Browse.TabIndex = 256
        '
        'btn_Cancel
        '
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
        Me.btn_Cancel.Location = New System.Drawing.Point(350, 550)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(60, 28)
        Me.btn_Cancel.TabIndex = 255
        '
        'btn_Default
        '
        Me.btn_Default.BackColor = System.Drawing.Color.Transparent
        Me.btn_Default.BackImage = Nothing
        Me.btn_Default.BaseColor = System.Drawing.Color.White
        Me.btn_Default.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btn_Default.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_Default.ButtonText = "Default"
        Me.btn_Default.ForeColor = System.Drawing.Color.Black
        Me.btn_Default.GlowColor = System.Drawing.Color.White
        Me.btn_Default.Image = Nothing
        Me.btn_Default.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Default.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_Default.Location = New System.Drawing.Point(267, 550)
        Me.btn_Default.Name = "btn_Default"
        Me.btn_Default.Size = New System.Drawing.Size(60, 28)
        Me.btn_Default.TabIndex = 254
        '
        'btn_OK
        '
        Me.btn_OK.BackColor = System.Drawing.Color.Transparent
        Me.btn_OK.BackImage = Nothing
        Me.btn_OK.BaseColor = System.Drawing.Color.White
        Me.btn_OK.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btn_OK.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_OK.ButtonText = "OK"
        Me.btn_OK.ForeColor = System.Drawing.Color.Black
        Me.btn_OK.GlowColor = System.Drawing.Color.White
        Me.btn_OK.Image = Nothing
        Me.btn_OK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_OK.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_OK.Location = New System.Drawing.Point(431, 550)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(60, 28)
        Me.btn_OK.TabIndex = 253
        '
        'CarPic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(499, 586)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Browse)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Default)
        Me.Controls.Add(Me.btn_OK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CarPic"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Select a Car image"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btn_OK As VistaButtons.VistaButton
    Friend WithEvents btn_Default As VistaButtons.VistaButton
    Friend WithEvents btn_Cancel As VistaButtons.VistaButton
    Friend WithEvents btn_Browse As VistaButtons.VistaButton
    Friend WithEvents ToolTip1 As ToolTip
End Class
