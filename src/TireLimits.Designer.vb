<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TireLimits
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TireLimits))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.TireTitleRf = New System.Windows.Forms.Label()
        Me.TireTitleRr = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TireTitleLr = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TireTitleLF = New System.Windows.Forms.Label()
        Me.Max = New System.Windows.Forms.Label()
        Me.Min = New System.Windows.Forms.Label()
        Me.Gamma = New System.Windows.Forms.Label()
        Me.Alpha = New System.Windows.Forms.Label()
        Me.Vert = New System.Windows.Forms.Label()
        Me.MaxVertLf = New QUASATOR_FilteredTextBox()
        Me.MaxAlphaLf = New QUASATOR_FilteredTextBox()
        Me.MaxGammaLf = New QUASATOR_FilteredTextBox()
        Me.MinGammaLf = New QUASATOR_FilteredTextBox()
        Me.MinAlphaLf = New QUASATOR_FilteredTextBox()
        Me.MinVertLf = New QUASATOR_FilteredTextBox()
        Me.MinGammaRf = New QUASATOR_FilteredTextBox()
        Me.MinAlphaRf = New QUASATOR_FilteredTextBox()
        Me.MinVertRf = New QUASATOR_FilteredTextBox()
        Me.MaxGammaRf = New QUASATOR_FilteredTextBox()
        Me.MaxAlphaRf = New QUASATOR_FilteredTextBox()
        Me.MaxVertRf = New QUASATOR_FilteredTextBox()
        Me.MaxGammaRr = New QUASATOR_FilteredTextBox()
        Me.MaxAlphaRr = New QUASATOR_FilteredTextBox()
        Me.MaxVertRr = New QUASATOR_FilteredTextBox()
        Me.MinGammaRr = New QUASATOR_FilteredTextBox()
        Me.MinAlphaRr = New QUASATOR_FilteredTextBox()
        Me.MinVertRr = New QUASATOR_FilteredTextBox()
        Me.MinGammaLr = New QUASATOR_FilteredTextBox()
        Me.MinAlphaLr = New QUASATOR_FilteredTextBox()
        Me.MinVertLr = New QUASATOR_FilteredTextBox()
        Me.MaxGammaLr = New QUASATOR_FilteredTextBox()
        Me.MaxAlphaLr = New QUASATOR_FilteredTextBox()
        Me.MaxVertLr = New QUASATOR_FilteredTextBox()
        Me.QuasaTor_Button1 = New NorleLor.VistaButtons.VistaButton()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(353, 51)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 207
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(353, 186)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 48)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 208
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(272, 186)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(20, 48)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 210
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(272, 51)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(20, 48)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 209
        Me.PictureBox4.TabStop = False
        '
        'TireTitleRf
        '
        Me.TireTitleRf.BackColor = System.Drawing.Color.Transparent
        Me.TireTitleRf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TireTitleRf.Location = New System.Drawing.Point(391, 15)
        Me.TireTitleRf.Name = "TireTitleRf"
        Me.TireTitleRf.Size = New System.Drawing.Size(264, 16)
        Me.TireTitleRf.TabIndex = 202
        Me.TireTitleRf.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'TireTitleRr
        '
        Me.TireTitleRr.BackColor = System.Drawing.Color.Transparent
        Me.TireTitleRr.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TireTitleRr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TireTitleRr.Location = New System.Drawing.Point(372, 139)
        Me.TireTitleRr.Name = "TireTitleRr"
        Me.TireTitleRr.Size = New System.Drawing.Size(264, 24)
        Me.TireTitleRr.TabIndex = 201
        Me.TireTitleRr.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(550, 163)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 20)
        Me.Label11.TabIndex = 200
        Me.Label11.Text = "Max"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(412, 163)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 20)
        Me.Label12.TabIndex = 199
        Me.Label12.Text = "Min"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(462, 223)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(88, 20)
        Me.Label13.TabIndex = 198
        Me.Label13.Text = "Inclination Angle"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(462, 203)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 20)
        Me.Label14.TabIndex = 197
        Me.Label14.Text = "Slip Angle"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(462, 183)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 20)
        Me.Label15.TabIndex = 196
        Me.Label15.Text = "Vertical Load"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(550, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 20)
        Me.Label1.TabIndex = 195
        Me.Label1.Text = "Max"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(412, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 20)
        Me.Label7.TabIndex = 194
        Me.Label7.Text = "Min"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(463, 88)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 20)
        Me.Label8.TabIndex = 193
        Me.Label8.Text = "Inclination Angle"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(463, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 20)
        Me.Label9.TabIndex = 192
        Me.Label9.Text = "Slip Angle"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(463, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 20)
        Me.Label10.TabIndex = 191
        Me.Label10.Text = "Vertical Load"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TireTitleLr
        '
        Me.TireTitleLr.BackColor = System.Drawing.Color.Transparent
        Me.TireTitleLr.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TireTitleLr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TireTitleLr.Location = New System.Drawing.Point(20, 139)
        Me.TireTitleLr.Name = "TireTitleLr"
        Me.TireTitleLr.Size = New System.Drawing.Size(264, 24)
        Me.TireTitleLr.TabIndex = 190
        Me.TireTitleLr.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(186, 163)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 20)
        Me.Label2.TabIndex = 189
        Me.Label2.Text = "Max"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(50, 162)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 20)
        Me.Label3.TabIndex = 188
        Me.Label3.Text = "Min"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(100, 223)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 20)
        Me.Label4.TabIndex = 187
        Me.Label4.Text = "Inclination Angle"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(100, 203)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 20)
        Me.Label5.TabIndex = 186
        Me.Label5.Text = "Slip Angle"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(100, 183)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 20)
        Me.Label6.TabIndex = 185
        Me.Label6.Text = "Vertical Load"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TireTitleLF
        '
        Me.TireTitleLF.BackColor = System.Drawing.Color.Transparent
        Me.TireTitleLF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TireTitleLF.Location = New System.Drawing.Point(39, 15)
        Me.TireTitleLF.Name = "TireTitleLF"
        Me.TireTitleLF.Size = New System.Drawing.Size(272, 16)
        Me.TireTitleLF.TabIndex = 184
        Me.TireTitleLF.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Max
        '
        Me.Max.BackColor = System.Drawing.Color.Transparent
        Me.Max.Location = New System.Drawing.Point(189, 28)
        Me.Max.Name = "Max"
        Me.Max.Size = New System.Drawing.Size(64, 20)
        Me.Max.TabIndex = 183
        Me.Max.Text = "Max"
        Me.Max.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Min
        '
        Me.Min.BackColor = System.Drawing.Color.Transparent
        Me.Min.Location = New System.Drawing.Point(50, 28)
        Me.Min.Name = "Min"
        Me.Min.Size = New System.Drawing.Size(51, 20)
        Me.Min.TabIndex = 182
        Me.Min.Text = "Min"
        Me.Min.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Gamma
        '
        Me.Gamma.BackColor = System.Drawing.Color.Transparent
        Me.Gamma.Location = New System.Drawing.Point(101, 88)
        Me.Gamma.Name = "Gamma"
        Me.Gamma.Size = New System.Drawing.Size(88, 20)
        Me.Gamma.TabIndex = 181
        Me.Gamma.Text = "Inclination Angle"
        Me.Gamma.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Alpha
        '
        Me.Alpha.BackColor = System.Drawing.Color.Transparent
        Me.Alpha.Location = New System.Drawing.Point(101, 68)
        Me.Alpha.Name = "Alpha"
        Me.Alpha.Size = New System.Drawing.Size(88, 20)
        Me.Alpha.TabIndex = 180
        Me.Alpha.Text = "Slip Angle"
        Me.Alpha.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Vert
        '
        Me.Vert.BackColor = System.Drawing.Color.Transparent
        Me.Vert.Location = New System.Drawing.Point(101, 48)
        Me.Vert.Name = "Vert"
        Me.Vert.Size = New System.Drawing.Size(88, 20)
        Me.Vert.TabIndex = 179
        Me.Vert.Text = "Vertical Load"
        Me.Vert.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MaxVertLf
        '
        Me.MaxVertLf.Location = New System.Drawing.Point(189, 51)
        Me.MaxVertLf.Name = "MaxVertLf"
        Me.MaxVertLf.Size = New System.Drawing.Size(64, 20)
        Me.MaxVertLf.TabIndex = 211
        Me.MaxVertLf.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MaxVertLf.ValueToStringFunction = Nothing
        '
        'MaxAlphaLf
        '
        Me.MaxAlphaLf.Location = New System.Drawing.Point(189, 70)
        Me.MaxAlphaLf.Name = "MaxAlphaLf"
        Me.MaxAlphaLf.Size = New System.Drawing.Size(64, 20)
        Me.MaxAlphaLf.TabIndex = 212
        Me.MaxAlphaLf.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MaxAlphaLf.ValueToStringFunction = Nothing
        '
        'MaxGammaLf
        '
        Me.MaxGammaLf.Location = New System.Drawing.Point(189, 89)
        Me.MaxGammaLf.Name = "MaxGammaLf"
        Me.MaxGammaLf.Size = New System.Drawing.Size(64, 20)
        Me.MaxGammaLf.TabIndex = 213
        Me.MaxGammaLf.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MaxGammaLf.ValueToStringFunction = Nothing
        '
        'MinGammaLf
        '
        Me.MinGammaLf.Location = New System.Drawing.Point(37, 89)
        Me.MinGammaLf.Name = "MinGammaLf"
        Me.MinGammaLf.Size = New System.Drawing.Size(64, 20)
        Me.MinGammaLf.TabIndex = 216
        Me.MinGammaLf.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MinGammaLf.ValueToStringFunction = Nothing
        '
        'MinAlphaLf
        '
        Me.MinAlphaLf.Location = New System.Drawing.Point(37, 70)
        Me.MinAlphaLf.Name = "MinAlphaLf"
        Me.MinAlphaLf.Size = New System.Drawing.Size(64, 20)
        Me.MinAlphaLf.TabIndex = 215
        Me.MinAlphaLf.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MinAlphaLf.ValueToStringFunction = Nothing
        '
        'MinVertLf
        '
        Me.MinVertLf.Location = New System.Drawing.Point(37, 51)
        Me.MinVertLf.Name = "MinVertLf"
        Me.MinVertLf.Size = New System.Drawing.Size(64, 20)
        Me.MinVertLf.TabIndex = 214
        Me.MinVertLf.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MinVertLf.ValueToStringFunction = Nothing
        '
        'MinGammaRf
        '
        Me.MinGammaRf.Location = New System.Drawing.Point(399, 89)
        Me.MinGammaRf.Name = "MinGammaRf"
        Me.MinGammaRf.Size = New System.Drawing.Size(64, 20)
        Me.MinGammaRf.TabIndex = 219
        Me.MinGammaRf.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MinGammaRf.ValueToStringFunction = Nothing
        '
        'MinAlphaRf
        '
        Me.MinAlphaRf.Location = New System.Drawing.Point(399, 70)
        Me.MinAlphaRf.Name = "MinAlphaRf"
        Me.MinAlphaRf.Size = New System.Drawing.Size(64, 20)
        Me.MinAlphaRf.TabIndex = 218
        Me.MinAlphaRf.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MinAlphaRf.ValueToStringFunction = Nothing
        '
        'MinVertRf
        '
        Me.MinVertRf.Location = New System.Drawing.Point(399, 51)
        Me.MinVertRf.Name = "MinVertRf"
        Me.MinVertRf.Size = New System.Drawing.Size(64, 20)
        Me.MinVertRf.TabIndex = 217
        Me.MinVertRf.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MinVertRf.ValueToStringFunction = Nothing
        '
        'MaxGammaRf
        '
        Me.MaxGammaRf.Location = New System.Drawing.Point(553, 89)
        Me.MaxGammaRf.Name = "MaxGammaRf"
        Me.MaxGammaRf.Size = New System.Drawing.Size(64, 20)
        Me.MaxGammaRf.TabIndex = 222
        Me.MaxGammaRf.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MaxGammaRf.ValueToStringFunction = Nothing
        '
        'MaxAlphaRf
        '
        Me.MaxAlphaRf.Location = New System.Drawing.Point(553, 70)
        Me.MaxAlphaRf.Name = "MaxAlphaRf"
        Me.MaxAlphaRf.Size = New System.Drawing.Size(64, 20)
        Me.MaxAlphaRf.TabIndex = 221
        Me.MaxAlphaRf.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MaxAlphaRf.ValueToStringFunction = Nothing
        '
        'MaxVertRf
        '
        Me.MaxVertRf.Location = New System.Drawing.Point(553, 51)
        Me.MaxVertRf.Name = "MaxVertRf"
        Me.MaxVertRf.Size = New System.Drawing.Size(64, 20)
        Me.MaxVertRf.TabIndex = 220
        Me.MaxVertRf.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MaxVertRf.ValueToStringFunction = Nothing
        '
        'MaxGammaRr
        '
        Me.MaxGammaRr.Location = New System.Drawing.Point(553, 224)
        Me.MaxGammaRr.Name = "MaxGammaRr"
        Me.MaxGammaRr.Size = New System.Drawing.Size(64, 20)
        Me.MaxGammaRr.TabIndex = 234
        Me.MaxGammaRr.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MaxGammaRr.ValueToStringFunction = Nothing
        '
        'MaxAlphaRr
        '
        Me.MaxAlphaRr.Location = New System.Drawing.Point(553, 205)
        Me.MaxAlphaRr.Name = "MaxAlphaRr"
        Me.MaxAlphaRr.Size = New System.Drawing.Size(64, 20)
        Me.MaxAlphaRr.TabIndex = 233
        Me.MaxAlphaRr.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MaxAlphaRr.ValueToStringFunction = Nothing
        '
        'MaxVertRr
        '
        Me.MaxVertRr.Location = New System.Drawing.Point(553, 186)
        Me.MaxVertRr.Name = "MaxVertRr"
        Me.MaxVertRr.Size = New System.Drawing.Size(64, 20)
        Me.MaxVertRr.TabIndex = 232
        Me.MaxVertRr.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MaxVertRr.ValueToStringFunction = Nothing
        '
        'MinGammaRr
        '
        Me.MinGammaRr.Location = New System.Drawing.Point(399, 224)
        Me.MinGammaRr.Name = "MinGammaRr"
        Me.MinGammaRr.Size = New System.Drawing.Size(64, 20)
        Me.MinGammaRr.TabIndex = 231
        Me.MinGammaRr.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MinGammaRr.ValueToStringFunction = Nothing
        '
        'MinAlphaRr
        '
        Me.MinAlphaRr.Location = New System.Drawing.Point(399, 205)
        Me.MinAlphaRr.Name = "MinAlphaRr"
        Me.MinAlphaRr.Size = New System.Drawing.Size(64, 20)
        Me.MinAlphaRr.TabIndex = 230
        Me.MinAlphaRr.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MinAlphaRr.ValueToStringFunction = Nothing
        '
        'MinVertRr
        '
        Me.MinVertRr.Location = New System.Drawing.Point(399, 186)
        Me.MinVertRr.Name = "MinVertRr"
        Me.MinVertRr.Size = New System.Drawing.Size(64, 20)
        Me.MinVertRr.TabIndex = 229
        Me.MinVertRr.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MinVertRr.ValueToStringFunction = Nothing
        '
        'MinGammaLr
        '
        Me.MinGammaLr.Location = New System.Drawing.Point(37, 224)
        Me.MinGammaLr.Name = "MinGammaLr"
        Me.MinGammaLr.Size = New System.Drawing.Size(64, 20)
        Me.MinGammaLr.TabIndex = 228
        Me.MinGammaLr.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MinGammaLr.ValueToStringFunction = Nothing
        '
        'MinAlphaLr
        '
        Me.MinAlphaLr.Location = New System.Drawing.Point(37, 205)
        Me.MinAlphaLr.Name = "MinAlphaLr"
        Me.MinAlphaLr.Size = New System.Drawing.Size(64, 20)
        Me.MinAlphaLr.TabIndex = 227
        Me.MinAlphaLr.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MinAlphaLr.ValueToStringFunction = Nothing
        '
        'MinVertLr
        '
        Me.MinVertLr.Location = New System.Drawing.Point(37, 186)
        Me.MinVertLr.Name = "MinVertLr"
        Me.MinVertLr.Size = New System.Drawing.Size(64, 20)
        Me.MinVertLr.TabIndex = 226
        Me.MinVertLr.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MinVertLr.ValueToStringFunction = Nothing
        '
        'MaxGammaLr
        '
        Me.MaxGammaLr.Location = New System.Drawing.Point(189, 224)
        Me.MaxGammaLr.Name = "MaxGammaLr"
        Me.MaxGammaLr.Size = New System.Drawing.Size(64, 20)
        Me.MaxGammaLr.TabIndex = 225
        Me.MaxGammaLr.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MaxGammaLr.ValueToStringFunction = Nothing
        '
        'MaxAlphaLr
        '
        Me.MaxAlphaLr.Location = New System.Drawing.Point(189, 205)
        Me.MaxAlphaLr.Name = "MaxAlphaLr"
        Me.MaxAlphaLr.Size = New System.Drawing.Size(64, 20)
        Me.MaxAlphaLr.TabIndex = 224
        Me.MaxAlphaLr.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MaxAlphaLr.ValueToStringFunction = Nothing
        '
        'MaxVertLr
        '
        Me.MaxVertLr.Location = New System.Drawing.Point(189, 186)
        Me.MaxVertLr.Name = "MaxVertLr"
        Me.MaxVertLr.Size = New System.Drawing.Size(64, 20)
        Me.MaxVertLr.TabIndex = 223
        Me.MaxVertLr.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc.none
        Me.MaxVertLr.ValueToStringFunction = Nothing
        '
        'QuasaTor_Button1
        '
        Me.QuasaTor_Button1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.QuasaTor_Button1.BackColor = System.Drawing.Color.Transparent
        Me.QuasaTor_Button1.BackImage = Nothing
        Me.QuasaTor_Button1.BaseColor = System.Drawing.Color.White
        Me.QuasaTor_Button1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.QuasaTor_Button1.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.QuasaTor_Button1.ButtonText = "Accept"
        Me.QuasaTor_Button1.ForeColor = System.Drawing.Color.Black
        Me.QuasaTor_Button1.GlowColor = System.Drawing.Color.White
        Me.QuasaTor_Button1.Image = Nothing
        Me.QuasaTor_Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.QuasaTor_Button1.ImageSize = New System.Drawing.Size(12, 12)
        Me.QuasaTor_Button1.Location = New System.Drawing.Point(550, 261)
        Me.QuasaTor_Button1.Name = "QuasaTor_Button1"
        Me.QuasaTor_Button1.Size = New System.Drawing.Size(95, 29)
        Me.QuasaTor_Button1.TabIndex = 235
        '
        'TireLimits
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(657, 302)
        Me.Controls.Add(Me.QuasaTor_Button1)
        Me.Controls.Add(Me.MaxGammaRr)
        Me.Controls.Add(Me.MaxAlphaRr)
        Me.Controls.Add(Me.MaxVertRr)
        Me.Controls.Add(Me.MinGammaRr)
        Me.Controls.Add(Me.MinAlphaRr)
        Me.Controls.Add(Me.MinVertRr)
        Me.Controls.Add(Me.MinGammaLr)
        Me.Controls.Add(Me.MinAlphaLr)
        Me.Controls.Add(Me.MinVertLr)
        Me.Controls.Add(Me.MaxGammaLr)
        Me.Controls.Add(Me.MaxAlphaLr)
        Me.Controls.Add(Me.MaxVertLr)
        Me.Controls.Add(Me.MaxGammaRf)
        Me.Controls.Add(Me.MaxAlphaRf)
        Me.Controls.Add(Me.MaxVertRf)
        Me.Controls.Add(Me.MinGammaRf)
        Me.Controls.Add(Me.MinAlphaRf)
        Me.Controls.Add(Me.MinVertRf)
        Me.Controls.Add(Me.MinGammaLf)
        Me.Controls.Add(Me.MinAlphaLf)
        Me.Controls.Add(Me.MinVertLf)
        Me.Controls.Add(Me.MaxGammaLf)
        Me.Controls.Add(Me.MaxAlphaLf)
        Me.Controls.Add(Me.MaxVertLf)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.TireTitleRf)
        Me.Controls.Add(Me.TireTitleRr)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TireTitleLr)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TireTitleLF)
        Me.Controls.Add(Me.Max)
        Me.Controls.Add(Me.Min)
        Me.Controls.Add(Me.Gamma)
        Me.Controls.Add(Me.Alpha)
        Me.Controls.Add(Me.Vert)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "TireLimits"
        Me.Text = "QUASATOR TireAnalyzer - Tire Limits"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents TireTitleRf As Label
    Friend WithEvents TireTitleRr As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents TireTitleLr As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TireTitleLF As Label
    Friend WithEvents Max As Label
    Friend WithEvents Min As Label
    Friend WithEvents Gamma As Label
    Friend WithEvents Alpha As Label
    Friend WithEvents Vert As Label
    Friend WithEvents MaxVertLf As QUASATOR_FilteredTextBox
    Friend WithEvents MaxAlphaLf As QUASATOR_FilteredTextBox
    Friend WithEvents MaxGammaLf As QUASATOR_FilteredTextBox
    Friend WithEvents MinGammaLf As QUASATOR_FilteredTextBox
    Friend WithEvents MinAlphaLf As QUASATOR_FilteredTextBox
    Friend WithEvents MinVertLf As QUASATOR_FilteredTextBox
    Friend WithEvents MinGammaRf As QUASATOR_FilteredTextBox
    Friend WithEvents MinAlphaRf As QUASATOR_FilteredTextBox
    Friend WithEvents MinVertRf As QUASATOR_FilteredTextBox
    Friend WithEvents MaxGammaRf As QUASATOR_FilteredTextBox
    Friend WithEvents MaxAlphaRf As QUASATOR_FilteredTextBox
    Friend WithEvents MaxVertRf As QUASATOR_FilteredTextBox
    Friend WithEvents MaxGammaRr As QUASATOR_FilteredTextBox
    Friend WithEvents MaxAlphaRr As QUASATOR_FilteredTextBox
    Friend WithEvents MinGammaRr As QUASATOR_FilteredTextBox
    Friend WithEvents MinAlphaRr As QUASATOR_FilteredTextBox
    Friend WithEvents MinVertRr As QUASATOR_FilteredTextBox
    Friend WithEvents MinGammaLr As QUASATOR_FilteredTextBox
    Friend WithEvents MinAlphaLr As QUASATOR_FilteredTextBox
    Friend WithEvents MinVertLr As QUASATOR_FilteredTextBox
    Friend WithEvents MaxGammaLr As QUASATOR_FilteredTextBox
    Friend WithEvents MaxAlphaLr As QUASATOR_FilteredTextBox
    Friend WithEvents MaxVertLr As QUASATOR_FilteredTextBox
    Friend WithEvents QuasaTor_Button1 As VistaButtons.VistaButton
    Friend WithEvents MaxVertRr As QUASATOR_FilteredTextBox
End Class
