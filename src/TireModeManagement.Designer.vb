<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TireModeManagement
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TireModeManagement))
        Me.lbl_Limited_Coeff = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lbl_Tire_Model_Selection = New System.Windows.Forms.Label
        Me.btn_All_Pressures = New NorleLor.VistaButtons.VistaButton
        Me.TireRow6 = New NorleLor.TireRow
        Me.TireRow7 = New NorleLor.TireRow
        Me.TireRow8 = New NorleLor.TireRow
        Me.TireRow9 = New NorleLor.TireRow
        Me.TireRow10 = New NorleLor.TireRow
        Me.TireRow5 = New NorleLor.TireRow
        Me.TireRow4 = New NorleLor.TireRow
        Me.TireRow3 = New NorleLor.TireRow
        Me.TireRow2 = New NorleLor.TireRow
        Me.TireRow1 = New NorleLor.TireRow
        Me.btn_Cancel = New NorleLor.VistaButtons.VistaButton
        Me.btn_Accept = New NorleLor.VistaButtons.VistaButton
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Limited_Coeff
        '
        Me.lbl_Limited_Coeff.AutoSize = True
        Me.lbl_Limited_Coeff.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Limited_Coeff.Location = New System.Drawing.Point(84, 363)
        Me.lbl_Limited_Coeff.Name = "lbl_Limited_Coeff"
        Me.lbl_Limited_Coeff.Size = New System.Drawing.Size(0, 13)
        Me.lbl_Limited_Coeff.TabIndex = 219
        Me.lbl_Limited_Coeff.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(394, 27)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(56, 16)
        Me.Label14.TabIndex = 230
        Me.Label14.Text = "PSI"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(152, 27)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(197, 16)
        Me.Label13.TabIndex = 229
        Me.Label13.Text = "Construction"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(73, 27)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 16)
        Me.Label12.TabIndex = 228
        Me.Label12.Text = "Year"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(480, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 16)
        Me.Label5.TabIndex = 241
        Me.Label5.Text = "Mu"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Tire_Model_Selection
        '
        Me.lbl_Tire_Model_Selection.AccessibleName = "zzz"
        Me.lbl_Tire_Model_Selection.AutoSize = True
        Me.lbl_Tire_Model_Selection.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Tire_Model_Selection.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Tire_Model_Selection.Location = New System.Drawing.Point(160, 6)
        Me.lbl_Tire_Model_Selection.Name = "lbl_Tire_Model_Selection"
        Me.lbl_Tire_Model_Selection.Size = New System.Drawing.Size(262, 16)
        Me.lbl_Tire_Model_Selection.TabIndex = 243
        Me.lbl_Tire_Model_Selection.Text = "SES Advanced Tire Mode Tire Selection"
        '
        'btn_All_Pressures
        '
        Me.btn_All_Pressures.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_All_Pressures.BackColor = System.Drawing.Color.Transparent
        Me.btn_All_Pressures.BackImage = Nothing
        Me.btn_All_Pressures.BaseColor = System.Drawing.Color.White
        Me.btn_All_Pressures.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btn_All_Pressures.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_All_Pressures.ButtonText = "Select All Pressures"
        Me.btn_All_Pressures.ForeColor = System.Drawing.Color.Black
        Me.btn_All_Pressures.GlowColor = System.Drawing.Color.White
        Me.btn_All_Pressures.Image = Nothing
        Me.btn_All_Pressures.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_All_Pressures.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_All_Pressures.Location = New System.Drawing.Point(224, 255)
        Me.btn_All_Pressures.Name = "btn_All_Pressures"
        Me.btn_All_Pressures.Size = New System.Drawing.Size(123, 29)
        Me.btn_All_Pressures.TabIndex = 242
        '
        'TireRow6
        '
        Me.TireRow6.BackColor = System.Drawing.Color.Transparent
        Me.TireRow6.Location = New System.Drawing.Point(9, 224)
        Me.TireRow6.Name = "TireRow6"
        Me.TireRow6.Number = 9
        Me.TireRow6.Size = New System.Drawing.Size(552, 21)
        Me.TireRow6.TabIndex = 240
        '
        'TireRow7
        '
        Me.TireRow7.BackColor = System.Drawing.Color.Transparent
        Me.TireRow7.Location = New System.Drawing.Point(9, 204)
        Me.TireRow7.Name = "TireRow7"
        Me.TireRow7.Number = 8
        Me.TireRow7.Size = New System.Drawing.Size(552, 21)
        Me.TireRow7.TabIndex = 239
        '
        'TireRow8
        '
        Me.TireRow8.BackColor = System.Drawing.Color.Transparent
        Me.TireRow8.Location = New System.Drawing.Point(9, 184)
        Me.TireRow8.Name = "TireRow8"
        Me.TireRow8.Number = 7
        Me.TireRow8.Size = New System.Drawing.Size(552, 21)
        Me.TireRow8.TabIndex = 238
        '
        'TireRow9
        '
        Me.TireRow9.BackColor = System.Drawing.Color.Transparent
        Me.TireRow9.Location = New System.Drawing.Point(9, 164)
        Me.TireRow9.Name = "TireRow9"
        Me.TireRow9.Number = 6
        Me.TireRow9.Size = New System.Drawing.Size(552, 21)
        Me.TireRow9.TabIndex = 237
        '
        'TireRow10
        '
        Me.TireRow10.BackColor = System.Drawing.Color.Transparent
        Me.TireRow10.Location = New System.Drawing.Point(9, 144)
        Me.TireRow10.Name = "TireRow10"
        Me.TireRow10.Number = 5
        Me.TireRow10.Size = New System.Drawing.Size(552, 21)
        Me.TireRow10.TabIndex = 236
        '
        'TireRow5
        '
        Me.TireRow5.BackColor = System.Drawing.Color.Transparent
        Me.TireRow5.Location = New System.Drawing.Point(9, 124)
        Me.TireRow5.Name = "TireRow5"
        Me.TireRow5.Number = 4
        Me.TireRow5.Size = New System.Drawing.Size(552, 21)
        Me.TireRow5.TabIndex = 235
        '
        'TireRow4
        '
        Me.TireRow4.BackColor = System.Drawing.Color.Transparent
        Me.TireRow4.Location = New System.Drawing.Point(9, 104)
        Me.TireRow4.Name = "TireRow4"
        Me.TireRow4.Number = 3
        Me.TireRow4.Size = New System.Drawing.Size(552, 21)
        Me.TireRow4.TabIndex = 234
        '
        'TireRow3
        '
        Me.TireRow3.BackColor = System.Drawing.Color.Transparent
        Me.TireRow3.Location = New System.Drawing.Point(9, 84)
        Me.TireRow3.Name = "TireRow3"
        Me.TireRow3.Number = 2
        Me.TireRow3.Size = New System.Drawing.Size(552, 21)
        Me.TireRow3.TabIndex = 233
        '
        'TireRow2
        '
        Me.TireRow2.BackColor = System.Drawing.Color.Transparent
        Me.TireRow2.Location = New System.Drawing.Point(9, 64)
        Me.TireRow2.Name = "TireRow2"
        Me.TireRow2.Number = 1
        Me.TireRow2.Size = New System.Drawing.Size(552, 21)
        Me.TireRow2.TabIndex = 232
        '
        'TireRow1
        '
        Me.TireRow1.BackColor = System.Drawing.Color.Transparent
        Me.TireRow1.Location = New System.Drawing.Point(9, 44)
        Me.TireRow1.Name = "TireRow1"
        Me.TireRow1.Number = 0
        Me.TireRow1.Size = New System.Drawing.Size(552, 21)
        Me.TireRow1.TabIndex = 231
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.btn_Cancel.Location = New System.Drawing.Point(474, 255)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(80, 29)
        Me.btn_Cancel.TabIndex = 227
        '
        'btn_Accept
        '
        Me.btn_Accept.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Accept.BackColor = System.Drawing.Color.Transparent
        Me.btn_Accept.BackImage = Nothing
        Me.btn_Accept.BaseColor = System.Drawing.Color.White
        Me.btn_Accept.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btn_Accept.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_Accept.ButtonText = "Accept"
        Me.btn_Accept.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Accept.ForeColor = System.Drawing.Color.Black
        Me.btn_Accept.GlowColor = System.Drawing.Color.White
        Me.btn_Accept.Image = Nothing
        Me.btn_Accept.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Accept.ImageSize = New System.Drawing.Size(16, 16)
        Me.btn_Accept.Location = New System.Drawing.Point(370, 255)
        Me.btn_Accept.Name = "btn_Accept"
        Me.btn_Accept.Size = New System.Drawing.Size(80, 29)
        Me.btn_Accept.TabIndex = 217
        '
        'TireModeManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(594, 294)
        Me.Controls.Add(Me.lbl_Tire_Model_Selection)
        Me.Controls.Add(Me.btn_All_Pressures)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TireRow6)
        Me.Controls.Add(Me.TireRow7)
        Me.Controls.Add(Me.TireRow8)
        Me.Controls.Add(Me.TireRow9)
        Me.Controls.Add(Me.TireRow10)
        Me.Controls.Add(Me.TireRow5)
        Me.Controls.Add(Me.TireRow4)
        Me.Controls.Add(Me.TireRow3)
        Me.Controls.Add(Me.TireRow2)
        Me.Controls.Add(Me.TireRow1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.lbl_Limited_Coeff)
        Me.Controls.Add(Me.btn_Accept)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TireModeManagement"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "SES TireAnalyzer - Tire Management"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_Accept As NorleLor.VistaButtons.VistaButton
    Friend WithEvents lbl_Limited_Coeff As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents btn_Cancel As NorleLor.VistaButtons.VistaButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TireRow1 As NorleLor.TireRow
    Friend WithEvents TireRow6 As NorleLor.TireRow
    Friend WithEvents TireRow7 As NorleLor.TireRow
    Friend WithEvents TireRow8 As NorleLor.TireRow
    Friend WithEvents TireRow9 As NorleLor.TireRow
    Friend WithEvents TireRow10 As NorleLor.TireRow
    Friend WithEvents TireRow5 As NorleLor.TireRow
    Friend WithEvents TireRow4 As NorleLor.TireRow
    Friend WithEvents TireRow3 As NorleLor.TireRow
    Friend WithEvents TireRow2 As NorleLor.TireRow
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btn_All_Pressures As NorleLor.VistaButtons.VistaButton
    Friend WithEvents lbl_Tire_Model_Selection As System.Windows.Forms.Label
End Class
