Partial Class LateralOpt_SummaryPanel_wide
    Inherits QUASATOR_PrintableControl
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LateralOpt_SummaryPanel_wide))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbut_Local = New System.Windows.Forms.RadioButton()
        Me.rbut_SAE = New System.Windows.Forms.RadioButton()
        Me.FrontSADelta = New System.Windows.Forms.Label()
        Me.FrontTotalCSPercent = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.txt_rearTrack = New NorleLor.QUASATOR_FilteredTextBox()
        Me.txt_wheelbase = New NorleLor.QUASATOR_FilteredTextBox()
        Me.txt_agc = New NorleLor.QUASATOR_FilteredTextBox()
        Me.txt_vehicleWeight = New NorleLor.QUASATOR_FilteredTextBox()
        Me.FrontPerSASat = New System.Windows.Forms.Label()
        Me.FrontTotal_CS = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.FyDisplay1 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.FrontTotal_Fx = New System.Windows.Forms.Label()
        Me.FrontLatReserve = New System.Windows.Forms.Label()
        Me.FrontTotalFL = New System.Windows.Forms.Label()
        Me.FxDisplay1 = New System.Windows.Forms.Label()
        Me.FrontTotal_Fy = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CSDisplay1 = New System.Windows.Forms.Label()
        Me.CTDisplay3 = New System.Windows.Forms.Label()
        Me.FrontTotalLR = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SRdisplay3 = New System.Windows.Forms.Label()
        Me.CSDisplay3 = New System.Windows.Forms.Label()
        Me.CTDisplay1 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.DfyDfz1 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.SASDisplay1 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.OCADisplay1 = New System.Windows.Forms.Label()
        Me.OSADisplay1 = New System.Windows.Forms.Label()
        Me.LFRDisplay1 = New System.Windows.Forms.Label()
        Me.LUDisplay1 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.LRdisplay1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.OMdisplay1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ATdisplay1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.SRdisplay1 = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.LocationLabel = New System.Windows.Forms.Label()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.StabilityFactor = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.SteerResponse = New System.Windows.Forms.Label()
        Me.UndersteerCoeff = New System.Windows.Forms.Label()
        Me.YawMomentReserve = New System.Windows.Forms.Label()
        Me.YawMoment = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.rbut_Combined = New System.Windows.Forms.RadioButton()
        Me.rbut_Pure = New System.Windows.Forms.RadioButton()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.DfyDfz3 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.SASDisplay3 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.OCADisplay3 = New System.Windows.Forms.Label()
        Me.OSADisplay3 = New System.Windows.Forms.Label()
        Me.LFRDisplay3 = New System.Windows.Forms.Label()
        Me.LUDisplay3 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.LRdisplay3 = New System.Windows.Forms.Label()
        Me.FxDisplay3 = New System.Windows.Forms.Label()
        Me.FyDisplay3 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.OMdisplay3 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ATdisplay3 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.RearTotalSAD = New System.Windows.Forms.Label()
        Me.RearTotalCSPercent = New System.Windows.Forms.Label()
        Me.RearPerSASat = New System.Windows.Forms.Label()
        Me.RearTotal_CS = New System.Windows.Forms.Label()
        Me.FxDisplay2 = New System.Windows.Forms.Label()
        Me.CTDisplay2 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.SRdisplay2 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.CSDisplay2 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.FyDisplay2 = New System.Windows.Forms.Label()
        Me.RearTotal_Fx = New System.Windows.Forms.Label()
        Me.RearTotalLR = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.DfyDfz2 = New System.Windows.Forms.Label()
        Me.SASDisplay2 = New System.Windows.Forms.Label()
        Me.OCADisplay2 = New System.Windows.Forms.Label()
        Me.OSADisplay2 = New System.Windows.Forms.Label()
        Me.LFRDisplay2 = New System.Windows.Forms.Label()
        Me.LUDisplay2 = New System.Windows.Forms.Label()
        Me.LRdisplay2 = New System.Windows.Forms.Label()
        Me.OMdisplay2 = New System.Windows.Forms.Label()
        Me.ATdisplay2 = New System.Windows.Forms.Label()
        Me.RearTotalRL = New System.Windows.Forms.Label()
        Me.RearTotal_Fy = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.FyDisplay4 = New System.Windows.Forms.Label()
        Me.FxDisplay4 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.CTDisplay4 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.DfyDfz4 = New System.Windows.Forms.Label()
        Me.SASDisplay4 = New System.Windows.Forms.Label()
        Me.OCADisplay4 = New System.Windows.Forms.Label()
        Me.OSADisplay4 = New System.Windows.Forms.Label()
        Me.LFRDisplay4 = New System.Windows.Forms.Label()
        Me.LUDisplay4 = New System.Windows.Forms.Label()
        Me.OMdisplay4 = New System.Windows.Forms.Label()
        Me.SRdisplay4 = New System.Windows.Forms.Label()
        Me.CSDisplay4 = New System.Windows.Forms.Label()
        Me.ATdisplay4 = New System.Windows.Forms.Label()
        Me.LRdisplay4 = New System.Windows.Forms.Label()
        Me.btn_ExportData = New NorleLor.VistaButtons.VistaButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Angle4 = New System.Windows.Forms.Label()
        Me.Load4 = New System.Windows.Forms.Label()
        Me.Ratio4 = New System.Windows.Forms.Label()
        Me.Camber4 = New System.Windows.Forms.Label()
        Me.Angle3 = New System.Windows.Forms.Label()
        Me.Load3 = New System.Windows.Forms.Label()
        Me.Ratio3 = New System.Windows.Forms.Label()
        Me.Camber3 = New System.Windows.Forms.Label()
        Me.Angle2 = New System.Windows.Forms.Label()
        Me.Load2 = New System.Windows.Forms.Label()
        Me.Ratio2 = New System.Windows.Forms.Label()
        Me.Camber2 = New System.Windows.Forms.Label()
        Me.Angle1 = New System.Windows.Forms.Label()
        Me.Load1 = New System.Windows.Forms.Label()
        Me.Ratio1 = New System.Windows.Forms.Label()
        Me.Camber1 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.ManuDisplay3 = New System.Windows.Forms.Label()
        Me.ManuDisplay4 = New System.Windows.Forms.Label()
        Me.ManuDisplay2 = New System.Windows.Forms.Label()
        Me.ManuDisplay1 = New System.Windows.Forms.Label()
        Me.DNumDisplay4 = New System.Windows.Forms.Label()
        Me.TYDisplay4 = New System.Windows.Forms.Label()
        Me.PSIDisplay4 = New System.Windows.Forms.Label()
        Me.DNumDisplay3 = New System.Windows.Forms.Label()
        Me.TYDisplay3 = New System.Windows.Forms.Label()
        Me.PSIDisplay3 = New System.Windows.Forms.Label()
        Me.DNumDisplay2 = New System.Windows.Forms.Label()
        Me.TYDisplay2 = New System.Windows.Forms.Label()
        Me.PSIDisplay2 = New System.Windows.Forms.Label()
        Me.DNumDisplay1 = New System.Windows.Forms.Label()
        Me.TYDisplay1 = New System.Windows.Forms.Label()
        Me.PSIDisplay1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.FrontTotalLR.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.rbut_Local)
        Me.GroupBox3.Controls.Add(Me.rbut_SAE)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(162, 98)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(98, 52)
        Me.GroupBox3.TabIndex = 236
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Calc Type"
        '
        'rbut_Local
        '
        Me.rbut_Local.Checked = True
        Me.rbut_Local.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbut_Local.Location = New System.Drawing.Point(8, 16)
        Me.rbut_Local.Name = "rbut_Local"
        Me.rbut_Local.Size = New System.Drawing.Size(78, 15)
        Me.rbut_Local.TabIndex = 182
        Me.rbut_Local.TabStop = True
        Me.rbut_Local.Text = "Local"
        '
        'rbut_SAE
        '
        Me.rbut_SAE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbut_SAE.Location = New System.Drawing.Point(8, 33)
        Me.rbut_SAE.Name = "rbut_SAE"
        Me.rbut_SAE.Size = New System.Drawing.Size(78, 16)
        Me.rbut_SAE.TabIndex = 183
        Me.rbut_SAE.Text = "SAE"
        '
        'FrontSADelta
        '
        Me.FrontSADelta.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.FrontSADelta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrontSADelta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrontSADelta.Location = New System.Drawing.Point(405, 46)
        Me.FrontSADelta.Name = "FrontSADelta"
        Me.FrontSADelta.Size = New System.Drawing.Size(82, 15)
        Me.FrontSADelta.TabIndex = 215
        Me.FrontSADelta.Text = "Location"
        Me.FrontSADelta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrontTotalCSPercent
        '
        Me.FrontTotalCSPercent.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.FrontTotalCSPercent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrontTotalCSPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrontTotalCSPercent.Location = New System.Drawing.Point(405, 32)
        Me.FrontTotalCSPercent.Name = "FrontTotalCSPercent"
        Me.FrontTotalCSPercent.Size = New System.Drawing.Size(82, 15)
        Me.FrontTotalCSPercent.TabIndex = 214
        Me.FrontTotalCSPercent.Text = "Location"
        Me.FrontTotalCSPercent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(28, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(132, 15)
        Me.Label24.TabIndex = 209
        Me.Label24.Text = "Lateral Force (lbs)"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label101)
        Me.GroupBox1.Controls.Add(Me.Label102)
        Me.GroupBox1.Controls.Add(Me.Label103)
        Me.GroupBox1.Controls.Add(Me.Label104)
        Me.GroupBox1.Controls.Add(Me.txt_rearTrack)
        Me.GroupBox1.Controls.Add(Me.txt_wheelbase)
        Me.GroupBox1.Controls.Add(Me.txt_agc)
        Me.GroupBox1.Controls.Add(Me.txt_vehicleWeight)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(0, 156)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(264, 108)
        Me.GroupBox1.TabIndex = 249
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Chassis Inputs"
        '
        'Label101
        '
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.Location = New System.Drawing.Point(10, 79)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(121, 15)
        Me.Label101.TabIndex = 224
        Me.Label101.Text = "Rear Track: (in)"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label102
        '
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(10, 60)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(121, 15)
        Me.Label102.TabIndex = 223
        Me.Label102.Text = "Wheelbase (in)"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label103
        '
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.Location = New System.Drawing.Point(10, 41)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(121, 15)
        Me.Label103.TabIndex = 222
        Me.Label103.Text = "a (in) [C.G./Front WC]"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label104
        '
        Me.Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.Location = New System.Drawing.Point(10, 22)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(121, 15)
        Me.Label104.TabIndex = 221
        Me.Label104.Text = "Vehicle Weight (lbs)"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_rearTrack
        '
        Me.txt_rearTrack.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txt_rearTrack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_rearTrack.Location = New System.Drawing.Point(169, 79)
        Me.txt_rearTrack.Name = "txt_rearTrack"
        Me.txt_rearTrack.Size = New System.Drawing.Size(76, 20)
        Me.txt_rearTrack.TabIndex = 82
        Me.txt_rearTrack.Tag = "1_1"
        Me.txt_rearTrack.Text = "10"
        Me.txt_rearTrack.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_rearTrack.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.txt_rearTrack.ValueToStringFunction = Nothing
        '
        'txt_wheelbase
        '
        Me.txt_wheelbase.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txt_wheelbase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_wheelbase.Location = New System.Drawing.Point(169, 60)
        Me.txt_wheelbase.Name = "txt_wheelbase"
        Me.txt_wheelbase.Size = New System.Drawing.Size(76, 20)
        Me.txt_wheelbase.TabIndex = 81
        Me.txt_wheelbase.Tag = "1_1"
        Me.txt_wheelbase.Text = "10"
        Me.txt_wheelbase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_wheelbase.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.txt_wheelbase.ValueToStringFunction = Nothing
        '
        'txt_agc
        '
        Me.txt_agc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txt_agc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_agc.Location = New System.Drawing.Point(169, 41)
        Me.txt_agc.Name = "txt_agc"
        Me.txt_agc.Size = New System.Drawing.Size(76, 20)
        Me.txt_agc.TabIndex = 80
        Me.txt_agc.Tag = "1_1"
        Me.txt_agc.Text = "10"
        Me.txt_agc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_agc.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.txt_agc.ValueToStringFunction = Nothing
        '
        'txt_vehicleWeight
        '
        Me.txt_vehicleWeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txt_vehicleWeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_vehicleWeight.Location = New System.Drawing.Point(169, 22)
        Me.txt_vehicleWeight.Name = "txt_vehicleWeight"
        Me.txt_vehicleWeight.Size = New System.Drawing.Size(76, 20)
        Me.txt_vehicleWeight.TabIndex = 79
        Me.txt_vehicleWeight.Tag = "1_1"
        Me.txt_vehicleWeight.Text = "10"
        Me.txt_vehicleWeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_vehicleWeight.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.txt_vehicleWeight.ValueToStringFunction = Nothing
        '
        'FrontPerSASat
        '
        Me.FrontPerSASat.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.FrontPerSASat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrontPerSASat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrontPerSASat.Location = New System.Drawing.Point(405, 60)
        Me.FrontPerSASat.Name = "FrontPerSASat"
        Me.FrontPerSASat.Size = New System.Drawing.Size(82, 15)
        Me.FrontPerSASat.TabIndex = 216
        Me.FrontPerSASat.Text = "Location"
        Me.FrontPerSASat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrontTotal_CS
        '
        Me.FrontTotal_CS.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.FrontTotal_CS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrontTotal_CS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrontTotal_CS.Location = New System.Drawing.Point(405, 18)
        Me.FrontTotal_CS.Name = "FrontTotal_CS"
        Me.FrontTotal_CS.Size = New System.Drawing.Size(82, 15)
        Me.FrontTotal_CS.TabIndex = 213
        Me.FrontTotal_CS.Text = "Location"
        Me.FrontTotal_CS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(28, 30)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(132, 15)
        Me.Label23.TabIndex = 210
        Me.Label23.Text = "Long. Force (lbs)"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FyDisplay1
        '
        Me.FyDisplay1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.FyDisplay1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FyDisplay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FyDisplay1.Location = New System.Drawing.Point(160, 16)
        Me.FyDisplay1.Name = "FyDisplay1"
        Me.FyDisplay1.Size = New System.Drawing.Size(82, 15)
        Me.FyDisplay1.TabIndex = 213
        Me.FyDisplay1.Text = "Location"
        Me.FyDisplay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(278, 60)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(128, 15)
        Me.Label13.TabIndex = 212
        Me.Label13.Text = "Slip Angle Sat. Δ (%)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(28, 100)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(132, 15)
        Me.Label21.TabIndex = 212
        Me.Label21.Text = "Springrate (lbs/in)"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(278, 46)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(128, 15)
        Me.Label14.TabIndex = 211
        Me.Label14.Text = "Slip Angle Δ (deg)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(28, 86)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(132, 15)
        Me.Label22.TabIndex = 211
        Me.Label22.Text = "C.S. (lbs/deg)"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(278, 18)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(128, 15)
        Me.Label16.TabIndex = 209
        Me.Label16.Text = "C.S. (lbs/deg)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(278, 32)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(128, 15)
        Me.Label15.TabIndex = 210
        Me.Label15.Text = "C.S. (% Front)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrontTotal_Fx
        '
        Me.FrontTotal_Fx.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.FrontTotal_Fx.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrontTotal_Fx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrontTotal_Fx.Location = New System.Drawing.Point(160, 60)
        Me.FrontTotal_Fx.Name = "FrontTotal_Fx"
        Me.FrontTotal_Fx.Size = New System.Drawing.Size(82, 15)
        Me.FrontTotal_Fx.TabIndex = 208
        Me.FrontTotal_Fx.Text = "Location"
        Me.FrontTotal_Fx.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrontLatReserve
        '
        Me.FrontLatReserve.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.FrontLatReserve.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrontLatReserve.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrontLatReserve.Location = New System.Drawing.Point(160, 46)
        Me.FrontLatReserve.Name = "FrontLatReserve"
        Me.FrontLatReserve.Size = New System.Drawing.Size(82, 15)
        Me.FrontLatReserve.TabIndex = 207
        Me.FrontLatReserve.Text = "Location"
        Me.FrontLatReserve.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrontTotalFL
        '
        Me.FrontTotalFL.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.FrontTotalFL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrontTotalFL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrontTotalFL.Location = New System.Drawing.Point(160, 32)
        Me.FrontTotalFL.Name = "FrontTotalFL"
        Me.FrontTotalFL.Size = New System.Drawing.Size(82, 15)
        Me.FrontTotalFL.TabIndex = 206
        Me.FrontTotalFL.Text = "Location"
        Me.FrontTotalFL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FxDisplay1
        '
        Me.FxDisplay1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.FxDisplay1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FxDisplay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxDisplay1.Location = New System.Drawing.Point(160, 30)
        Me.FxDisplay1.Name = "FxDisplay1"
        Me.FxDisplay1.Size = New System.Drawing.Size(82, 15)
        Me.FxDisplay1.TabIndex = 214
        Me.FxDisplay1.Text = "Location"
        Me.FxDisplay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrontTotal_Fy
        '
        Me.FrontTotal_Fy.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.FrontTotal_Fy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrontTotal_Fy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrontTotal_Fy.Location = New System.Drawing.Point(160, 18)
        Me.FrontTotal_Fy.Name = "FrontTotal_Fy"
        Me.FrontTotal_Fy.Size = New System.Drawing.Size(82, 15)
        Me.FrontTotal_Fy.TabIndex = 205
        Me.FrontTotal_Fy.Text = "Location"
        Me.FrontTotal_Fy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(28, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(132, 15)
        Me.Label4.TabIndex = 204
        Me.Label4.Text = "Long. Force (lbs)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(28, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 15)
        Me.Label3.TabIndex = 203
        Me.Label3.Text = "Lateral Reserve (lbs)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CSDisplay1
        '
        Me.CSDisplay1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.CSDisplay1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CSDisplay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSDisplay1.Location = New System.Drawing.Point(160, 86)
        Me.CSDisplay1.Name = "CSDisplay1"
        Me.CSDisplay1.Size = New System.Drawing.Size(82, 15)
        Me.CSDisplay1.TabIndex = 215
        Me.CSDisplay1.Text = "Location"
        Me.CSDisplay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CTDisplay3
        '
        Me.CTDisplay3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.CTDisplay3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CTDisplay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CTDisplay3.Location = New System.Drawing.Point(160, 115)
        Me.CTDisplay3.Name = "CTDisplay3"
        Me.CTDisplay3.Size = New System.Drawing.Size(82, 15)
        Me.CTDisplay3.TabIndex = 228
        Me.CTDisplay3.Text = "Location"
        Me.CTDisplay3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrontTotalLR
        '
        Me.FrontTotalLR.BackColor = System.Drawing.Color.Transparent
        Me.FrontTotalLR.Controls.Add(Me.FrontPerSASat)
        Me.FrontTotalLR.Controls.Add(Me.FrontSADelta)
        Me.FrontTotalLR.Controls.Add(Me.FrontTotalCSPercent)
        Me.FrontTotalLR.Controls.Add(Me.FrontTotal_CS)
        Me.FrontTotalLR.Controls.Add(Me.Label13)
        Me.FrontTotalLR.Controls.Add(Me.Label14)
        Me.FrontTotalLR.Controls.Add(Me.Label15)
        Me.FrontTotalLR.Controls.Add(Me.Label16)
        Me.FrontTotalLR.Controls.Add(Me.FrontTotal_Fx)
        Me.FrontTotalLR.Controls.Add(Me.FrontLatReserve)
        Me.FrontTotalLR.Controls.Add(Me.FrontTotalFL)
        Me.FrontTotalLR.Controls.Add(Me.FrontTotal_Fy)
        Me.FrontTotalLR.Controls.Add(Me.Label4)
        Me.FrontTotalLR.Controls.Add(Me.Label3)
        Me.FrontTotalLR.Controls.Add(Me.Label2)
        Me.FrontTotalLR.Controls.Add(Me.Label1)
        Me.FrontTotalLR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrontTotalLR.ForeColor = System.Drawing.Color.Black
        Me.FrontTotalLR.Location = New System.Drawing.Point(274, 29)
        Me.FrontTotalLR.Name = "FrontTotalLR"
        Me.FrontTotalLR.Size = New System.Drawing.Size(493, 86)
        Me.FrontTotalLR.TabIndex = 238
        Me.FrontTotalLR.TabStop = False
        Me.FrontTotalLR.Text = "Front Totals"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(28, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 15)
        Me.Label2.TabIndex = 202
        Me.Label2.Text = "Lat. Force (% Front)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(28, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(132, 15)
        Me.Label1.TabIndex = 201
        Me.Label1.Text = "Lateral Force (lbs)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SRdisplay3
        '
        Me.SRdisplay3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.SRdisplay3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SRdisplay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SRdisplay3.Location = New System.Drawing.Point(160, 101)
        Me.SRdisplay3.Name = "SRdisplay3"
        Me.SRdisplay3.Size = New System.Drawing.Size(82, 15)
        Me.SRdisplay3.TabIndex = 226
        Me.SRdisplay3.Text = "Location"
        Me.SRdisplay3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CSDisplay3
        '
        Me.CSDisplay3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.CSDisplay3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CSDisplay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSDisplay3.Location = New System.Drawing.Point(160, 87)
        Me.CSDisplay3.Name = "CSDisplay3"
        Me.CSDisplay3.Size = New System.Drawing.Size(82, 15)
        Me.CSDisplay3.TabIndex = 225
        Me.CSDisplay3.Text = "Location"
        Me.CSDisplay3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CTDisplay1
        '
        Me.CTDisplay1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.CTDisplay1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CTDisplay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CTDisplay1.Location = New System.Drawing.Point(160, 114)
        Me.CTDisplay1.Name = "CTDisplay1"
        Me.CTDisplay1.Size = New System.Drawing.Size(82, 15)
        Me.CTDisplay1.TabIndex = 218
        Me.CTDisplay1.Text = "Location"
        Me.CTDisplay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = My.Resources.Resources.Generic_Black_Dravilia130
        Me.PictureBox2.Location = New System.Drawing.Point(535, 170)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(130, 361)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 237
        Me.PictureBox2.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.DfyDfz1)
        Me.GroupBox6.Controls.Add(Me.Label43)
        Me.GroupBox6.Controls.Add(Me.SASDisplay1)
        Me.GroupBox6.Controls.Add(Me.Label33)
        Me.GroupBox6.Controls.Add(Me.OCADisplay1)
        Me.GroupBox6.Controls.Add(Me.OSADisplay1)
        Me.GroupBox6.Controls.Add(Me.LFRDisplay1)
        Me.GroupBox6.Controls.Add(Me.LUDisplay1)
        Me.GroupBox6.Controls.Add(Me.Label38)
        Me.GroupBox6.Controls.Add(Me.Label39)
        Me.GroupBox6.Controls.Add(Me.Label40)
        Me.GroupBox6.Controls.Add(Me.Label41)
        Me.GroupBox6.Controls.Add(Me.LRdisplay1)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.OMdisplay1)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.ATdisplay1)
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.CTDisplay1)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.Controls.Add(Me.SRdisplay1)
        Me.GroupBox6.Controls.Add(Me.CSDisplay1)
        Me.GroupBox6.Controls.Add(Me.FxDisplay1)
        Me.GroupBox6.Controls.Add(Me.FyDisplay1)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Location = New System.Drawing.Point(274, 119)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(258, 227)
        Me.GroupBox6.TabIndex = 240
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Left Front"
        '
        'DfyDfz1
        '
        Me.DfyDfz1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.DfyDfz1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DfyDfz1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DfyDfz1.Location = New System.Drawing.Point(160, 198)
        Me.DfyDfz1.Name = "DfyDfz1"
        Me.DfyDfz1.Size = New System.Drawing.Size(82, 15)
        Me.DfyDfz1.TabIndex = 242
        Me.DfyDfz1.Text = "Location"
        Me.DfyDfz1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(28, 198)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(132, 15)
        Me.Label43.TabIndex = 241
        Me.Label43.Text = "Dfy/Dfz"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SASDisplay1
        '
        Me.SASDisplay1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.SASDisplay1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SASDisplay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SASDisplay1.Location = New System.Drawing.Point(160, 184)
        Me.SASDisplay1.Name = "SASDisplay1"
        Me.SASDisplay1.Size = New System.Drawing.Size(82, 15)
        Me.SASDisplay1.TabIndex = 240
        Me.SASDisplay1.Text = "Location"
        Me.SASDisplay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(28, 184)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(132, 15)
        Me.Label33.TabIndex = 239
        Me.Label33.Text = "Slip Ang. Sat. (%)"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OCADisplay1
        '
        Me.OCADisplay1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.OCADisplay1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OCADisplay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OCADisplay1.Location = New System.Drawing.Point(160, 170)
        Me.OCADisplay1.Name = "OCADisplay1"
        Me.OCADisplay1.Size = New System.Drawing.Size(82, 15)
        Me.OCADisplay1.TabIndex = 238
        Me.OCADisplay1.Text = "Location"
        Me.OCADisplay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OSADisplay1
        '
        Me.OSADisplay1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.OSADisplay1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OSADisplay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OSADisplay1.Location = New System.Drawing.Point(160, 156)
        Me.OSADisplay1.Name = "OSADisplay1"
        Me.OSADisplay1.Size = New System.Drawing.Size(82, 15)
        Me.OSADisplay1.TabIndex = 237
        Me.OSADisplay1.Text = "Location"
        Me.OSADisplay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LFRDisplay1
        '
        Me.LFRDisplay1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LFRDisplay1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LFRDisplay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LFRDisplay1.Location = New System.Drawing.Point(160, 142)
        Me.LFRDisplay1.Name = "LFRDisplay1"
        Me.LFRDisplay1.Size = New System.Drawing.Size(82, 15)
        Me.LFRDisplay1.TabIndex = 236
        Me.LFRDisplay1.Text = "Location"
        Me.LFRDisplay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LUDisplay1
        '
        Me.LUDisplay1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LUDisplay1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LUDisplay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LUDisplay1.Location = New System.Drawing.Point(160, 128)
        Me.LUDisplay1.Name = "LUDisplay1"
        Me.LUDisplay1.Size = New System.Drawing.Size(82, 15)
        Me.LUDisplay1.TabIndex = 235
        Me.LUDisplay1.Text = "Location"
        Me.LUDisplay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(28, 170)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(132, 15)
        Me.Label38.TabIndex = 234
        Me.Label38.Text = "Opt. Cam. Angle (deg)"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(28, 156)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(132, 15)
        Me.Label39.TabIndex = 233
        Me.Label39.Text = "Opt. Slip Angle (deg)"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(28, 142)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(132, 15)
        Me.Label40.TabIndex = 232
        Me.Label40.Text = "Lat. Force Reserve (lbs)"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(28, 128)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(132, 15)
        Me.Label41.TabIndex = 231
        Me.Label41.Text = "Lateral Usage (%)"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LRdisplay1
        '
        Me.LRdisplay1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LRdisplay1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LRdisplay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LRdisplay1.Location = New System.Drawing.Point(160, 72)
        Me.LRdisplay1.Name = "LRdisplay1"
        Me.LRdisplay1.Size = New System.Drawing.Size(82, 15)
        Me.LRdisplay1.TabIndex = 224
        Me.LRdisplay1.Text = "Location"
        Me.LRdisplay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(28, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(132, 15)
        Me.Label10.TabIndex = 223
        Me.Label10.Text = "Loaded Rad. (in)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OMdisplay1
        '
        Me.OMdisplay1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.OMdisplay1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OMdisplay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OMdisplay1.Location = New System.Drawing.Point(160, 58)
        Me.OMdisplay1.Name = "OMdisplay1"
        Me.OMdisplay1.Size = New System.Drawing.Size(82, 15)
        Me.OMdisplay1.TabIndex = 222
        Me.OMdisplay1.Text = "Location"
        Me.OMdisplay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(28, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(132, 15)
        Me.Label8.TabIndex = 221
        Me.Label8.Text = "Overturn. Mom. (in-lbs)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ATdisplay1
        '
        Me.ATdisplay1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ATdisplay1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ATdisplay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ATdisplay1.Location = New System.Drawing.Point(160, 44)
        Me.ATdisplay1.Name = "ATdisplay1"
        Me.ATdisplay1.Size = New System.Drawing.Size(82, 15)
        Me.ATdisplay1.TabIndex = 220
        Me.ATdisplay1.Text = "Location"
        Me.ATdisplay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(28, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(132, 15)
        Me.Label6.TabIndex = 219
        Me.Label6.Text = "Align. Torque (in-lbs)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(28, 114)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(132, 15)
        Me.Label26.TabIndex = 217
        Me.Label26.Text = "Cam. Thrust (lbs/deg)"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SRdisplay1
        '
        Me.SRdisplay1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.SRdisplay1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SRdisplay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SRdisplay1.Location = New System.Drawing.Point(160, 100)
        Me.SRdisplay1.Name = "SRdisplay1"
        Me.SRdisplay1.Size = New System.Drawing.Size(82, 15)
        Me.SRdisplay1.TabIndex = 216
        Me.SRdisplay1.Text = "Location"
        Me.SRdisplay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label116
        '
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.Location = New System.Drawing.Point(10, 19)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(150, 15)
        Me.Label116.TabIndex = 243
        Me.Label116.Text = "Yaw Moment (ft-lbs)"
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LocationLabel
        '
        Me.LocationLabel.BackColor = System.Drawing.Color.Transparent
        Me.LocationLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationLabel.Location = New System.Drawing.Point(336, -2)
        Me.LocationLabel.Name = "LocationLabel"
        Me.LocationLabel.Size = New System.Drawing.Size(431, 28)
        Me.LocationLabel.TabIndex = 251
        Me.LocationLabel.Text = "Location"
        Me.LocationLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label115
        '
        Me.Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.Location = New System.Drawing.Point(10, 33)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(150, 15)
        Me.Label115.TabIndex = 244
        Me.Label115.Text = "Yaw Mom. Reserve (ft-lbs)"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label114
        '
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(10, 47)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(150, 15)
        Me.Label114.TabIndex = 245
        Me.Label114.Text = "Understeer Coefficient"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label113
        '
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.Location = New System.Drawing.Point(10, 61)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(150, 15)
        Me.Label113.TabIndex = 246
        Me.Label113.Text = "Static Margin"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.StabilityFactor)
        Me.GroupBox2.Controls.Add(Me.Label108)
        Me.GroupBox2.Controls.Add(Me.SteerResponse)
        Me.GroupBox2.Controls.Add(Me.UndersteerCoeff)
        Me.GroupBox2.Controls.Add(Me.YawMomentReserve)
        Me.GroupBox2.Controls.Add(Me.YawMoment)
        Me.GroupBox2.Controls.Add(Me.Label113)
        Me.GroupBox2.Controls.Add(Me.Label114)
        Me.GroupBox2.Controls.Add(Me.Label115)
        Me.GroupBox2.Controls.Add(Me.Label116)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(0, 270)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(264, 108)
        Me.GroupBox2.TabIndex = 250
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Responses"
        '
        'StabilityFactor
        '
        Me.StabilityFactor.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.StabilityFactor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StabilityFactor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StabilityFactor.Location = New System.Drawing.Point(168, 76)
        Me.StabilityFactor.Name = "StabilityFactor"
        Me.StabilityFactor.Size = New System.Drawing.Size(82, 15)
        Me.StabilityFactor.TabIndex = 252
        Me.StabilityFactor.Text = "Location"
        Me.StabilityFactor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label108
        '
        Me.Label108.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.Location = New System.Drawing.Point(10, 75)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(150, 15)
        Me.Label108.TabIndex = 251
        Me.Label108.Text = "Stability Factor"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SteerResponse
        '
        Me.SteerResponse.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.SteerResponse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SteerResponse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SteerResponse.Location = New System.Drawing.Point(168, 62)
        Me.SteerResponse.Name = "SteerResponse"
        Me.SteerResponse.Size = New System.Drawing.Size(82, 15)
        Me.SteerResponse.TabIndex = 250
        Me.SteerResponse.Text = "Location"
        Me.SteerResponse.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UndersteerCoeff
        '
        Me.UndersteerCoeff.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.UndersteerCoeff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UndersteerCoeff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UndersteerCoeff.Location = New System.Drawing.Point(168, 48)
        Me.UndersteerCoeff.Name = "UndersteerCoeff"
        Me.UndersteerCoeff.Size = New System.Drawing.Size(82, 15)
        Me.UndersteerCoeff.TabIndex = 249
        Me.UndersteerCoeff.Text = "Location"
        Me.UndersteerCoeff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YawMomentReserve
        '
        Me.YawMomentReserve.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.YawMomentReserve.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.YawMomentReserve.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YawMomentReserve.Location = New System.Drawing.Point(168, 34)
        Me.YawMomentReserve.Name = "YawMomentReserve"
        Me.YawMomentReserve.Size = New System.Drawing.Size(82, 15)
        Me.YawMomentReserve.TabIndex = 248
        Me.YawMomentReserve.Text = "Location"
        Me.YawMomentReserve.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YawMoment
        '
        Me.YawMoment.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.YawMoment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.YawMoment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YawMoment.Location = New System.Drawing.Point(168, 20)
        Me.YawMoment.Name = "YawMoment"
        Me.YawMoment.Size = New System.Drawing.Size(82, 15)
        Me.YawMoment.TabIndex = 247
        Me.YawMoment.Text = "Location"
        Me.YawMoment.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(28, 115)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(132, 15)
        Me.Label51.TabIndex = 227
        Me.Label51.Text = "Cam. Thrust (lbs/deg)"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rbut_Combined
        '
        Me.rbut_Combined.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbut_Combined.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbut_Combined.Location = New System.Drawing.Point(9, 32)
        Me.rbut_Combined.Name = "rbut_Combined"
        Me.rbut_Combined.Size = New System.Drawing.Size(79, 16)
        Me.rbut_Combined.TabIndex = 34
        Me.rbut_Combined.Tag = "1"
        Me.rbut_Combined.Text = "Combined"
        '
        'rbut_Pure
        '
        Me.rbut_Pure.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbut_Pure.Checked = True
        Me.rbut_Pure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbut_Pure.Location = New System.Drawing.Point(9, 15)
        Me.rbut_Pure.Name = "rbut_Pure"
        Me.rbut_Pure.Size = New System.Drawing.Size(83, 15)
        Me.rbut_Pure.TabIndex = 35
        Me.rbut_Pure.TabStop = True
        Me.rbut_Pure.Tag = "1"
        Me.rbut_Pure.Text = "Pure"
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox10.Controls.Add(Me.rbut_Combined)
        Me.GroupBox10.Controls.Add(Me.rbut_Pure)
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.ForeColor = System.Drawing.Color.Black
        Me.GroupBox10.Location = New System.Drawing.Point(162, 40)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(98, 52)
        Me.GroupBox10.TabIndex = 235
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Type"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.DfyDfz3)
        Me.GroupBox5.Controls.Add(Me.Label67)
        Me.GroupBox5.Controls.Add(Me.SASDisplay3)
        Me.GroupBox5.Controls.Add(Me.Label69)
        Me.GroupBox5.Controls.Add(Me.OCADisplay3)
        Me.GroupBox5.Controls.Add(Me.OSADisplay3)
        Me.GroupBox5.Controls.Add(Me.LFRDisplay3)
        Me.GroupBox5.Controls.Add(Me.LUDisplay3)
        Me.GroupBox5.Controls.Add(Me.Label74)
        Me.GroupBox5.Controls.Add(Me.Label75)
        Me.GroupBox5.Controls.Add(Me.Label76)
        Me.GroupBox5.Controls.Add(Me.Label77)
        Me.GroupBox5.Controls.Add(Me.LRdisplay3)
        Me.GroupBox5.Controls.Add(Me.CTDisplay3)
        Me.GroupBox5.Controls.Add(Me.Label51)
        Me.GroupBox5.Controls.Add(Me.SRdisplay3)
        Me.GroupBox5.Controls.Add(Me.CSDisplay3)
        Me.GroupBox5.Controls.Add(Me.FxDisplay3)
        Me.GroupBox5.Controls.Add(Me.FyDisplay3)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Label56)
        Me.GroupBox5.Controls.Add(Me.Label57)
        Me.GroupBox5.Controls.Add(Me.OMdisplay3)
        Me.GroupBox5.Controls.Add(Me.Label58)
        Me.GroupBox5.Controls.Add(Me.Label59)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.ATdisplay3)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(274, 356)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(258, 226)
        Me.GroupBox5.TabIndex = 239
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Left Rear"
        '
        'DfyDfz3
        '
        Me.DfyDfz3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.DfyDfz3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DfyDfz3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DfyDfz3.Location = New System.Drawing.Point(160, 199)
        Me.DfyDfz3.Name = "DfyDfz3"
        Me.DfyDfz3.Size = New System.Drawing.Size(82, 15)
        Me.DfyDfz3.TabIndex = 254
        Me.DfyDfz3.Text = "Location"
        Me.DfyDfz3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label67
        '
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(28, 199)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(132, 15)
        Me.Label67.TabIndex = 253
        Me.Label67.Text = "Dfy/Dfz"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SASDisplay3
        '
        Me.SASDisplay3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.SASDisplay3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SASDisplay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SASDisplay3.Location = New System.Drawing.Point(160, 185)
        Me.SASDisplay3.Name = "SASDisplay3"
        Me.SASDisplay3.Size = New System.Drawing.Size(82, 15)
        Me.SASDisplay3.TabIndex = 252
        Me.SASDisplay3.Text = "Location"
        Me.SASDisplay3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label69
        '
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(28, 185)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(132, 15)
        Me.Label69.TabIndex = 251
        Me.Label69.Text = "Slip Ang. Sat. (%)"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OCADisplay3
        '
        Me.OCADisplay3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.OCADisplay3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OCADisplay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OCADisplay3.Location = New System.Drawing.Point(160, 171)
        Me.OCADisplay3.Name = "OCADisplay3"
        Me.OCADisplay3.Size = New System.Drawing.Size(82, 15)
        Me.OCADisplay3.TabIndex = 250
        Me.OCADisplay3.Text = "Location"
        Me.OCADisplay3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OSADisplay3
        '
        Me.OSADisplay3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.OSADisplay3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OSADisplay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OSADisplay3.Location = New System.Drawing.Point(160, 157)
        Me.OSADisplay3.Name = "OSADisplay3"
        Me.OSADisplay3.Size = New System.Drawing.Size(82, 15)
        Me.OSADisplay3.TabIndex = 249
        Me.OSADisplay3.Text = "Location"
        Me.OSADisplay3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LFRDisplay3
        '
        Me.LFRDisplay3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LFRDisplay3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LFRDisplay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LFRDisplay3.Location = New System.Drawing.Point(160, 143)
        Me.LFRDisplay3.Name = "LFRDisplay3"
        Me.LFRDisplay3.Size = New System.Drawing.Size(82, 15)
        Me.LFRDisplay3.TabIndex = 248
        Me.LFRDisplay3.Text = "Location"
        Me.LFRDisplay3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LUDisplay3
        '
        Me.LUDisplay3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LUDisplay3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LUDisplay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LUDisplay3.Location = New System.Drawing.Point(160, 129)
        Me.LUDisplay3.Name = "LUDisplay3"
        Me.LUDisplay3.Size = New System.Drawing.Size(82, 15)
        Me.LUDisplay3.TabIndex = 247
        Me.LUDisplay3.Text = "Location"
        Me.LUDisplay3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label74
        '
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(28, 171)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(132, 15)
        Me.Label74.TabIndex = 246
        Me.Label74.Text = "Opt. Cam. Angle (deg)"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label75
        '
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(28, 157)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(132, 15)
        Me.Label75.TabIndex = 245
        Me.Label75.Text = "Opt. Slip Angle (deg)"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label76
        '
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(28, 143)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(132, 15)
        Me.Label76.TabIndex = 244
        Me.Label76.Text = "Lat. Force Reserve (lbs)"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label77
        '
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(28, 129)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(132, 15)
        Me.Label77.TabIndex = 243
        Me.Label77.Text = "Lateral Usage (%)"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LRdisplay3
        '
        Me.LRdisplay3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LRdisplay3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LRdisplay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LRdisplay3.Location = New System.Drawing.Point(160, 73)
        Me.LRdisplay3.Name = "LRdisplay3"
        Me.LRdisplay3.Size = New System.Drawing.Size(82, 15)
        Me.LRdisplay3.TabIndex = 232
        Me.LRdisplay3.Text = "Location"
        Me.LRdisplay3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FxDisplay3
        '
        Me.FxDisplay3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.FxDisplay3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FxDisplay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxDisplay3.Location = New System.Drawing.Point(160, 31)
        Me.FxDisplay3.Name = "FxDisplay3"
        Me.FxDisplay3.Size = New System.Drawing.Size(82, 15)
        Me.FxDisplay3.TabIndex = 224
        Me.FxDisplay3.Text = "Location"
        Me.FxDisplay3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FyDisplay3
        '
        Me.FyDisplay3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.FyDisplay3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FyDisplay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FyDisplay3.Location = New System.Drawing.Point(160, 17)
        Me.FyDisplay3.Name = "FyDisplay3"
        Me.FyDisplay3.Size = New System.Drawing.Size(82, 15)
        Me.FyDisplay3.TabIndex = 223
        Me.FyDisplay3.Text = "Location"
        Me.FyDisplay3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(28, 73)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(132, 15)
        Me.Label11.TabIndex = 231
        Me.Label11.Text = "Loaded Rad. (in)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label56
        '
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(28, 101)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(132, 15)
        Me.Label56.TabIndex = 222
        Me.Label56.Text = "Springrate (lbs/in)"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label57
        '
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(28, 87)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(132, 15)
        Me.Label57.TabIndex = 221
        Me.Label57.Text = "C.S. (lbs/deg)"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OMdisplay3
        '
        Me.OMdisplay3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.OMdisplay3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OMdisplay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OMdisplay3.Location = New System.Drawing.Point(160, 59)
        Me.OMdisplay3.Name = "OMdisplay3"
        Me.OMdisplay3.Size = New System.Drawing.Size(82, 15)
        Me.OMdisplay3.TabIndex = 230
        Me.OMdisplay3.Text = "Location"
        Me.OMdisplay3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label58
        '
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(28, 31)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(132, 15)
        Me.Label58.TabIndex = 220
        Me.Label58.Text = "Long. Force (lbs)"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label59
        '
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(28, 17)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(132, 15)
        Me.Label59.TabIndex = 219
        Me.Label59.Text = "Lateral Force (lbs)"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(28, 59)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(132, 15)
        Me.Label17.TabIndex = 229
        Me.Label17.Text = "Overturn. Mom. (in-lbs)"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ATdisplay3
        '
        Me.ATdisplay3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ATdisplay3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ATdisplay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ATdisplay3.Location = New System.Drawing.Point(160, 45)
        Me.ATdisplay3.Name = "ATdisplay3"
        Me.ATdisplay3.Size = New System.Drawing.Size(82, 15)
        Me.ATdisplay3.TabIndex = 228
        Me.ATdisplay3.Text = "Location"
        Me.ATdisplay3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(28, 45)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(132, 15)
        Me.Label20.TabIndex = 227
        Me.Label20.Text = "Align. Torque (in-lbs)"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RearTotalSAD
        '
        Me.RearTotalSAD.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.RearTotalSAD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RearTotalSAD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RearTotalSAD.Location = New System.Drawing.Point(401, 42)
        Me.RearTotalSAD.Name = "RearTotalSAD"
        Me.RearTotalSAD.Size = New System.Drawing.Size(82, 15)
        Me.RearTotalSAD.TabIndex = 231
        Me.RearTotalSAD.Text = "Location"
        Me.RearTotalSAD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RearTotalCSPercent
        '
        Me.RearTotalCSPercent.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.RearTotalCSPercent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RearTotalCSPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RearTotalCSPercent.Location = New System.Drawing.Point(401, 28)
        Me.RearTotalCSPercent.Name = "RearTotalCSPercent"
        Me.RearTotalCSPercent.Size = New System.Drawing.Size(82, 15)
        Me.RearTotalCSPercent.TabIndex = 230
        Me.RearTotalCSPercent.Text = "Location"
        Me.RearTotalCSPercent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RearPerSASat
        '
        Me.RearPerSASat.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.RearPerSASat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RearPerSASat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RearPerSASat.Location = New System.Drawing.Point(401, 56)
        Me.RearPerSASat.Name = "RearPerSASat"
        Me.RearPerSASat.Size = New System.Drawing.Size(82, 15)
        Me.RearPerSASat.TabIndex = 232
        Me.RearPerSASat.Text = "Location"
        Me.RearPerSASat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RearTotal_CS
        '
        Me.RearTotal_CS.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.RearTotal_CS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RearTotal_CS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RearTotal_CS.Location = New System.Drawing.Point(401, 14)
        Me.RearTotal_CS.Name = "RearTotal_CS"
        Me.RearTotal_CS.Size = New System.Drawing.Size(82, 15)
        Me.RearTotal_CS.TabIndex = 229
        Me.RearTotal_CS.Text = "Location"
        Me.RearTotal_CS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FxDisplay2
        '
        Me.FxDisplay2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.FxDisplay2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FxDisplay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxDisplay2.Location = New System.Drawing.Point(10, 30)
        Me.FxDisplay2.Name = "FxDisplay2"
        Me.FxDisplay2.Size = New System.Drawing.Size(82, 15)
        Me.FxDisplay2.TabIndex = 220
        Me.FxDisplay2.Text = "Location"
        Me.FxDisplay2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CTDisplay2
        '
        Me.CTDisplay2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.CTDisplay2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CTDisplay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CTDisplay2.Location = New System.Drawing.Point(10, 114)
        Me.CTDisplay2.Name = "CTDisplay2"
        Me.CTDisplay2.Size = New System.Drawing.Size(82, 15)
        Me.CTDisplay2.TabIndex = 223
        Me.CTDisplay2.Text = "Location"
        Me.CTDisplay2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label88
        '
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(269, 56)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(128, 15)
        Me.Label88.TabIndex = 228
        Me.Label88.Text = "Slip Angle Sat. Δ (%)"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SRdisplay2
        '
        Me.SRdisplay2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.SRdisplay2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SRdisplay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SRdisplay2.Location = New System.Drawing.Point(10, 100)
        Me.SRdisplay2.Name = "SRdisplay2"
        Me.SRdisplay2.Size = New System.Drawing.Size(82, 15)
        Me.SRdisplay2.TabIndex = 222
        Me.SRdisplay2.Text = "Location"
        Me.SRdisplay2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label89
        '
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(269, 42)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(128, 15)
        Me.Label89.TabIndex = 227
        Me.Label89.Text = "Slip Angle Δ (deg)"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CSDisplay2
        '
        Me.CSDisplay2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.CSDisplay2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CSDisplay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSDisplay2.Location = New System.Drawing.Point(10, 86)
        Me.CSDisplay2.Name = "CSDisplay2"
        Me.CSDisplay2.Size = New System.Drawing.Size(82, 15)
        Me.CSDisplay2.TabIndex = 221
        Me.CSDisplay2.Text = "Location"
        Me.CSDisplay2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label91
        '
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(269, 14)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(128, 15)
        Me.Label91.TabIndex = 225
        Me.Label91.Text = "C.S. (lbs/deg)"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label90
        '
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(269, 28)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(128, 15)
        Me.Label90.TabIndex = 226
        Me.Label90.Text = "C.S. (% Rear)"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FyDisplay2
        '
        Me.FyDisplay2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.FyDisplay2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FyDisplay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FyDisplay2.Location = New System.Drawing.Point(10, 16)
        Me.FyDisplay2.Name = "FyDisplay2"
        Me.FyDisplay2.Size = New System.Drawing.Size(82, 15)
        Me.FyDisplay2.TabIndex = 219
        Me.FyDisplay2.Text = "Location"
        Me.FyDisplay2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RearTotal_Fx
        '
        Me.RearTotal_Fx.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.RearTotal_Fx.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RearTotal_Fx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RearTotal_Fx.Location = New System.Drawing.Point(160, 56)
        Me.RearTotal_Fx.Name = "RearTotal_Fx"
        Me.RearTotal_Fx.Size = New System.Drawing.Size(82, 15)
        Me.RearTotal_Fx.TabIndex = 224
        Me.RearTotal_Fx.Text = "Location"
        Me.RearTotal_Fx.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RearTotalLR
        '
        Me.RearTotalLR.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.RearTotalLR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RearTotalLR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RearTotalLR.Location = New System.Drawing.Point(160, 42)
        Me.RearTotalLR.Name = "RearTotalLR"
        Me.RearTotalLR.Size = New System.Drawing.Size(82, 15)
        Me.RearTotalLR.TabIndex = 223
        Me.RearTotalLR.Text = "Location"
        Me.RearTotalLR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.DfyDfz2)
        Me.GroupBox7.Controls.Add(Me.SASDisplay2)
        Me.GroupBox7.Controls.Add(Me.OCADisplay2)
        Me.GroupBox7.Controls.Add(Me.OSADisplay2)
        Me.GroupBox7.Controls.Add(Me.LFRDisplay2)
        Me.GroupBox7.Controls.Add(Me.LUDisplay2)
        Me.GroupBox7.Controls.Add(Me.LRdisplay2)
        Me.GroupBox7.Controls.Add(Me.OMdisplay2)
        Me.GroupBox7.Controls.Add(Me.ATdisplay2)
        Me.GroupBox7.Controls.Add(Me.CTDisplay2)
        Me.GroupBox7.Controls.Add(Me.SRdisplay2)
        Me.GroupBox7.Controls.Add(Me.CSDisplay2)
        Me.GroupBox7.Controls.Add(Me.FxDisplay2)
        Me.GroupBox7.Controls.Add(Me.FyDisplay2)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.Color.Black
        Me.GroupBox7.Location = New System.Drawing.Point(669, 119)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(98, 227)
        Me.GroupBox7.TabIndex = 241
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Right Front"
        '
        'DfyDfz2
        '
        Me.DfyDfz2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.DfyDfz2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DfyDfz2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DfyDfz2.Location = New System.Drawing.Point(10, 198)
        Me.DfyDfz2.Name = "DfyDfz2"
        Me.DfyDfz2.Size = New System.Drawing.Size(82, 15)
        Me.DfyDfz2.TabIndex = 242
        Me.DfyDfz2.Text = "Location"
        Me.DfyDfz2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SASDisplay2
        '
        Me.SASDisplay2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.SASDisplay2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SASDisplay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SASDisplay2.Location = New System.Drawing.Point(10, 184)
        Me.SASDisplay2.Name = "SASDisplay2"
        Me.SASDisplay2.Size = New System.Drawing.Size(82, 15)
        Me.SASDisplay2.TabIndex = 241
        Me.SASDisplay2.Text = "Location"
        Me.SASDisplay2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OCADisplay2
        '
        Me.OCADisplay2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.OCADisplay2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OCADisplay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OCADisplay2.Location = New System.Drawing.Point(10, 170)
        Me.OCADisplay2.Name = "OCADisplay2"
        Me.OCADisplay2.Size = New System.Drawing.Size(82, 15)
        Me.OCADisplay2.TabIndex = 240
        Me.OCADisplay2.Text = "Location"
        Me.OCADisplay2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OSADisplay2
        '
        Me.OSADisplay2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.OSADisplay2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OSADisplay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OSADisplay2.Location = New System.Drawing.Point(10, 156)
        Me.OSADisplay2.Name = "OSADisplay2"
        Me.OSADisplay2.Size = New System.Drawing.Size(82, 15)
        Me.OSADisplay2.TabIndex = 239
        Me.OSADisplay2.Text = "Location"
        Me.OSADisplay2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LFRDisplay2
        '
        Me.LFRDisplay2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LFRDisplay2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LFRDisplay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LFRDisplay2.Location = New System.Drawing.Point(10, 142)
        Me.LFRDisplay2.Name = "LFRDisplay2"
        Me.LFRDisplay2.Size = New System.Drawing.Size(82, 15)
        Me.LFRDisplay2.TabIndex = 238
        Me.LFRDisplay2.Text = "Location"
        Me.LFRDisplay2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LUDisplay2
        '
        Me.LUDisplay2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LUDisplay2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LUDisplay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LUDisplay2.Location = New System.Drawing.Point(10, 128)
        Me.LUDisplay2.Name = "LUDisplay2"
        Me.LUDisplay2.Size = New System.Drawing.Size(82, 15)
        Me.LUDisplay2.TabIndex = 237
        Me.LUDisplay2.Text = "Location"
        Me.LUDisplay2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LRdisplay2
        '
        Me.LRdisplay2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LRdisplay2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LRdisplay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LRdisplay2.Location = New System.Drawing.Point(10, 72)
        Me.LRdisplay2.Name = "LRdisplay2"
        Me.LRdisplay2.Size = New System.Drawing.Size(82, 15)
        Me.LRdisplay2.TabIndex = 226
        Me.LRdisplay2.Text = "Location"
        Me.LRdisplay2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OMdisplay2
        '
        Me.OMdisplay2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.OMdisplay2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OMdisplay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OMdisplay2.Location = New System.Drawing.Point(10, 58)
        Me.OMdisplay2.Name = "OMdisplay2"
        Me.OMdisplay2.Size = New System.Drawing.Size(82, 15)
        Me.OMdisplay2.TabIndex = 225
        Me.OMdisplay2.Text = "Location"
        Me.OMdisplay2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ATdisplay2
        '
        Me.ATdisplay2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ATdisplay2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ATdisplay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ATdisplay2.Location = New System.Drawing.Point(10, 44)
        Me.ATdisplay2.Name = "ATdisplay2"
        Me.ATdisplay2.Size = New System.Drawing.Size(82, 15)
        Me.ATdisplay2.TabIndex = 224
        Me.ATdisplay2.Text = "Location"
        Me.ATdisplay2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RearTotalRL
        '
        Me.RearTotalRL.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.RearTotalRL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RearTotalRL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RearTotalRL.Location = New System.Drawing.Point(160, 28)
        Me.RearTotalRL.Name = "RearTotalRL"
        Me.RearTotalRL.Size = New System.Drawing.Size(82, 15)
        Me.RearTotalRL.TabIndex = 222
        Me.RearTotalRL.Text = "Location"
        Me.RearTotalRL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RearTotal_Fy
        '
        Me.RearTotal_Fy.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.RearTotal_Fy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RearTotal_Fy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RearTotal_Fy.Location = New System.Drawing.Point(160, 14)
        Me.RearTotal_Fy.Name = "RearTotal_Fy"
        Me.RearTotal_Fy.Size = New System.Drawing.Size(82, 15)
        Me.RearTotal_Fy.TabIndex = 221
        Me.RearTotal_Fy.Text = "Location"
        Me.RearTotal_Fy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label96
        '
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.Location = New System.Drawing.Point(28, 56)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(132, 15)
        Me.Label96.TabIndex = 220
        Me.Label96.Text = "Long. Force (lbs)"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label97
        '
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(28, 42)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(132, 15)
        Me.Label97.TabIndex = 219
        Me.Label97.Text = "Lateral Reserve (lbs)"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label98
        '
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(28, 28)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(132, 15)
        Me.Label98.TabIndex = 218
        Me.Label98.Text = "Lat. Force (% Rear)"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FyDisplay4
        '
        Me.FyDisplay4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.FyDisplay4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FyDisplay4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FyDisplay4.Location = New System.Drawing.Point(6, 16)
        Me.FyDisplay4.Name = "FyDisplay4"
        Me.FyDisplay4.Size = New System.Drawing.Size(82, 15)
        Me.FyDisplay4.TabIndex = 237
        Me.FyDisplay4.Text = "Location"
        Me.FyDisplay4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FxDisplay4
        '
        Me.FxDisplay4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.FxDisplay4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FxDisplay4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxDisplay4.Location = New System.Drawing.Point(6, 30)
        Me.FxDisplay4.Name = "FxDisplay4"
        Me.FxDisplay4.Size = New System.Drawing.Size(82, 15)
        Me.FxDisplay4.TabIndex = 238
        Me.FxDisplay4.Text = "Location"
        Me.FxDisplay4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox11
        '
        Me.GroupBox11.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox11.Controls.Add(Me.RearPerSASat)
        Me.GroupBox11.Controls.Add(Me.RearTotalSAD)
        Me.GroupBox11.Controls.Add(Me.RearTotalCSPercent)
        Me.GroupBox11.Controls.Add(Me.RearTotal_CS)
        Me.GroupBox11.Controls.Add(Me.Label88)
        Me.GroupBox11.Controls.Add(Me.Label89)
        Me.GroupBox11.Controls.Add(Me.Label90)
        Me.GroupBox11.Controls.Add(Me.Label91)
        Me.GroupBox11.Controls.Add(Me.RearTotal_Fx)
        Me.GroupBox11.Controls.Add(Me.RearTotalLR)
        Me.GroupBox11.Controls.Add(Me.RearTotalRL)
        Me.GroupBox11.Controls.Add(Me.RearTotal_Fy)
        Me.GroupBox11.Controls.Add(Me.Label96)
        Me.GroupBox11.Controls.Add(Me.Label97)
        Me.GroupBox11.Controls.Add(Me.Label98)
        Me.GroupBox11.Controls.Add(Me.Label99)
        Me.GroupBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.ForeColor = System.Drawing.Color.Black
        Me.GroupBox11.Location = New System.Drawing.Point(274, 588)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(493, 85)
        Me.GroupBox11.TabIndex = 244
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Rear Totals"
        '
        'Label99
        '
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(28, 14)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(132, 15)
        Me.Label99.TabIndex = 217
        Me.Label99.Text = "Lateral Force (lbs)"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CTDisplay4
        '
        Me.CTDisplay4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.CTDisplay4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CTDisplay4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CTDisplay4.Location = New System.Drawing.Point(6, 114)
        Me.CTDisplay4.Name = "CTDisplay4"
        Me.CTDisplay4.Size = New System.Drawing.Size(82, 15)
        Me.CTDisplay4.TabIndex = 241
        Me.CTDisplay4.Text = "Location"
        Me.CTDisplay4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox8.Controls.Add(Me.DfyDfz4)
        Me.GroupBox8.Controls.Add(Me.SASDisplay4)
        Me.GroupBox8.Controls.Add(Me.OCADisplay4)
        Me.GroupBox8.Controls.Add(Me.OSADisplay4)
        Me.GroupBox8.Controls.Add(Me.LFRDisplay4)
        Me.GroupBox8.Controls.Add(Me.LUDisplay4)
        Me.GroupBox8.Controls.Add(Me.CTDisplay4)
        Me.GroupBox8.Controls.Add(Me.OMdisplay4)
        Me.GroupBox8.Controls.Add(Me.SRdisplay4)
        Me.GroupBox8.Controls.Add(Me.CSDisplay4)
        Me.GroupBox8.Controls.Add(Me.ATdisplay4)
        Me.GroupBox8.Controls.Add(Me.FxDisplay4)
        Me.GroupBox8.Controls.Add(Me.FyDisplay4)
        Me.GroupBox8.Controls.Add(Me.LRdisplay4)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.Color.Black
        Me.GroupBox8.Location = New System.Drawing.Point(669, 356)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(98, 226)
        Me.GroupBox8.TabIndex = 242
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Right Rear"
        '
        'DfyDfz4
        '
        Me.DfyDfz4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.DfyDfz4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DfyDfz4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DfyDfz4.Location = New System.Drawing.Point(6, 198)
        Me.DfyDfz4.Name = "DfyDfz4"
        Me.DfyDfz4.Size = New System.Drawing.Size(82, 15)
        Me.DfyDfz4.TabIndex = 254
        Me.DfyDfz4.Text = "Location"
        Me.DfyDfz4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SASDisplay4
        '
        Me.SASDisplay4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.SASDisplay4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SASDisplay4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SASDisplay4.Location = New System.Drawing.Point(6, 184)
        Me.SASDisplay4.Name = "SASDisplay4"
        Me.SASDisplay4.Size = New System.Drawing.Size(82, 15)
        Me.SASDisplay4.TabIndex = 253
        Me.SASDisplay4.Text = "Location"
        Me.SASDisplay4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OCADisplay4
        '
        Me.OCADisplay4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.OCADisplay4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OCADisplay4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OCADisplay4.Location = New System.Drawing.Point(6, 170)
        Me.OCADisplay4.Name = "OCADisplay4"
        Me.OCADisplay4.Size = New System.Drawing.Size(82, 15)
        Me.OCADisplay4.TabIndex = 252
        Me.OCADisplay4.Text = "Location"
        Me.OCADisplay4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OSADisplay4
        '
        Me.OSADisplay4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.OSADisplay4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OSADisplay4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OSADisplay4.Location = New System.Drawing.Point(6, 156)
        Me.OSADisplay4.Name = "OSADisplay4"
        Me.OSADisplay4.Size = New System.Drawing.Size(82, 15)
        Me.OSADisplay4.TabIndex = 251
        Me.OSADisplay4.Text = "Location"
        Me.OSADisplay4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LFRDisplay4
        '
        Me.LFRDisplay4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LFRDisplay4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LFRDisplay4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LFRDisplay4.Location = New System.Drawing.Point(6, 142)
        Me.LFRDisplay4.Name = "LFRDisplay4"
        Me.LFRDisplay4.Size = New System.Drawing.Size(82, 15)
        Me.LFRDisplay4.TabIndex = 250
        Me.LFRDisplay4.Text = "Location"
        Me.LFRDisplay4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LUDisplay4
        '
        Me.LUDisplay4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LUDisplay4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LUDisplay4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LUDisplay4.Location = New System.Drawing.Point(6, 128)
        Me.LUDisplay4.Name = "LUDisplay4"
        Me.LUDisplay4.Size = New System.Drawing.Size(82, 15)
        Me.LUDisplay4.TabIndex = 249
        Me.LUDisplay4.Text = "Location"
        Me.LUDisplay4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OMdisplay4
        '
        Me.OMdisplay4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.OMdisplay4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OMdisplay4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OMdisplay4.Location = New System.Drawing.Point(6, 58)
        Me.OMdisplay4.Name = "OMdisplay4"
        Me.OMdisplay4.Size = New System.Drawing.Size(82, 15)
        Me.OMdisplay4.TabIndex = 234
        Me.OMdisplay4.Text = "Location"
        Me.OMdisplay4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SRdisplay4
        '
        Me.SRdisplay4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.SRdisplay4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SRdisplay4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SRdisplay4.Location = New System.Drawing.Point(6, 100)
        Me.SRdisplay4.Name = "SRdisplay4"
        Me.SRdisplay4.Size = New System.Drawing.Size(82, 15)
        Me.SRdisplay4.TabIndex = 240
        Me.SRdisplay4.Text = "Location"
        Me.SRdisplay4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CSDisplay4
        '
        Me.CSDisplay4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.CSDisplay4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CSDisplay4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSDisplay4.Location = New System.Drawing.Point(6, 86)
        Me.CSDisplay4.Name = "CSDisplay4"
        Me.CSDisplay4.Size = New System.Drawing.Size(82, 15)
        Me.CSDisplay4.TabIndex = 239
        Me.CSDisplay4.Text = "Location"
        Me.CSDisplay4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ATdisplay4
        '
        Me.ATdisplay4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ATdisplay4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ATdisplay4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ATdisplay4.Location = New System.Drawing.Point(6, 44)
        Me.ATdisplay4.Name = "ATdisplay4"
        Me.ATdisplay4.Size = New System.Drawing.Size(82, 15)
        Me.ATdisplay4.TabIndex = 233
        Me.ATdisplay4.Text = "Location"
        Me.ATdisplay4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LRdisplay4
        '
        Me.LRdisplay4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LRdisplay4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LRdisplay4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LRdisplay4.Location = New System.Drawing.Point(6, 72)
        Me.LRdisplay4.Name = "LRdisplay4"
        Me.LRdisplay4.Size = New System.Drawing.Size(82, 15)
        Me.LRdisplay4.TabIndex = 235
        Me.LRdisplay4.Text = "Location"
        Me.LRdisplay4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_ExportData
        '
        Me.btn_ExportData.BackColor = System.Drawing.Color.Transparent
        Me.btn_ExportData.BackImage = Nothing
        Me.btn_ExportData.BaseColor = System.Drawing.Color.White
        Me.btn_ExportData.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btn_ExportData.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_ExportData.ButtonText = "Export Data"
        Me.btn_ExportData.ForeColor = System.Drawing.Color.Black
        Me.btn_ExportData.GlowColor = System.Drawing.Color.White
        Me.btn_ExportData.Image = Nothing
        Me.btn_ExportData.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ExportData.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_ExportData.Location = New System.Drawing.Point(56, 86)
        Me.btn_ExportData.Name = "btn_ExportData"
        Me.btn_ExportData.Size = New System.Drawing.Size(95, 29)
        Me.btn_ExportData.TabIndex = 252
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.Angle4)
        Me.GroupBox4.Controls.Add(Me.Load4)
        Me.GroupBox4.Controls.Add(Me.Ratio4)
        Me.GroupBox4.Controls.Add(Me.Camber4)
        Me.GroupBox4.Controls.Add(Me.Angle3)
        Me.GroupBox4.Controls.Add(Me.Load3)
        Me.GroupBox4.Controls.Add(Me.Ratio3)
        Me.GroupBox4.Controls.Add(Me.Camber3)
        Me.GroupBox4.Controls.Add(Me.Angle2)
        Me.GroupBox4.Controls.Add(Me.Load2)
        Me.GroupBox4.Controls.Add(Me.Ratio2)
        Me.GroupBox4.Controls.Add(Me.Camber2)
        Me.GroupBox4.Controls.Add(Me.Angle1)
        Me.GroupBox4.Controls.Add(Me.Load1)
        Me.GroupBox4.Controls.Add(Me.Ratio1)
        Me.GroupBox4.Controls.Add(Me.Camber1)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(-3, 382)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(271, 167)
        Me.GroupBox4.TabIndex = 253
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Vehicle State"
        Me.GroupBox4.Visible = False
        '
        'Angle4
        '
        Me.Angle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Angle4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Angle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Angle4.Location = New System.Drawing.Point(173, 107)
        Me.Angle4.Name = "Angle4"
        Me.Angle4.Size = New System.Drawing.Size(82, 15)
        Me.Angle4.TabIndex = 265
        Me.Angle4.Text = "Location"
        Me.Angle4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Load4
        '
        Me.Load4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Load4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Load4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Load4.Location = New System.Drawing.Point(173, 93)
        Me.Load4.Name = "Load4"
        Me.Load4.Size = New System.Drawing.Size(82, 15)
        Me.Load4.TabIndex = 264
        Me.Load4.Text = "Location"
        Me.Load4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ratio4
        '
        Me.Ratio4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Ratio4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ratio4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ratio4.Location = New System.Drawing.Point(173, 135)
        Me.Ratio4.Name = "Ratio4"
        Me.Ratio4.Size = New System.Drawing.Size(82, 15)
        Me.Ratio4.TabIndex = 267
        Me.Ratio4.Text = "Location"
        Me.Ratio4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Camber4
        '
        Me.Camber4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Camber4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Camber4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Camber4.Location = New System.Drawing.Point(173, 121)
        Me.Camber4.Name = "Camber4"
        Me.Camber4.Size = New System.Drawing.Size(82, 15)
        Me.Camber4.TabIndex = 266
        Me.Camber4.Text = "Location"
        Me.Camber4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Angle3
        '
        Me.Angle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Angle3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Angle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Angle3.Location = New System.Drawing.Point(15, 109)
        Me.Angle3.Name = "Angle3"
        Me.Angle3.Size = New System.Drawing.Size(82, 15)
        Me.Angle3.TabIndex = 261
        Me.Angle3.Text = "Location"
        Me.Angle3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Load3
        '
        Me.Load3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Load3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Load3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Load3.Location = New System.Drawing.Point(15, 95)
        Me.Load3.Name = "Load3"
        Me.Load3.Size = New System.Drawing.Size(82, 15)
        Me.Load3.TabIndex = 260
        Me.Load3.Text = "Location"
        Me.Load3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ratio3
        '
        Me.Ratio3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Ratio3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ratio3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ratio3.Location = New System.Drawing.Point(15, 137)
        Me.Ratio3.Name = "Ratio3"
        Me.Ratio3.Size = New System.Drawing.Size(82, 15)
        Me.Ratio3.TabIndex = 263
        Me.Ratio3.Text = "Location"
        Me.Ratio3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Camber3
        '
        Me.Camber3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Camber3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Camber3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Camber3.Location = New System.Drawing.Point(15, 123)
        Me.Camber3.Name = "Camber3"
        Me.Camber3.Size = New System.Drawing.Size(82, 15)
        Me.Camber3.TabIndex = 262
        Me.Camber3.Text = "Location"
        Me.Camber3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Angle2
        '
        Me.Angle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Angle2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Angle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Angle2.Location = New System.Drawing.Point(173, 33)
        Me.Angle2.Name = "Angle2"
        Me.Angle2.Size = New System.Drawing.Size(82, 15)
        Me.Angle2.TabIndex = 257
        Me.Angle2.Text = "Location"
        Me.Angle2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Load2
        '
        Me.Load2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Load2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Load2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Load2.Location = New System.Drawing.Point(173, 19)
        Me.Load2.Name = "Load2"
        Me.Load2.Size = New System.Drawing.Size(82, 15)
        Me.Load2.TabIndex = 256
        Me.Load2.Text = "Location"
        Me.Load2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ratio2
        '
        Me.Ratio2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Ratio2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ratio2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ratio2.Location = New System.Drawing.Point(173, 61)
        Me.Ratio2.Name = "Ratio2"
        Me.Ratio2.Size = New System.Drawing.Size(82, 15)
        Me.Ratio2.TabIndex = 259
        Me.Ratio2.Text = "Location"
        Me.Ratio2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Camber2
        '
        Me.Camber2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Camber2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Camber2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Camber2.Location = New System.Drawing.Point(173, 47)
        Me.Camber2.Name = "Camber2"
        Me.Camber2.Size = New System.Drawing.Size(82, 15)
        Me.Camber2.TabIndex = 258
        Me.Camber2.Text = "Location"
        Me.Camber2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Angle1
        '
        Me.Angle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Angle1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Angle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Angle1.Location = New System.Drawing.Point(15, 35)
        Me.Angle1.Name = "Angle1"
        Me.Angle1.Size = New System.Drawing.Size(82, 15)
        Me.Angle1.TabIndex = 253
        Me.Angle1.Text = "Location"
        Me.Angle1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Load1
        '
        Me.Load1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Load1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Load1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Load1.Location = New System.Drawing.Point(15, 21)
        Me.Load1.Name = "Load1"
        Me.Load1.Size = New System.Drawing.Size(82, 15)
        Me.Load1.TabIndex = 252
        Me.Load1.Text = "Location"
        Me.Load1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ratio1
        '
        Me.Ratio1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Ratio1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ratio1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ratio1.Location = New System.Drawing.Point(15, 63)
        Me.Ratio1.Name = "Ratio1"
        Me.Ratio1.Size = New System.Drawing.Size(82, 15)
        Me.Ratio1.TabIndex = 255
        Me.Ratio1.Text = "Location"
        Me.Ratio1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Camber1
        '
        Me.Camber1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Camber1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Camber1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Camber1.Location = New System.Drawing.Point(15, 49)
        Me.Camber1.Name = "Camber1"
        Me.Camber1.Size = New System.Drawing.Size(82, 15)
        Me.Camber1.TabIndex = 254
        Me.Camber1.Text = "Location"
        Me.Camber1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(92, 137)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(87, 15)
        Me.Label18.TabIndex = 251
        Me.Label18.Text = "Slip Ratio"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(92, 122)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(87, 15)
        Me.Label19.TabIndex = 250
        Me.Label19.Text = "Camber Angle"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(92, 107)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(87, 15)
        Me.Label25.TabIndex = 249
        Me.Label25.Text = "Slip Angle"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(92, 92)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(87, 15)
        Me.Label27.TabIndex = 248
        Me.Label27.Text = "Vertical Load"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(92, 63)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(87, 15)
        Me.Label12.TabIndex = 247
        Me.Label12.Text = "Slip Ratio"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(92, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(87, 15)
        Me.Label9.TabIndex = 246
        Me.Label9.Text = "Camber Angle"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(92, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(87, 15)
        Me.Label7.TabIndex = 245
        Me.Label7.Text = "Slip Angle"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(92, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 15)
        Me.Label5.TabIndex = 244
        Me.Label5.Text = "Vertical Load"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox16
        '
        Me.GroupBox16.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox16.Controls.Add(Me.ManuDisplay3)
        Me.GroupBox16.Controls.Add(Me.ManuDisplay4)
        Me.GroupBox16.Controls.Add(Me.ManuDisplay2)
        Me.GroupBox16.Controls.Add(Me.ManuDisplay1)
        Me.GroupBox16.Controls.Add(Me.DNumDisplay4)
        Me.GroupBox16.Controls.Add(Me.TYDisplay4)
        Me.GroupBox16.Controls.Add(Me.PSIDisplay4)
        Me.GroupBox16.Controls.Add(Me.DNumDisplay3)
        Me.GroupBox16.Controls.Add(Me.TYDisplay3)
        Me.GroupBox16.Controls.Add(Me.PSIDisplay3)
        Me.GroupBox16.Controls.Add(Me.DNumDisplay2)
        Me.GroupBox16.Controls.Add(Me.TYDisplay2)
        Me.GroupBox16.Controls.Add(Me.PSIDisplay2)
        Me.GroupBox16.Controls.Add(Me.DNumDisplay1)
        Me.GroupBox16.Controls.Add(Me.TYDisplay1)
        Me.GroupBox16.Controls.Add(Me.PSIDisplay1)
        Me.GroupBox16.Controls.Add(Me.PictureBox1)
        Me.GroupBox16.Controls.Add(Me.PictureBox3)
        Me.GroupBox16.Controls.Add(Me.PictureBox4)
        Me.GroupBox16.Controls.Add(Me.PictureBox5)
        Me.GroupBox16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox16.ForeColor = System.Drawing.Color.Black
        Me.GroupBox16.Location = New System.Drawing.Point(-3, 556)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(271, 148)
        Me.GroupBox16.TabIndex = 254
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Tire Data"
        Me.GroupBox16.Visible = False
        '
        'ManuDisplay3
        '
        Me.ManuDisplay3.BackColor = System.Drawing.Color.White
        Me.ManuDisplay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ManuDisplay3.Location = New System.Drawing.Point(7, 96)
        Me.ManuDisplay3.Name = "ManuDisplay3"
        Me.ManuDisplay3.Size = New System.Drawing.Size(82, 15)
        Me.ManuDisplay3.TabIndex = 282
        Me.ManuDisplay3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ManuDisplay4
        '
        Me.ManuDisplay4.BackColor = System.Drawing.Color.White
        Me.ManuDisplay4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ManuDisplay4.Location = New System.Drawing.Point(178, 96)
        Me.ManuDisplay4.Name = "ManuDisplay4"
        Me.ManuDisplay4.Size = New System.Drawing.Size(82, 15)
        Me.ManuDisplay4.TabIndex = 281
        Me.ManuDisplay4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ManuDisplay2
        '
        Me.ManuDisplay2.BackColor = System.Drawing.Color.White
        Me.ManuDisplay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ManuDisplay2.Location = New System.Drawing.Point(180, 30)
        Me.ManuDisplay2.Name = "ManuDisplay2"
        Me.ManuDisplay2.Size = New System.Drawing.Size(82, 15)
        Me.ManuDisplay2.TabIndex = 280
        Me.ManuDisplay2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ManuDisplay1
        '
        Me.ManuDisplay1.BackColor = System.Drawing.Color.White
        Me.ManuDisplay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ManuDisplay1.Location = New System.Drawing.Point(8, 30)
        Me.ManuDisplay1.Name = "ManuDisplay1"
        Me.ManuDisplay1.Size = New System.Drawing.Size(82, 15)
        Me.ManuDisplay1.TabIndex = 279
        Me.ManuDisplay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DNumDisplay4
        '
        Me.DNumDisplay4.BackColor = System.Drawing.Color.White
        Me.DNumDisplay4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNumDisplay4.Location = New System.Drawing.Point(178, 110)
        Me.DNumDisplay4.Name = "DNumDisplay4"
        Me.DNumDisplay4.Size = New System.Drawing.Size(82, 15)
        Me.DNumDisplay4.TabIndex = 277
        Me.DNumDisplay4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TYDisplay4
        '
        Me.TYDisplay4.BackColor = System.Drawing.Color.White
        Me.TYDisplay4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TYDisplay4.Location = New System.Drawing.Point(178, 82)
        Me.TYDisplay4.Name = "TYDisplay4"
        Me.TYDisplay4.Size = New System.Drawing.Size(82, 15)
        Me.TYDisplay4.TabIndex = 276
        Me.TYDisplay4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PSIDisplay4
        '
        Me.PSIDisplay4.BackColor = System.Drawing.Color.White
        Me.PSIDisplay4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PSIDisplay4.Location = New System.Drawing.Point(178, 124)
        Me.PSIDisplay4.Name = "PSIDisplay4"
        Me.PSIDisplay4.Size = New System.Drawing.Size(82, 15)
        Me.PSIDisplay4.TabIndex = 278
        Me.PSIDisplay4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DNumDisplay3
        '
        Me.DNumDisplay3.BackColor = System.Drawing.Color.White
        Me.DNumDisplay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNumDisplay3.Location = New System.Drawing.Point(7, 110)
        Me.DNumDisplay3.Name = "DNumDisplay3"
        Me.DNumDisplay3.Size = New System.Drawing.Size(82, 15)
        Me.DNumDisplay3.TabIndex = 274
        Me.DNumDisplay3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TYDisplay3
        '
        Me.TYDisplay3.BackColor = System.Drawing.Color.White
        Me.TYDisplay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TYDisplay3.Location = New System.Drawing.Point(7, 82)
        Me.TYDisplay3.Name = "TYDisplay3"
        Me.TYDisplay3.Size = New System.Drawing.Size(82, 15)
        Me.TYDisplay3.TabIndex = 273
        Me.TYDisplay3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PSIDisplay3
        '
        Me.PSIDisplay3.BackColor = System.Drawing.Color.White
        Me.PSIDisplay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PSIDisplay3.Location = New System.Drawing.Point(7, 124)
        Me.PSIDisplay3.Name = "PSIDisplay3"
        Me.PSIDisplay3.Size = New System.Drawing.Size(82, 15)
        Me.PSIDisplay3.TabIndex = 275
        Me.PSIDisplay3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DNumDisplay2
        '
        Me.DNumDisplay2.BackColor = System.Drawing.Color.White
        Me.DNumDisplay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNumDisplay2.Location = New System.Drawing.Point(178, 44)
        Me.DNumDisplay2.Name = "DNumDisplay2"
        Me.DNumDisplay2.Size = New System.Drawing.Size(82, 15)
        Me.DNumDisplay2.TabIndex = 271
        Me.DNumDisplay2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TYDisplay2
        '
        Me.TYDisplay2.BackColor = System.Drawing.Color.White
        Me.TYDisplay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TYDisplay2.Location = New System.Drawing.Point(178, 16)
        Me.TYDisplay2.Name = "TYDisplay2"
        Me.TYDisplay2.Size = New System.Drawing.Size(82, 15)
        Me.TYDisplay2.TabIndex = 270
        Me.TYDisplay2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PSIDisplay2
        '
        Me.PSIDisplay2.BackColor = System.Drawing.Color.White
        Me.PSIDisplay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PSIDisplay2.Location = New System.Drawing.Point(178, 58)
        Me.PSIDisplay2.Name = "PSIDisplay2"
        Me.PSIDisplay2.Size = New System.Drawing.Size(82, 15)
        Me.PSIDisplay2.TabIndex = 272
        Me.PSIDisplay2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DNumDisplay1
        '
        Me.DNumDisplay1.BackColor = System.Drawing.Color.White
        Me.DNumDisplay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNumDisplay1.Location = New System.Drawing.Point(7, 44)
        Me.DNumDisplay1.Name = "DNumDisplay1"
        Me.DNumDisplay1.Size = New System.Drawing.Size(82, 15)
        Me.DNumDisplay1.TabIndex = 268
        Me.DNumDisplay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TYDisplay1
        '
        Me.TYDisplay1.BackColor = System.Drawing.Color.White
        Me.TYDisplay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TYDisplay1.Location = New System.Drawing.Point(7, 16)
        Me.TYDisplay1.Name = "TYDisplay1"
        Me.TYDisplay1.Size = New System.Drawing.Size(82, 15)
        Me.TYDisplay1.TabIndex = 267
        Me.TYDisplay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PSIDisplay1
        '
        Me.PSIDisplay1.BackColor = System.Drawing.Color.White
        Me.PSIDisplay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PSIDisplay1.Location = New System.Drawing.Point(7, 58)
        Me.PSIDisplay1.Name = "PSIDisplay1"
        Me.PSIDisplay1.Size = New System.Drawing.Size(82, 15)
        Me.PSIDisplay1.TabIndex = 269
        Me.PSIDisplay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(153, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 220
        Me.PictureBox1.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(153, 85)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(20, 48)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 221
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(94, 85)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(20, 48)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 223
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(94, 27)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(20, 48)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 222
        Me.PictureBox5.TabStop = False
        '
        'LateralOpt_SummaryPanel_wide
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Controls.Add(Me.GroupBox16)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btn_ExportData)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.FrontTotalLR)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.LocationLabel)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox11)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.PictureBox2)
        Me.DoubleBuffered = True
        Me.Name = "LateralOpt_SummaryPanel_wide"
        Me.Size = New System.Drawing.Size(1256, 749)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.FrontTotalLR.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
