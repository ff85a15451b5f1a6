<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PressureSelectionForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PressureSelectionForm))
        Me.CheckBoxSameTire = New System.Windows.Forms.CheckBox()
        Me.CheckBoxApplyToAllTabs = New System.Windows.Forms.CheckBox()
        Me.ComboBoxTirePosition = New System.Windows.Forms.ComboBox()
        Me.GroupBoxTirePressures = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_Cancel = New NorleLor.VistaButtons.VistaButton()
        Me.btn_Accept = New NorleLor.VistaButtons.VistaButton()
        Me.btn_ResetTires = New NorleLor.VistaButtons.VistaButton()
        Me.SuspendLayout()
        '
        'CheckBoxSameTire
        '
        Me.CheckBoxSameTire.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxSameTire.Enabled = False
        Me.CheckBoxSameTire.Location = New System.Drawing.Point(24, 155)
        Me.CheckBoxSameTire.Name = "CheckBoxSameTire"
        Me.CheckBoxSameTire.Size = New System.Drawing.Size(272, 24)
        Me.CheckBoxSameTire.TabIndex = 156
        Me.CheckBoxSameTire.Text = "Apply to "
        '
        'CheckBoxApplyToAllTabs
        '
        Me.CheckBoxApplyToAllTabs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxApplyToAllTabs.Location = New System.Drawing.Point(24, 131)
        Me.CheckBoxApplyToAllTabs.Name = "CheckBoxApplyToAllTabs"
        Me.CheckBoxApplyToAllTabs.Size = New System.Drawing.Size(272, 24)
        Me.CheckBoxApplyToAllTabs.TabIndex = 155
        Me.CheckBoxApplyToAllTabs.Text = "Apply to all of the graphs in the ""Crew Chief"" tabs"
        '
        'ComboBoxTirePosition
        '
        Me.ComboBoxTirePosition.Location = New System.Drawing.Point(12, 49)
        Me.ComboBoxTirePosition.Name = "ComboBoxTirePosition"
        Me.ComboBoxTirePosition.Size = New System.Drawing.Size(288, 21)
        Me.ComboBoxTirePosition.TabIndex = 154
        Me.ComboBoxTirePosition.Text = "ComboBox1"
        '
        'GroupBoxTirePressures
        '
        Me.GroupBoxTirePressures.Location = New System.Drawing.Point(12, 89)
        Me.GroupBoxTirePressures.Name = "GroupBoxTirePressures"
        Me.GroupBoxTirePressures.Size = New System.Drawing.Size(288, 32)
        Me.GroupBoxTirePressures.TabIndex = 153
        Me.GroupBoxTirePressures.TabStop = False
        Me.GroupBoxTirePressures.Text = "Pressures"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(288, 32)
        Me.Label1.TabIndex = 152
        Me.Label1.Text = "Check and uncheck the tire pressures that the curve fits lines will use to calcula" &
    "te their points."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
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
        Me.btn_Cancel.Location = New System.Drawing.Point(113, 185)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(80, 29)
        Me.btn_Cancel.TabIndex = 228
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
        Me.btn_Accept.ForeColor = System.Drawing.Color.Black
        Me.btn_Accept.GlowColor = System.Drawing.Color.White
        Me.btn_Accept.Image = Nothing
        Me.btn_Accept.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Accept.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_Accept.Location = New System.Drawing.Point(217, 185)
        Me.btn_Accept.Name = "btn_Accept"
        Me.btn_Accept.Size = New System.Drawing.Size(80, 29)
        Me.btn_Accept.TabIndex = 227
        '
        'btn_ResetTires
        '
        Me.btn_ResetTires.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_ResetTires.BackColor = System.Drawing.Color.Transparent
        Me.btn_ResetTires.BackImage = Nothing
        Me.btn_ResetTires.BaseColor = System.Drawing.Color.White
        Me.btn_ResetTires.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btn_ResetTires.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_ResetTires.ButtonText = "Reset Tires"
        Me.btn_ResetTires.ForeColor = System.Drawing.Color.Black
        Me.btn_ResetTires.GlowColor = System.Drawing.Color.White
        Me.btn_ResetTires.Image = Nothing
        Me.btn_ResetTires.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ResetTires.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_ResetTires.Location = New System.Drawing.Point(12, 185)
        Me.btn_ResetTires.Name = "btn_ResetTires"
        Me.btn_ResetTires.Size = New System.Drawing.Size(80, 29)
        Me.btn_ResetTires.TabIndex = 226
        '
        'PressureSelectionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 224)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Accept)
        Me.Controls.Add(Me.btn_ResetTires)
        Me.Controls.Add(Me.CheckBoxSameTire)
        Me.Controls.Add(Me.CheckBoxApplyToAllTabs)
        Me.Controls.Add(Me.ComboBoxTirePosition)
        Me.Controls.Add(Me.GroupBoxTirePressures)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PressureSelectionForm"
        Me.Text = "NorleLor - Select Pressures"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CheckBoxSameTire As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxApplyToAllTabs As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxTirePosition As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxTirePressures As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_ResetTires As VistaButtons.VistaButton
    Friend WithEvents btn_Accept As VistaButtons.VistaButton
    Friend WithEvents btn_Cancel As VistaButtons.VistaButton
End Class
