<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class VehicleStateSuffix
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VehicleStateSuffix))
        Me.group_Custom_Suffix = New System.Windows.Forms.GroupBox()
        Me.txt_Custom_Suffix = New System.Windows.Forms.TextBox()
        Me.cbox_Custom = New System.Windows.Forms.CheckBox()
        Me.cbox_No_Suffixes = New System.Windows.Forms.CheckBox()
        Me.group_Suffixes = New System.Windows.Forms.GroupBox()
        Me.cbox_Numbers = New System.Windows.Forms.CheckBox()
        Me.cbox_Letters = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbox_Use_Suffixes = New System.Windows.Forms.CheckBox()
        Me.btn_Cancel = New NorleLor.VistaButtons.VistaButton()
        Me.btn_Accept = New NorleLor.VistaButtons.VistaButton()
        Me.group_Custom_Suffix.SuspendLayout()
        Me.group_Suffixes.SuspendLayout()
        Me.SuspendLayout()
        '
        'group_Custom_Suffix
        '
        Me.group_Custom_Suffix.BackColor = System.Drawing.Color.Transparent
        Me.group_Custom_Suffix.Controls.Add(Me.txt_Custom_Suffix)
        Me.group_Custom_Suffix.Enabled = False
        Me.group_Custom_Suffix.Location = New System.Drawing.Point(24, 125)
        Me.group_Custom_Suffix.Name = "group_Custom_Suffix"
        Me.group_Custom_Suffix.Size = New System.Drawing.Size(124, 36)
        Me.group_Custom_Suffix.TabIndex = 36
        Me.group_Custom_Suffix.TabStop = False
        Me.group_Custom_Suffix.Text = "Custom Name Suffix"
        '
        'txt_Custom_Suffix
        '
        Me.txt_Custom_Suffix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_Custom_Suffix.Location = New System.Drawing.Point(3, 16)
        Me.txt_Custom_Suffix.MaxLength = 10
        Me.txt_Custom_Suffix.Name = "txt_Custom_Suffix"
        Me.txt_Custom_Suffix.Size = New System.Drawing.Size(118, 20)
        Me.txt_Custom_Suffix.TabIndex = 0
        Me.txt_Custom_Suffix.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbox_Custom
        '
        Me.cbox_Custom.Location = New System.Drawing.Point(16, 64)
        Me.cbox_Custom.Name = "cbox_Custom"
        Me.cbox_Custom.Size = New System.Drawing.Size(80, 24)
        Me.cbox_Custom.TabIndex = 2
        Me.cbox_Custom.Text = "Custom"
        '
        'cbox_No_Suffixes
        '
        Me.cbox_No_Suffixes.BackColor = System.Drawing.Color.Transparent
        Me.cbox_No_Suffixes.Checked = True
        Me.cbox_No_Suffixes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbox_No_Suffixes.Location = New System.Drawing.Point(32, 53)
        Me.cbox_No_Suffixes.Name = "cbox_No_Suffixes"
        Me.cbox_No_Suffixes.Size = New System.Drawing.Size(104, 24)
        Me.cbox_No_Suffixes.TabIndex = 32
        Me.cbox_No_Suffixes.Text = "No Suffixes"
        Me.cbox_No_Suffixes.UseVisualStyleBackColor = False
        '
        'group_Suffixes
        '
        Me.group_Suffixes.BackColor = System.Drawing.Color.Transparent
        Me.group_Suffixes.Controls.Add(Me.cbox_Custom)
        Me.group_Suffixes.Controls.Add(Me.cbox_Numbers)
        Me.group_Suffixes.Controls.Add(Me.cbox_Letters)
        Me.group_Suffixes.Location = New System.Drawing.Point(176, 53)
        Me.group_Suffixes.Name = "group_Suffixes"
        Me.group_Suffixes.Size = New System.Drawing.Size(84, 100)
        Me.group_Suffixes.TabIndex = 35
        Me.group_Suffixes.TabStop = False
        Me.group_Suffixes.Text = "Suffixes"
        '
        'cbox_Numbers
        '
        Me.cbox_Numbers.BackColor = System.Drawing.Color.Transparent
        Me.cbox_Numbers.Location = New System.Drawing.Point(16, 40)
        Me.cbox_Numbers.Name = "cbox_Numbers"
        Me.cbox_Numbers.Size = New System.Drawing.Size(80, 24)
        Me.cbox_Numbers.TabIndex = 1
        Me.cbox_Numbers.Text = "Numbers"
        Me.cbox_Numbers.UseVisualStyleBackColor = False
        '
        'cbox_Letters
        '
        Me.cbox_Letters.Location = New System.Drawing.Point(16, 16)
        Me.cbox_Letters.Name = "cbox_Letters"
        Me.cbox_Letters.Size = New System.Drawing.Size(80, 24)
        Me.cbox_Letters.TabIndex = 0
        Me.cbox_Letters.Text = "Letters"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(268, 30)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "To prevent duplicate vehicle tab state names, do you want to append a suffix to t" &
    "he end of the names?"
        '
        'cbox_Use_Suffixes
        '
        Me.cbox_Use_Suffixes.BackColor = System.Drawing.Color.Transparent
        Me.cbox_Use_Suffixes.Location = New System.Drawing.Point(32, 81)
        Me.cbox_Use_Suffixes.Name = "cbox_Use_Suffixes"
        Me.cbox_Use_Suffixes.Size = New System.Drawing.Size(104, 24)
        Me.cbox_Use_Suffixes.TabIndex = 33
        Me.cbox_Use_Suffixes.Text = "Use Suffixes"
        Me.cbox_Use_Suffixes.UseVisualStyleBackColor = False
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
        Me.btn_Cancel.Location = New System.Drawing.Point(185, 173)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(95, 29)
        Me.btn_Cancel.TabIndex = 233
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
        Me.btn_Accept.Location = New System.Drawing.Point(80, 173)
        Me.btn_Accept.Name = "btn_Accept"
        Me.btn_Accept.Size = New System.Drawing.Size(95, 29)
        Me.btn_Accept.TabIndex = 232
        '
        'VehicleStateSuffix
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(292, 213)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Accept)
        Me.Controls.Add(Me.group_Custom_Suffix)
        Me.Controls.Add(Me.cbox_No_Suffixes)
        Me.Controls.Add(Me.group_Suffixes)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbox_Use_Suffixes)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VehicleStateSuffix"
        Me.Text = "QUASATOR TireAnalyzer - State Names"
        Me.group_Custom_Suffix.ResumeLayout(False)
        Me.group_Custom_Suffix.PerformLayout()
        Me.group_Suffixes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents group_Custom_Suffix As GroupBox
    Friend WithEvents txt_Custom_Suffix As TextBox
    Friend WithEvents cbox_Custom As CheckBox
    Friend WithEvents cbox_No_Suffixes As CheckBox
    Friend WithEvents group_Suffixes As GroupBox
    Friend WithEvents cbox_Numbers As CheckBox
    Friend WithEvents cbox_Letters As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cbox_Use_Suffixes As CheckBox
    Friend WithEvents btn_Cancel As VistaButtons.VistaButton
    Friend WithEvents btn_Accept As VistaButtons.VistaButton
End Class
