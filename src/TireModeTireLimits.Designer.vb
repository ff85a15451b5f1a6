<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TireModeTireLimits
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TireModeTireLimits))
        Me.Max = New System.Windows.Forms.Label()
        Me.Min = New System.Windows.Forms.Label()
        Me.Gamma = New System.Windows.Forms.Label()
        Me.Alpha = New System.Windows.Forms.Label()
        Me.Vert = New System.Windows.Forms.Label()
        Me.MaxGammaLf = New NorleLor.QUASATOR_FilteredTextBox()
        Me.MinGammaLf = New NorleLor.QUASATOR_FilteredTextBox()
        Me.MaxAlphaLf = New NorleLor.QUASATOR_FilteredTextBox()
        Me.MinAlphaLf = New NorleLor.QUASATOR_FilteredTextBox()
        Me.MaxVertLf = New NorleLor.QUASATOR_FilteredTextBox()
        Me.MinVertLf = New NorleLor.QUASATOR_FilteredTextBox()
        Me.TireLimitCloseBtn = New NorleLor.VistaButtons.VistaButton()
        Me.TireTitleLF = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Max
        '
        Me.Max.BackColor = System.Drawing.Color.Transparent
        Me.Max.Location = New System.Drawing.Point(162, 17)
        Me.Max.Name = "Max"
        Me.Max.Size = New System.Drawing.Size(51, 20)
        Me.Max.TabIndex = 149
        Me.Max.Text = "Max"
        Me.Max.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Min
        '
        Me.Min.BackColor = System.Drawing.Color.Transparent
        Me.Min.Location = New System.Drawing.Point(99, 17)
        Me.Min.Name = "Min"
        Me.Min.Size = New System.Drawing.Size(51, 20)
        Me.Min.TabIndex = 148
        Me.Min.Text = "Min"
        Me.Min.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Gamma
        '
        Me.Gamma.BackColor = System.Drawing.Color.Transparent
        Me.Gamma.Location = New System.Drawing.Point(9, 82)
        Me.Gamma.Name = "Gamma"
        Me.Gamma.Size = New System.Drawing.Size(88, 20)
        Me.Gamma.TabIndex = 147
        Me.Gamma.Text = "Inclination Angle"
        Me.Gamma.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Alpha
        '
        Me.Alpha.BackColor = System.Drawing.Color.Transparent
        Me.Alpha.Location = New System.Drawing.Point(9, 62)
        Me.Alpha.Name = "Alpha"
        Me.Alpha.Size = New System.Drawing.Size(88, 20)
        Me.Alpha.TabIndex = 146
        Me.Alpha.Text = "Slip Angle"
        Me.Alpha.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Vert
        '
        Me.Vert.BackColor = System.Drawing.Color.Transparent
        Me.Vert.Location = New System.Drawing.Point(9, 40)
        Me.Vert.Name = "Vert"
        Me.Vert.Size = New System.Drawing.Size(88, 20)
        Me.Vert.TabIndex = 145
        Me.Vert.Text = "Vertical Load"
        Me.Vert.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MaxGammaLf
        '
        Me.MaxGammaLf.Location = New System.Drawing.Point(165, 82)
        Me.MaxGammaLf.Name = "MaxGammaLf"
        Me.MaxGammaLf.Size = New System.Drawing.Size(48, 20)
        Me.MaxGammaLf.TabIndex = 155
        Me.MaxGammaLf.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MaxGammaLf.ValueToStringFunction = Nothing
        '
        'MinGammaLf
        '
        Me.MinGammaLf.Location = New System.Drawing.Point(102, 83)
        Me.MinGammaLf.Name = "MinGammaLf"
        Me.MinGammaLf.Size = New System.Drawing.Size(48, 20)
        Me.MinGammaLf.TabIndex = 154
        Me.MinGammaLf.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MinGammaLf.ValueToStringFunction = Nothing
        '
        'MaxAlphaLf
        '
        Me.MaxAlphaLf.Location = New System.Drawing.Point(165, 61)
        Me.MaxAlphaLf.Name = "MaxAlphaLf"
        Me.MaxAlphaLf.Size = New System.Drawing.Size(48, 20)
        Me.MaxAlphaLf.TabIndex = 153
        Me.MaxAlphaLf.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MaxAlphaLf.ValueToStringFunction = Nothing
        '
        'MinAlphaLf
        '
        Me.MinAlphaLf.Location = New System.Drawing.Point(102, 62)
        Me.MinAlphaLf.Name = "MinAlphaLf"
        Me.MinAlphaLf.Size = New System.Drawing.Size(48, 20)
        Me.MinAlphaLf.TabIndex = 152
        Me.MinAlphaLf.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MinAlphaLf.ValueToStringFunction = Nothing
        '
        'MaxVertLf
        '
        Me.MaxVertLf.Location = New System.Drawing.Point(165, 40)
        Me.MaxVertLf.Name = "MaxVertLf"
        Me.MaxVertLf.Size = New System.Drawing.Size(48, 20)
        Me.MaxVertLf.TabIndex = 151
        Me.MaxVertLf.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MaxVertLf.ValueToStringFunction = Nothing
        '
        'MinVertLf
        '
        Me.MinVertLf.Location = New System.Drawing.Point(102, 41)
        Me.MinVertLf.Name = "MinVertLf"
        Me.MinVertLf.Size = New System.Drawing.Size(48, 20)
        Me.MinVertLf.TabIndex = 150
        Me.MinVertLf.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MinVertLf.ValueToStringFunction = Nothing
        '
        'TireLimitCloseBtn
        '
        Me.TireLimitCloseBtn.BackColor = System.Drawing.Color.Transparent
        Me.TireLimitCloseBtn.BackImage = Nothing
        Me.TireLimitCloseBtn.BaseColor = System.Drawing.Color.White
        Me.TireLimitCloseBtn.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.TireLimitCloseBtn.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.TireLimitCloseBtn.ButtonText = "Close"
        Me.TireLimitCloseBtn.ForeColor = System.Drawing.Color.Black
        Me.TireLimitCloseBtn.GlowColor = System.Drawing.Color.White
        Me.TireLimitCloseBtn.Image = Nothing
        Me.TireLimitCloseBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TireLimitCloseBtn.ImageSize = New System.Drawing.Size(24, 24)
        Me.TireLimitCloseBtn.Location = New System.Drawing.Point(63, 118)
        Me.TireLimitCloseBtn.Name = "TireLimitCloseBtn"
        Me.TireLimitCloseBtn.Size = New System.Drawing.Size(96, 27)
        Me.TireLimitCloseBtn.TabIndex = 156
        '
        'TireTitleLF
        '
        Me.TireTitleLF.BackColor = System.Drawing.Color.Transparent
        Me.TireTitleLF.Dock = System.Windows.Forms.DockStyle.Top
        Me.TireTitleLF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TireTitleLF.Location = New System.Drawing.Point(0, 0)
        Me.TireTitleLF.Name = "TireTitleLF"
        Me.TireTitleLF.Size = New System.Drawing.Size(223, 16)
        Me.TireTitleLF.TabIndex = 157
        Me.TireTitleLF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TireModeTireLimits
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(223, 148)
        Me.Controls.Add(Me.TireTitleLF)
        Me.Controls.Add(Me.TireLimitCloseBtn)
        Me.Controls.Add(Me.MaxGammaLf)
        Me.Controls.Add(Me.MinGammaLf)
        Me.Controls.Add(Me.MaxAlphaLf)
        Me.Controls.Add(Me.MinAlphaLf)
        Me.Controls.Add(Me.MaxVertLf)
        Me.Controls.Add(Me.MinVertLf)
        Me.Controls.Add(Me.Max)
        Me.Controls.Add(Me.Min)
        Me.Controls.Add(Me.Gamma)
        Me.Controls.Add(Me.Alpha)
        Me.Controls.Add(Me.Vert)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TireModeTireLimits"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "QUASATOR TireAnalyzer - Limits"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Max As Windows.Forms.Label
    Friend WithEvents Min As Windows.Forms.Label
    Friend WithEvents Gamma As Windows.Forms.Label
    Friend WithEvents Alpha As Windows.Forms.Label
    Friend WithEvents Vert As Windows.Forms.Label
    Friend WithEvents MinVertLf As QUASATOR_FilteredTextBox
    Friend WithEvents MaxVertLf As QUASATOR_FilteredTextBox
    Friend WithEvents MinAlphaLf As QUASATOR_FilteredTextBox
    Friend WithEvents MaxAlphaLf As QUASATOR_FilteredTextBox
    Friend WithEvents MinGammaLf As QUASATOR_FilteredTextBox
    Friend WithEvents MaxGammaLf As QUASATOR_FilteredTextBox
    Friend WithEvents TireLimitCloseBtn As VistaButtons.VistaButton
    Friend WithEvents TireTitleLF As Windows.Forms.Label
End Class
