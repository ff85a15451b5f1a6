Partial Class PressureBuild_SummaryPanel
    Inherits QUASATOR_PrintableControl

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.lbl_RR_20_delta = New System.Windows.Forms.Label()
        Me.lbl_LR_20_delta = New System.Windows.Forms.Label()
        Me.lbl_RF_20_delta = New System.Windows.Forms.Label()
        Me.lbl_LF_20_delta = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lbl_RR_15_ratio = New System.Windows.Forms.Label()
        Me.Panel34 = New System.Windows.Forms.Panel()
        Me.lbl_RR_10_delta = New System.Windows.Forms.Label()
        Me.lbl_LR_10_delta = New System.Windows.Forms.Label()
        Me.lbl_RF_10_delta = New System.Windows.Forms.Label()
        Me.lbl_LF_10_delta = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.lbl_LR_05_ratio = New System.Windows.Forms.Label()
        Me.Panel33 = New System.Windows.Forms.Panel()
        Me.lbl_RR_15_delta = New System.Windows.Forms.Label()
        Me.lbl_LR_15_delta = New System.Windows.Forms.Label()
        Me.lbl_RF_15_delta = New System.Windows.Forms.Label()
        Me.lbl_LF_15_delta = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.lbl_LR_15_ratio = New System.Windows.Forms.Label()
        Me.lbl_RF_15_ratio = New System.Windows.Forms.Label()
        Me.Panel35 = New System.Windows.Forms.Panel()
        Me.lbl_RR_05_delta = New System.Windows.Forms.Label()
        Me.lbl_LR_05_delta = New System.Windows.Forms.Label()
        Me.lbl_RF_05_delta = New System.Windows.Forms.Label()
        Me.lbl_LF_05_delta = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.lbl_LF_15_ratio = New System.Windows.Forms.Label()
        Me.Panel36 = New System.Windows.Forms.Panel()
        Me.lbl_RR_45_delta = New System.Windows.Forms.Label()
        Me.lbl_LR_45_delta = New System.Windows.Forms.Label()
        Me.lbl_RF_45_delta = New System.Windows.Forms.Label()
        Me.lbl_LF_45_delta = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lbl_RR_10_ratio = New System.Windows.Forms.Label()
        Me.lbl_LR_10_ratio = New System.Windows.Forms.Label()
        Me.lbl_RF_10_ratio = New System.Windows.Forms.Label()
        Me.lbl_LF_10_ratio = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.tb_LF_45_inc = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.tb_RF_45_inc = New System.Windows.Forms.TextBox()
        Me.tb_LR_45_inc = New System.Windows.Forms.TextBox()
        Me.tb_RR_45_inc = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbl_RR_05_ratio = New System.Windows.Forms.Label()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.lbl_RR_20_ratio = New System.Windows.Forms.Label()
        Me.lbl_LR_20_ratio = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lbl_LF_20_ratio = New System.Windows.Forms.Label()
        Me.lbl_RF_20_ratio = New System.Windows.Forms.Label()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.lbl_RF_30_ratio = New System.Windows.Forms.Label()
        Me.Panel39 = New System.Windows.Forms.Panel()
        Me.lbl_RR_30_delta = New System.Windows.Forms.Label()
        Me.lbl_LR_30_delta = New System.Windows.Forms.Label()
        Me.lbl_RF_30_delta = New System.Windows.Forms.Label()
        Me.lbl_LF_30_delta = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.lbl_LF_30_ratio = New System.Windows.Forms.Label()
        Me.lbl_LR_35_ratio = New System.Windows.Forms.Label()
        Me.lbl_RF_35_ratio = New System.Windows.Forms.Label()
        Me.lbl_LF_35_ratio = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lbl_RR_30_ratio = New System.Windows.Forms.Label()
        Me.Panel38 = New System.Windows.Forms.Panel()
        Me.lbl_RR_35_delta = New System.Windows.Forms.Label()
        Me.lbl_LR_35_delta = New System.Windows.Forms.Label()
        Me.lbl_RF_35_delta = New System.Windows.Forms.Label()
        Me.lbl_LF_35_delta = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.lbl_LR_30_ratio = New System.Windows.Forms.Label()
        Me.Panel40 = New System.Windows.Forms.Panel()
        Me.lbl_RR_25_delta = New System.Windows.Forms.Label()
        Me.lbl_LR_25_delta = New System.Windows.Forms.Label()
        Me.lbl_RF_25_delta = New System.Windows.Forms.Label()
        Me.lbl_LF_25_delta = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.lbl_RR_25_ratio = New System.Windows.Forms.Label()
        Me.Panel37 = New System.Windows.Forms.Panel()
        Me.lbl_RR_40_delta = New System.Windows.Forms.Label()
        Me.lbl_LR_40_delta = New System.Windows.Forms.Label()
        Me.lbl_RF_40_delta = New System.Windows.Forms.Label()
        Me.lbl_LF_40_delta = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Panel41 = New System.Windows.Forms.Panel()
        Me.lbl_RR_00_delta = New System.Windows.Forms.Label()
        Me.lbl_LR_00_delta = New System.Windows.Forms.Label()
        Me.lbl_RF_00_delta = New System.Windows.Forms.Label()
        Me.lbl_LF_00_delta = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.lbl_RR_35_ratio = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.tb_RR_00_press = New System.Windows.Forms.TextBox()
        Me.tb_LR_00_press = New System.Windows.Forms.TextBox()
        Me.tb_RF_00_press = New System.Windows.Forms.TextBox()
        Me.tb_LF_00_press = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lbl_RR_40_ratio = New System.Windows.Forms.Label()
        Me.lbl_LF_05_ratio = New System.Windows.Forms.Label()
        Me.lbl_LR_45_ratio = New System.Windows.Forms.Label()
        Me.lbl_RF_05_ratio = New System.Windows.Forms.Label()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_RR_45_ratio = New System.Windows.Forms.Label()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.lbl_LR_40_ratio = New System.Windows.Forms.Label()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.lbl_RF_45_ratio = New System.Windows.Forms.Label()
        Me.lbl_LF_45_ratio = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.lbl_RF_40_ratio = New System.Windows.Forms.Label()
        Me.lbl_LF_40_ratio = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.lbl_LR_25_ratio = New System.Windows.Forms.Label()
        Me.lbl_RF_25_ratio = New System.Windows.Forms.Label()
        Me.lbl_LF_25_ratio = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cbox_Include_Scenario2 = New System.Windows.Forms.CheckBox()
        Me.tb_RF_30_inc = New System.Windows.Forms.TextBox()
        Me.cbox_Include_Scenario1 = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tb_LF_30_inc = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tb_LR_30_inc = New System.Windows.Forms.TextBox()
        Me.tb_RF_25_inc = New System.Windows.Forms.TextBox()
        Me.tb_LF_25_inc = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.tb_RR_30_inc = New System.Windows.Forms.TextBox()
        Me.lbl_LF_00_ratio = New System.Windows.Forms.Label()
        Me.tb_LF_35_inc = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.lb2_RR_40_ratio = New System.Windows.Forms.Label()
        Me.lb2_LR_40_ratio = New System.Windows.Forms.Label()
        Me.lb2_RF_40_ratio = New System.Windows.Forms.Label()
        Me.lb2_LF_40_ratio = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tb_LR_25_inc = New System.Windows.Forms.TextBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.lb2_RR_35_ratio = New System.Windows.Forms.Label()
        Me.lb2_LR_35_ratio = New System.Windows.Forms.Label()
        Me.lb2_RF_35_ratio = New System.Windows.Forms.Label()
        Me.lb2_LF_35_ratio = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tb_RR_25_inc = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.TT = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.tb_RF_35_inc = New System.Windows.Forms.TextBox()
        Me.tb_LR_35_inc = New System.Windows.Forms.TextBox()
        Me.tb_RR_35_inc = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tb_LF_10_inc = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.tb_LF_15_inc = New System.Windows.Forms.TextBox()
        Me.tb_RF_15_inc = New System.Windows.Forms.TextBox()
        Me.tb_LR_15_inc = New System.Windows.Forms.TextBox()
        Me.tb_RR_15_inc = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tb_RF_10_inc = New System.Windows.Forms.TextBox()
        Me.tb_LR_10_inc = New System.Windows.Forms.TextBox()
        Me.tb_RR_10_inc = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tb_RR_05_inc = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tb_LF_05_inc = New System.Windows.Forms.TextBox()
        Me.tb_RF_05_inc = New System.Windows.Forms.TextBox()
        Me.tb_LR_05_inc = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tb_LF_40_inc = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.tb_RF_40_inc = New System.Windows.Forms.TextBox()
        Me.tb_LR_40_inc = New System.Windows.Forms.TextBox()
        Me.tb_RR_40_inc = New System.Windows.Forms.TextBox()
        Me.tb_LF_20_inc = New System.Windows.Forms.TextBox()
        Me.tb_RF_20_inc = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.tb_LR_20_inc = New System.Windows.Forms.TextBox()
        Me.tb_RR_20_inc = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lb2_RR_45_ratio = New System.Windows.Forms.Label()
        Me.lb2_LR_45_ratio = New System.Windows.Forms.Label()
        Me.lb2_RF_45_ratio = New System.Windows.Forms.Label()
        Me.lb2_LF_45_ratio = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.tb2_RR_00_press = New System.Windows.Forms.TextBox()
        Me.tb2_LR_00_press = New System.Windows.Forms.TextBox()
        Me.tb2_RF_00_press = New System.Windows.Forms.TextBox()
        Me.tb2_LF_00_press = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.lb2_RR_00_ratio = New System.Windows.Forms.Label()
        Me.lb2_LR_00_ratio = New System.Windows.Forms.Label()
        Me.lb2_RF_00_ratio = New System.Windows.Forms.Label()
        Me.lb2_LF_00_ratio = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.lb2_RR_15_ratio = New System.Windows.Forms.Label()
        Me.lb2_LR_15_ratio = New System.Windows.Forms.Label()
        Me.lb2_RF_15_ratio = New System.Windows.Forms.Label()
        Me.lb2_LF_15_ratio = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.lb2_RR_10_ratio = New System.Windows.Forms.Label()
        Me.lb2_LR_10_ratio = New System.Windows.Forms.Label()
        Me.lb2_RF_10_ratio = New System.Windows.Forms.Label()
        Me.lb2_LF_10_ratio = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.lbl_RR_00_ratio = New System.Windows.Forms.Label()
        Me.lbl_LR_00_ratio = New System.Windows.Forms.Label()
        Me.lbl_RF_00_ratio = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.lb2_RR_30_ratio = New System.Windows.Forms.Label()
        Me.lb2_LR_30_ratio = New System.Windows.Forms.Label()
        Me.lb2_RF_30_ratio = New System.Windows.Forms.Label()
        Me.lb2_LF_30_ratio = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.lb2_RR_25_ratio = New System.Windows.Forms.Label()
        Me.lb2_LR_25_ratio = New System.Windows.Forms.Label()
        Me.lb2_RF_25_ratio = New System.Windows.Forms.Label()
        Me.lb2_LF_25_ratio = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.lb2_RR_20_ratio = New System.Windows.Forms.Label()
        Me.lb2_LR_20_ratio = New System.Windows.Forms.Label()
        Me.lb2_RF_20_ratio = New System.Windows.Forms.Label()
        Me.lb2_LF_20_ratio = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lb2_LF_05_ratio = New System.Windows.Forms.Label()
        Me.lb2_RF_05_ratio = New System.Windows.Forms.Label()
        Me.lb2_LR_05_ratio = New System.Windows.Forms.Label()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.lb2_RR_05_ratio = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.btn_Copy_Inputs_to_PB = New NorleLor.VistaButtons.VistaButton()
        Me.Panel32.SuspendLayout()
        Me.Panel34.SuspendLayout()
        Me.Panel33.SuspendLayout()
        Me.Panel35.SuspendLayout()
        Me.Panel36.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel29.SuspendLayout()
        Me.Panel39.SuspendLayout()
        Me.Panel38.SuspendLayout()
        Me.Panel40.SuspendLayout()
        Me.Panel37.SuspendLayout()
        Me.Panel41.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel32
        '
        Me.Panel32.Controls.Add(Me.lbl_RR_20_delta)
        Me.Panel32.Controls.Add(Me.lbl_LR_20_delta)
        Me.Panel32.Controls.Add(Me.lbl_RF_20_delta)
        Me.Panel32.Controls.Add(Me.lbl_LF_20_delta)
        Me.Panel32.Controls.Add(Me.Label40)
        Me.Panel32.Location = New System.Drawing.Point(764, 579)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(128, 60)
        Me.Panel32.TabIndex = 154
        '
        'lbl_RR_20_delta
        '
        Me.lbl_RR_20_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RR_20_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RR_20_delta.Location = New System.Drawing.Point(64, 40)
        Me.lbl_RR_20_delta.Name = "lbl_RR_20_delta"
        Me.lbl_RR_20_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RR_20_delta.TabIndex = 19
        Me.lbl_RR_20_delta.Text = "0.0%"
        Me.lbl_RR_20_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LR_20_delta
        '
        Me.lbl_LR_20_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LR_20_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LR_20_delta.Location = New System.Drawing.Point(0, 40)
        Me.lbl_LR_20_delta.Name = "lbl_LR_20_delta"
        Me.lbl_LR_20_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LR_20_delta.TabIndex = 18
        Me.lbl_LR_20_delta.Text = "0.0%"
        Me.lbl_LR_20_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_RF_20_delta
        '
        Me.lbl_RF_20_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RF_20_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RF_20_delta.Location = New System.Drawing.Point(64, 20)
        Me.lbl_RF_20_delta.Name = "lbl_RF_20_delta"
        Me.lbl_RF_20_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RF_20_delta.TabIndex = 17
        Me.lbl_RF_20_delta.Text = "0.0%"
        Me.lbl_RF_20_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LF_20_delta
        '
        Me.lbl_LF_20_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LF_20_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LF_20_delta.Location = New System.Drawing.Point(0, 20)
        Me.lbl_LF_20_delta.Name = "lbl_LF_20_delta"
        Me.lbl_LF_20_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LF_20_delta.TabIndex = 16
        Me.lbl_LF_20_delta.Text = "0.0%"
        Me.lbl_LF_20_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(44, 4)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(50, 13)
        Me.Label40.TabIndex = 2
        Me.Label40.Text = "20  Lap"
        '
        'lbl_RR_15_ratio
        '
        Me.lbl_RR_15_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RR_15_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RR_15_ratio.Location = New System.Drawing.Point(64, 40)
        Me.lbl_RR_15_ratio.Name = "lbl_RR_15_ratio"
        Me.lbl_RR_15_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RR_15_ratio.TabIndex = 19
        Me.lbl_RR_15_ratio.Text = "0.0%"
        Me.lbl_RR_15_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel34
        '
        Me.Panel34.Controls.Add(Me.lbl_RR_10_delta)
        Me.Panel34.Controls.Add(Me.lbl_LR_10_delta)
        Me.Panel34.Controls.Add(Me.lbl_RF_10_delta)
        Me.Panel34.Controls.Add(Me.lbl_LF_10_delta)
        Me.Panel34.Controls.Add(Me.Label54)
        Me.Panel34.Location = New System.Drawing.Point(476, 579)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(128, 60)
        Me.Panel34.TabIndex = 152
        '
        'lbl_RR_10_delta
        '
        Me.lbl_RR_10_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RR_10_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RR_10_delta.Location = New System.Drawing.Point(64, 40)
        Me.lbl_RR_10_delta.Name = "lbl_RR_10_delta"
        Me.lbl_RR_10_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RR_10_delta.TabIndex = 19
        Me.lbl_RR_10_delta.Text = "0.0%"
        Me.lbl_RR_10_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LR_10_delta
        '
        Me.lbl_LR_10_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LR_10_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LR_10_delta.Location = New System.Drawing.Point(0, 40)
        Me.lbl_LR_10_delta.Name = "lbl_LR_10_delta"
        Me.lbl_LR_10_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LR_10_delta.TabIndex = 18
        Me.lbl_LR_10_delta.Text = "0.0%"
        Me.lbl_LR_10_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_RF_10_delta
        '
        Me.lbl_RF_10_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RF_10_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RF_10_delta.Location = New System.Drawing.Point(64, 20)
        Me.lbl_RF_10_delta.Name = "lbl_RF_10_delta"
        Me.lbl_RF_10_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RF_10_delta.TabIndex = 17
        Me.lbl_RF_10_delta.Text = "0.0%"
        Me.lbl_RF_10_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LF_10_delta
        '
        Me.lbl_LF_10_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LF_10_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LF_10_delta.Location = New System.Drawing.Point(0, 20)
        Me.lbl_LF_10_delta.Name = "lbl_LF_10_delta"
        Me.lbl_LF_10_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LF_10_delta.TabIndex = 16
        Me.lbl_LF_10_delta.Text = "0.0%"
        Me.lbl_LF_10_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(44, 4)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(50, 13)
        Me.Label54.TabIndex = 2
        Me.Label54.Text = "10  Lap"
        '
        'lbl_LR_05_ratio
        '
        Me.lbl_LR_05_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LR_05_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LR_05_ratio.Location = New System.Drawing.Point(0, 40)
        Me.lbl_LR_05_ratio.Name = "lbl_LR_05_ratio"
        Me.lbl_LR_05_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LR_05_ratio.TabIndex = 18
        Me.lbl_LR_05_ratio.Text = "0.0%"
        Me.lbl_LR_05_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel33
        '
        Me.Panel33.Controls.Add(Me.lbl_RR_15_delta)
        Me.Panel33.Controls.Add(Me.lbl_LR_15_delta)
        Me.Panel33.Controls.Add(Me.lbl_RF_15_delta)
        Me.Panel33.Controls.Add(Me.lbl_LF_15_delta)
        Me.Panel33.Controls.Add(Me.Label48)
        Me.Panel33.Location = New System.Drawing.Point(620, 579)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(128, 60)
        Me.Panel33.TabIndex = 153
        '
        'lbl_RR_15_delta
        '
        Me.lbl_RR_15_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RR_15_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RR_15_delta.Location = New System.Drawing.Point(64, 40)
        Me.lbl_RR_15_delta.Name = "lbl_RR_15_delta"
        Me.lbl_RR_15_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RR_15_delta.TabIndex = 19
        Me.lbl_RR_15_delta.Text = "0.0%"
        Me.lbl_RR_15_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LR_15_delta
        '
        Me.lbl_LR_15_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LR_15_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LR_15_delta.Location = New System.Drawing.Point(0, 40)
        Me.lbl_LR_15_delta.Name = "lbl_LR_15_delta"
        Me.lbl_LR_15_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LR_15_delta.TabIndex = 18
        Me.lbl_LR_15_delta.Text = "0.0%"
        Me.lbl_LR_15_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_RF_15_delta
        '
        Me.lbl_RF_15_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RF_15_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RF_15_delta.Location = New System.Drawing.Point(64, 20)
        Me.lbl_RF_15_delta.Name = "lbl_RF_15_delta"
        Me.lbl_RF_15_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RF_15_delta.TabIndex = 17
        Me.lbl_RF_15_delta.Text = "0.0%"
        Me.lbl_RF_15_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LF_15_delta
        '
        Me.lbl_LF_15_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LF_15_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LF_15_delta.Location = New System.Drawing.Point(0, 20)
        Me.lbl_LF_15_delta.Name = "lbl_LF_15_delta"
        Me.lbl_LF_15_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LF_15_delta.TabIndex = 16
        Me.lbl_LF_15_delta.Text = "0.0%"
        Me.lbl_LF_15_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(44, 4)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(50, 13)
        Me.Label48.TabIndex = 2
        Me.Label48.Text = "15  Lap"
        '
        'lbl_LR_15_ratio
        '
        Me.lbl_LR_15_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LR_15_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LR_15_ratio.Location = New System.Drawing.Point(0, 40)
        Me.lbl_LR_15_ratio.Name = "lbl_LR_15_ratio"
        Me.lbl_LR_15_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LR_15_ratio.TabIndex = 18
        Me.lbl_LR_15_ratio.Text = "0.0%"
        Me.lbl_LR_15_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_RF_15_ratio
        '
        Me.lbl_RF_15_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RF_15_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RF_15_ratio.Location = New System.Drawing.Point(64, 20)
        Me.lbl_RF_15_ratio.Name = "lbl_RF_15_ratio"
        Me.lbl_RF_15_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RF_15_ratio.TabIndex = 17
        Me.lbl_RF_15_ratio.Text = "0.0%"
        Me.lbl_RF_15_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel35
        '
        Me.Panel35.Controls.Add(Me.lbl_RR_05_delta)
        Me.Panel35.Controls.Add(Me.lbl_LR_05_delta)
        Me.Panel35.Controls.Add(Me.lbl_RF_05_delta)
        Me.Panel35.Controls.Add(Me.lbl_LF_05_delta)
        Me.Panel35.Controls.Add(Me.Label61)
        Me.Panel35.Location = New System.Drawing.Point(332, 579)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(128, 60)
        Me.Panel35.TabIndex = 151
        '
        'lbl_RR_05_delta
        '
        Me.lbl_RR_05_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RR_05_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RR_05_delta.Location = New System.Drawing.Point(64, 40)
        Me.lbl_RR_05_delta.Name = "lbl_RR_05_delta"
        Me.lbl_RR_05_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RR_05_delta.TabIndex = 19
        Me.lbl_RR_05_delta.Text = "0.0%"
        Me.lbl_RR_05_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LR_05_delta
        '
        Me.lbl_LR_05_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LR_05_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LR_05_delta.Location = New System.Drawing.Point(0, 40)
        Me.lbl_LR_05_delta.Name = "lbl_LR_05_delta"
        Me.lbl_LR_05_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LR_05_delta.TabIndex = 18
        Me.lbl_LR_05_delta.Text = "0.0%"
        Me.lbl_LR_05_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_RF_05_delta
        '
        Me.lbl_RF_05_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RF_05_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RF_05_delta.Location = New System.Drawing.Point(64, 20)
        Me.lbl_RF_05_delta.Name = "lbl_RF_05_delta"
        Me.lbl_RF_05_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RF_05_delta.TabIndex = 17
        Me.lbl_RF_05_delta.Text = "0.0%"
        Me.lbl_RF_05_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LF_05_delta
        '
        Me.lbl_LF_05_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LF_05_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LF_05_delta.Location = New System.Drawing.Point(0, 20)
        Me.lbl_LF_05_delta.Name = "lbl_LF_05_delta"
        Me.lbl_LF_05_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LF_05_delta.TabIndex = 16
        Me.lbl_LF_05_delta.Text = "0.0%"
        Me.lbl_LF_05_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(48, 4)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(43, 13)
        Me.Label61.TabIndex = 2
        Me.Label61.Text = "5  Lap"
        '
        'lbl_LF_15_ratio
        '
        Me.lbl_LF_15_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LF_15_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LF_15_ratio.Location = New System.Drawing.Point(0, 20)
        Me.lbl_LF_15_ratio.Name = "lbl_LF_15_ratio"
        Me.lbl_LF_15_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LF_15_ratio.TabIndex = 16
        Me.lbl_LF_15_ratio.Text = "0.0%"
        Me.lbl_LF_15_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel36
        '
        Me.Panel36.Controls.Add(Me.lbl_RR_45_delta)
        Me.Panel36.Controls.Add(Me.lbl_LR_45_delta)
        Me.Panel36.Controls.Add(Me.lbl_RF_45_delta)
        Me.Panel36.Controls.Add(Me.lbl_LF_45_delta)
        Me.Panel36.Controls.Add(Me.Label66)
        Me.Panel36.Location = New System.Drawing.Point(764, 655)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(128, 60)
        Me.Panel36.TabIndex = 150
        '
        'lbl_RR_45_delta
        '
        Me.lbl_RR_45_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RR_45_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RR_45_delta.Location = New System.Drawing.Point(64, 40)
        Me.lbl_RR_45_delta.Name = "lbl_RR_45_delta"
        Me.lbl_RR_45_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RR_45_delta.TabIndex = 15
        Me.lbl_RR_45_delta.Text = "0.0%"
        Me.lbl_RR_45_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LR_45_delta
        '
        Me.lbl_LR_45_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LR_45_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LR_45_delta.Location = New System.Drawing.Point(0, 40)
        Me.lbl_LR_45_delta.Name = "lbl_LR_45_delta"
        Me.lbl_LR_45_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LR_45_delta.TabIndex = 14
        Me.lbl_LR_45_delta.Text = "0.0%"
        Me.lbl_LR_45_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_RF_45_delta
        '
        Me.lbl_RF_45_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RF_45_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RF_45_delta.Location = New System.Drawing.Point(64, 20)
        Me.lbl_RF_45_delta.Name = "lbl_RF_45_delta"
        Me.lbl_RF_45_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RF_45_delta.TabIndex = 13
        Me.lbl_RF_45_delta.Text = "0.0%"
        Me.lbl_RF_45_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LF_45_delta
        '
        Me.lbl_LF_45_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LF_45_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LF_45_delta.Location = New System.Drawing.Point(0, 20)
        Me.lbl_LF_45_delta.Name = "lbl_LF_45_delta"
        Me.lbl_LF_45_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LF_45_delta.TabIndex = 12
        Me.lbl_LF_45_delta.Text = "0.0%"
        Me.lbl_LF_45_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(44, 4)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(50, 13)
        Me.Label66.TabIndex = 2
        Me.Label66.Text = "45  Lap"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(20, 83)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(140, 28)
        Me.Label33.TabIndex = 143
        Me.Label33.Text = "Copy Pressure Build rates to Pressure Build Data tab"
        '
        'lbl_RR_10_ratio
        '
        Me.lbl_RR_10_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RR_10_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RR_10_ratio.Location = New System.Drawing.Point(64, 40)
        Me.lbl_RR_10_ratio.Name = "lbl_RR_10_ratio"
        Me.lbl_RR_10_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RR_10_ratio.TabIndex = 19
        Me.lbl_RR_10_ratio.Text = "0.0%"
        Me.lbl_RR_10_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LR_10_ratio
        '
        Me.lbl_LR_10_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LR_10_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LR_10_ratio.Location = New System.Drawing.Point(0, 40)
        Me.lbl_LR_10_ratio.Name = "lbl_LR_10_ratio"
        Me.lbl_LR_10_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LR_10_ratio.TabIndex = 18
        Me.lbl_LR_10_ratio.Text = "0.0%"
        Me.lbl_LR_10_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_RF_10_ratio
        '
        Me.lbl_RF_10_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RF_10_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RF_10_ratio.Location = New System.Drawing.Point(64, 20)
        Me.lbl_RF_10_ratio.Name = "lbl_RF_10_ratio"
        Me.lbl_RF_10_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RF_10_ratio.TabIndex = 17
        Me.lbl_RF_10_ratio.Text = "0.0%"
        Me.lbl_RF_10_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LF_10_ratio
        '
        Me.lbl_LF_10_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LF_10_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LF_10_ratio.Location = New System.Drawing.Point(0, 20)
        Me.lbl_LF_10_ratio.Name = "lbl_LF_10_ratio"
        Me.lbl_LF_10_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LF_10_ratio.TabIndex = 16
        Me.lbl_LF_10_ratio.Text = "0.0%"
        Me.lbl_LF_10_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(44, 4)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(50, 13)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "10  Lap"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(44, 4)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(50, 13)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "15  Lap"
        '
        'tb_LF_45_inc
        '
        Me.tb_LF_45_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LF_45_inc.Location = New System.Drawing.Point(0, 20)
        Me.tb_LF_45_inc.Name = "tb_LF_45_inc"
        Me.tb_LF_45_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_LF_45_inc.TabIndex = 3
        Me.tb_LF_45_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(96, 751)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(59, 15)
        Me.Label16.TabIndex = 137
        Me.Label16.Text = "Legend:"
        '
        'Panel30
        '
        Me.Panel30.Controls.Add(Me.tb_LF_45_inc)
        Me.Panel30.Controls.Add(Me.tb_RF_45_inc)
        Me.Panel30.Controls.Add(Me.tb_LR_45_inc)
        Me.Panel30.Controls.Add(Me.tb_RR_45_inc)
        Me.Panel30.Controls.Add(Me.Label5)
        Me.Panel30.Location = New System.Drawing.Point(764, 79)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(128, 60)
        Me.Panel30.TabIndex = 111
        '
        'tb_RF_45_inc
        '
        Me.tb_RF_45_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RF_45_inc.Location = New System.Drawing.Point(64, 20)
        Me.tb_RF_45_inc.Name = "tb_RF_45_inc"
        Me.tb_RF_45_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_RF_45_inc.TabIndex = 4
        Me.tb_RF_45_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_LR_45_inc
        '
        Me.tb_LR_45_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LR_45_inc.Location = New System.Drawing.Point(0, 40)
        Me.tb_LR_45_inc.Name = "tb_LR_45_inc"
        Me.tb_LR_45_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_LR_45_inc.TabIndex = 5
        Me.tb_LR_45_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_RR_45_inc
        '
        Me.tb_RR_45_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RR_45_inc.Location = New System.Drawing.Point(64, 40)
        Me.tb_RR_45_inc.Name = "tb_RR_45_inc"
        Me.tb_RR_45_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_RR_45_inc.TabIndex = 6
        Me.tb_RR_45_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(44, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "45  Lap"
        '
        'lbl_RR_05_ratio
        '
        Me.lbl_RR_05_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RR_05_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RR_05_ratio.Location = New System.Drawing.Point(64, 40)
        Me.lbl_RR_05_ratio.Name = "lbl_RR_05_ratio"
        Me.lbl_RR_05_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RR_05_ratio.TabIndex = 19
        Me.lbl_RR_05_ratio.Text = "0.0%"
        Me.lbl_RR_05_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel27
        '
        Me.Panel27.Controls.Add(Me.lbl_RR_10_ratio)
        Me.Panel27.Controls.Add(Me.lbl_LR_10_ratio)
        Me.Panel27.Controls.Add(Me.lbl_RF_10_ratio)
        Me.Panel27.Controls.Add(Me.lbl_LF_10_ratio)
        Me.Panel27.Controls.Add(Me.Label26)
        Me.Panel27.Location = New System.Drawing.Point(476, 195)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(128, 60)
        Me.Panel27.TabIndex = 131
        '
        'Panel28
        '
        Me.Panel28.Controls.Add(Me.lbl_RR_15_ratio)
        Me.Panel28.Controls.Add(Me.lbl_LR_15_ratio)
        Me.Panel28.Controls.Add(Me.lbl_RF_15_ratio)
        Me.Panel28.Controls.Add(Me.lbl_LF_15_ratio)
        Me.Panel28.Controls.Add(Me.Label28)
        Me.Panel28.Location = New System.Drawing.Point(620, 195)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(128, 60)
        Me.Panel28.TabIndex = 132
        '
        'lbl_RR_20_ratio
        '
        Me.lbl_RR_20_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RR_20_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RR_20_ratio.Location = New System.Drawing.Point(64, 40)
        Me.lbl_RR_20_ratio.Name = "lbl_RR_20_ratio"
        Me.lbl_RR_20_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RR_20_ratio.TabIndex = 19
        Me.lbl_RR_20_ratio.Text = "0.0%"
        Me.lbl_RR_20_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LR_20_ratio
        '
        Me.lbl_LR_20_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LR_20_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LR_20_ratio.Location = New System.Drawing.Point(0, 40)
        Me.lbl_LR_20_ratio.Name = "lbl_LR_20_ratio"
        Me.lbl_LR_20_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LR_20_ratio.TabIndex = 18
        Me.lbl_LR_20_ratio.Text = "0.0%"
        Me.lbl_LR_20_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(44, 4)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(50, 13)
        Me.Label29.TabIndex = 2
        Me.Label29.Text = "20  Lap"
        '
        'lbl_LF_20_ratio
        '
        Me.lbl_LF_20_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LF_20_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LF_20_ratio.Location = New System.Drawing.Point(0, 20)
        Me.lbl_LF_20_ratio.Name = "lbl_LF_20_ratio"
        Me.lbl_LF_20_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LF_20_ratio.TabIndex = 16
        Me.lbl_LF_20_ratio.Text = "0.0%"
        Me.lbl_LF_20_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_RF_20_ratio
        '
        Me.lbl_RF_20_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RF_20_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RF_20_ratio.Location = New System.Drawing.Point(64, 20)
        Me.lbl_RF_20_ratio.Name = "lbl_RF_20_ratio"
        Me.lbl_RF_20_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RF_20_ratio.TabIndex = 17
        Me.lbl_RF_20_ratio.Text = "0.0%"
        Me.lbl_RF_20_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel29
        '
        Me.Panel29.Controls.Add(Me.lbl_RR_20_ratio)
        Me.Panel29.Controls.Add(Me.lbl_LR_20_ratio)
        Me.Panel29.Controls.Add(Me.lbl_RF_20_ratio)
        Me.Panel29.Controls.Add(Me.lbl_LF_20_ratio)
        Me.Panel29.Controls.Add(Me.Label29)
        Me.Panel29.Location = New System.Drawing.Point(764, 195)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(128, 60)
        Me.Panel29.TabIndex = 133
        '
        'lbl_RF_30_ratio
        '
        Me.lbl_RF_30_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RF_30_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RF_30_ratio.Location = New System.Drawing.Point(64, 20)
        Me.lbl_RF_30_ratio.Name = "lbl_RF_30_ratio"
        Me.lbl_RF_30_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RF_30_ratio.TabIndex = 17
        Me.lbl_RF_30_ratio.Text = "0.0%"
        Me.lbl_RF_30_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel39
        '
        Me.Panel39.Controls.Add(Me.lbl_RR_30_delta)
        Me.Panel39.Controls.Add(Me.lbl_LR_30_delta)
        Me.Panel39.Controls.Add(Me.lbl_RF_30_delta)
        Me.Panel39.Controls.Add(Me.lbl_LF_30_delta)
        Me.Panel39.Controls.Add(Me.Label81)
        Me.Panel39.Location = New System.Drawing.Point(332, 655)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(128, 60)
        Me.Panel39.TabIndex = 147
        '
        'lbl_RR_30_delta
        '
        Me.lbl_RR_30_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RR_30_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RR_30_delta.Location = New System.Drawing.Point(64, 40)
        Me.lbl_RR_30_delta.Name = "lbl_RR_30_delta"
        Me.lbl_RR_30_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RR_30_delta.TabIndex = 19
        Me.lbl_RR_30_delta.Text = "0.0%"
        Me.lbl_RR_30_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LR_30_delta
        '
        Me.lbl_LR_30_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LR_30_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LR_30_delta.Location = New System.Drawing.Point(0, 40)
        Me.lbl_LR_30_delta.Name = "lbl_LR_30_delta"
        Me.lbl_LR_30_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LR_30_delta.TabIndex = 18
        Me.lbl_LR_30_delta.Text = "0.0%"
        Me.lbl_LR_30_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_RF_30_delta
        '
        Me.lbl_RF_30_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RF_30_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RF_30_delta.Location = New System.Drawing.Point(64, 20)
        Me.lbl_RF_30_delta.Name = "lbl_RF_30_delta"
        Me.lbl_RF_30_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RF_30_delta.TabIndex = 17
        Me.lbl_RF_30_delta.Text = "0.0%"
        Me.lbl_RF_30_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LF_30_delta
        '
        Me.lbl_LF_30_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LF_30_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LF_30_delta.Location = New System.Drawing.Point(0, 20)
        Me.lbl_LF_30_delta.Name = "lbl_LF_30_delta"
        Me.lbl_LF_30_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LF_30_delta.TabIndex = 16
        Me.lbl_LF_30_delta.Text = "0.0%"
        Me.lbl_LF_30_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.Location = New System.Drawing.Point(44, 4)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(50, 13)
        Me.Label81.TabIndex = 2
        Me.Label81.Text = "30  Lap"
        '
        'lbl_LF_30_ratio
        '
        Me.lbl_LF_30_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LF_30_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LF_30_ratio.Location = New System.Drawing.Point(0, 20)
        Me.lbl_LF_30_ratio.Name = "lbl_LF_30_ratio"
        Me.lbl_LF_30_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LF_30_ratio.TabIndex = 16
        Me.lbl_LF_30_ratio.Text = "0.0%"
        Me.lbl_LF_30_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LR_35_ratio
        '
        Me.lbl_LR_35_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LR_35_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LR_35_ratio.Location = New System.Drawing.Point(0, 40)
        Me.lbl_LR_35_ratio.Name = "lbl_LR_35_ratio"
        Me.lbl_LR_35_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LR_35_ratio.TabIndex = 18
        Me.lbl_LR_35_ratio.Text = "0.0%"
        Me.lbl_LR_35_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_RF_35_ratio
        '
        Me.lbl_RF_35_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RF_35_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RF_35_ratio.Location = New System.Drawing.Point(64, 20)
        Me.lbl_RF_35_ratio.Name = "lbl_RF_35_ratio"
        Me.lbl_RF_35_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RF_35_ratio.TabIndex = 17
        Me.lbl_RF_35_ratio.Text = "0.0%"
        Me.lbl_RF_35_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LF_35_ratio
        '
        Me.lbl_LF_35_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LF_35_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LF_35_ratio.Location = New System.Drawing.Point(0, 20)
        Me.lbl_LF_35_ratio.Name = "lbl_LF_35_ratio"
        Me.lbl_LF_35_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LF_35_ratio.TabIndex = 16
        Me.lbl_LF_35_ratio.Text = "0.0%"
        Me.lbl_LF_35_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(44, 4)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(50, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "35  Lap"
        '
        'lbl_RR_30_ratio
        '
        Me.lbl_RR_30_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RR_30_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RR_30_ratio.Location = New System.Drawing.Point(64, 40)
        Me.lbl_RR_30_ratio.Name = "lbl_RR_30_ratio"
        Me.lbl_RR_30_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RR_30_ratio.TabIndex = 19
        Me.lbl_RR_30_ratio.Text = "0.0%"
        Me.lbl_RR_30_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel38
        '
        Me.Panel38.Controls.Add(Me.lbl_RR_35_delta)
        Me.Panel38.Controls.Add(Me.lbl_LR_35_delta)
        Me.Panel38.Controls.Add(Me.lbl_RF_35_delta)
        Me.Panel38.Controls.Add(Me.lbl_LF_35_delta)
        Me.Panel38.Controls.Add(Me.Label76)
        Me.Panel38.Location = New System.Drawing.Point(476, 655)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(128, 60)
        Me.Panel38.TabIndex = 148
        '
        'lbl_RR_35_delta
        '
        Me.lbl_RR_35_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RR_35_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RR_35_delta.Location = New System.Drawing.Point(64, 40)
        Me.lbl_RR_35_delta.Name = "lbl_RR_35_delta"
        Me.lbl_RR_35_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RR_35_delta.TabIndex = 19
        Me.lbl_RR_35_delta.Text = "0.0%"
        Me.lbl_RR_35_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LR_35_delta
        '
        Me.lbl_LR_35_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LR_35_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LR_35_delta.Location = New System.Drawing.Point(0, 40)
        Me.lbl_LR_35_delta.Name = "lbl_LR_35_delta"
        Me.lbl_LR_35_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LR_35_delta.TabIndex = 18
        Me.lbl_LR_35_delta.Text = "0.0%"
        Me.lbl_LR_35_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_RF_35_delta
        '
        Me.lbl_RF_35_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RF_35_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RF_35_delta.Location = New System.Drawing.Point(64, 20)
        Me.lbl_RF_35_delta.Name = "lbl_RF_35_delta"
        Me.lbl_RF_35_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RF_35_delta.TabIndex = 17
        Me.lbl_RF_35_delta.Text = "0.0%"
        Me.lbl_RF_35_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LF_35_delta
        '
        Me.lbl_LF_35_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LF_35_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LF_35_delta.Location = New System.Drawing.Point(0, 20)
        Me.lbl_LF_35_delta.Name = "lbl_LF_35_delta"
        Me.lbl_LF_35_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LF_35_delta.TabIndex = 16
        Me.lbl_LF_35_delta.Text = "0.0%"
        Me.lbl_LF_35_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(44, 4)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(50, 13)
        Me.Label76.TabIndex = 2
        Me.Label76.Text = "35  Lap"
        '
        'lbl_LR_30_ratio
        '
        Me.lbl_LR_30_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LR_30_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LR_30_ratio.Location = New System.Drawing.Point(0, 40)
        Me.lbl_LR_30_ratio.Name = "lbl_LR_30_ratio"
        Me.lbl_LR_30_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LR_30_ratio.TabIndex = 18
        Me.lbl_LR_30_ratio.Text = "0.0%"
        Me.lbl_LR_30_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel40
        '
        Me.Panel40.Controls.Add(Me.lbl_RR_25_delta)
        Me.Panel40.Controls.Add(Me.lbl_LR_25_delta)
        Me.Panel40.Controls.Add(Me.lbl_RF_25_delta)
        Me.Panel40.Controls.Add(Me.lbl_LF_25_delta)
        Me.Panel40.Controls.Add(Me.Label86)
        Me.Panel40.Location = New System.Drawing.Point(188, 655)
        Me.Panel40.Name = "Panel40"
        Me.Panel40.Size = New System.Drawing.Size(128, 60)
        Me.Panel40.TabIndex = 146
        '
        'lbl_RR_25_delta
        '
        Me.lbl_RR_25_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RR_25_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RR_25_delta.Location = New System.Drawing.Point(64, 40)
        Me.lbl_RR_25_delta.Name = "lbl_RR_25_delta"
        Me.lbl_RR_25_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RR_25_delta.TabIndex = 19
        Me.lbl_RR_25_delta.Text = "0.0%"
        Me.lbl_RR_25_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LR_25_delta
        '
        Me.lbl_LR_25_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LR_25_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LR_25_delta.Location = New System.Drawing.Point(0, 40)
        Me.lbl_LR_25_delta.Name = "lbl_LR_25_delta"
        Me.lbl_LR_25_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LR_25_delta.TabIndex = 18
        Me.lbl_LR_25_delta.Text = "0.0%"
        Me.lbl_LR_25_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_RF_25_delta
        '
        Me.lbl_RF_25_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RF_25_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RF_25_delta.Location = New System.Drawing.Point(64, 20)
        Me.lbl_RF_25_delta.Name = "lbl_RF_25_delta"
        Me.lbl_RF_25_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RF_25_delta.TabIndex = 17
        Me.lbl_RF_25_delta.Text = "0.0%"
        Me.lbl_RF_25_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LF_25_delta
        '
        Me.lbl_LF_25_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LF_25_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LF_25_delta.Location = New System.Drawing.Point(0, 20)
        Me.lbl_LF_25_delta.Name = "lbl_LF_25_delta"
        Me.lbl_LF_25_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LF_25_delta.TabIndex = 16
        Me.lbl_LF_25_delta.Text = "0.0%"
        Me.lbl_LF_25_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.Location = New System.Drawing.Point(44, 4)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(50, 13)
        Me.Label86.TabIndex = 2
        Me.Label86.Text = "25  Lap"
        '
        'lbl_RR_25_ratio
        '
        Me.lbl_RR_25_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RR_25_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RR_25_ratio.Location = New System.Drawing.Point(64, 40)
        Me.lbl_RR_25_ratio.Name = "lbl_RR_25_ratio"
        Me.lbl_RR_25_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RR_25_ratio.TabIndex = 19
        Me.lbl_RR_25_ratio.Text = "0.0%"
        Me.lbl_RR_25_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel37
        '
        Me.Panel37.Controls.Add(Me.lbl_RR_40_delta)
        Me.Panel37.Controls.Add(Me.lbl_LR_40_delta)
        Me.Panel37.Controls.Add(Me.lbl_RF_40_delta)
        Me.Panel37.Controls.Add(Me.lbl_LF_40_delta)
        Me.Panel37.Controls.Add(Me.Label71)
        Me.Panel37.Location = New System.Drawing.Point(620, 655)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(128, 60)
        Me.Panel37.TabIndex = 149
        '
        'lbl_RR_40_delta
        '
        Me.lbl_RR_40_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RR_40_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RR_40_delta.Location = New System.Drawing.Point(64, 40)
        Me.lbl_RR_40_delta.Name = "lbl_RR_40_delta"
        Me.lbl_RR_40_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RR_40_delta.TabIndex = 19
        Me.lbl_RR_40_delta.Text = "0.0%"
        Me.lbl_RR_40_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LR_40_delta
        '
        Me.lbl_LR_40_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LR_40_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LR_40_delta.Location = New System.Drawing.Point(0, 40)
        Me.lbl_LR_40_delta.Name = "lbl_LR_40_delta"
        Me.lbl_LR_40_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LR_40_delta.TabIndex = 18
        Me.lbl_LR_40_delta.Text = "0.0%"
        Me.lbl_LR_40_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_RF_40_delta
        '
        Me.lbl_RF_40_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RF_40_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RF_40_delta.Location = New System.Drawing.Point(64, 20)
        Me.lbl_RF_40_delta.Name = "lbl_RF_40_delta"
        Me.lbl_RF_40_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RF_40_delta.TabIndex = 17
        Me.lbl_RF_40_delta.Text = "0.0%"
        Me.lbl_RF_40_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LF_40_delta
        '
        Me.lbl_LF_40_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LF_40_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LF_40_delta.Location = New System.Drawing.Point(0, 20)
        Me.lbl_LF_40_delta.Name = "lbl_LF_40_delta"
        Me.lbl_LF_40_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LF_40_delta.TabIndex = 16
        Me.lbl_LF_40_delta.Text = "0.0%"
        Me.lbl_LF_40_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(44, 4)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(50, 13)
        Me.Label71.TabIndex = 2
        Me.Label71.Text = "40  Lap"
        '
        'Panel41
        '
        Me.Panel41.Controls.Add(Me.lbl_RR_00_delta)
        Me.Panel41.Controls.Add(Me.lbl_LR_00_delta)
        Me.Panel41.Controls.Add(Me.lbl_RF_00_delta)
        Me.Panel41.Controls.Add(Me.lbl_LF_00_delta)
        Me.Panel41.Controls.Add(Me.Label91)
        Me.Panel41.Location = New System.Drawing.Point(188, 579)
        Me.Panel41.Name = "Panel41"
        Me.Panel41.Size = New System.Drawing.Size(128, 60)
        Me.Panel41.TabIndex = 145
        '
        'lbl_RR_00_delta
        '
        Me.lbl_RR_00_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RR_00_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RR_00_delta.Location = New System.Drawing.Point(64, 40)
        Me.lbl_RR_00_delta.Name = "lbl_RR_00_delta"
        Me.lbl_RR_00_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RR_00_delta.TabIndex = 50
        Me.lbl_RR_00_delta.Text = "0.0%"
        Me.lbl_RR_00_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LR_00_delta
        '
        Me.lbl_LR_00_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LR_00_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LR_00_delta.Location = New System.Drawing.Point(0, 40)
        Me.lbl_LR_00_delta.Name = "lbl_LR_00_delta"
        Me.lbl_LR_00_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LR_00_delta.TabIndex = 49
        Me.lbl_LR_00_delta.Text = "0.0%"
        Me.lbl_LR_00_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_RF_00_delta
        '
        Me.lbl_RF_00_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RF_00_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RF_00_delta.Location = New System.Drawing.Point(64, 20)
        Me.lbl_RF_00_delta.Name = "lbl_RF_00_delta"
        Me.lbl_RF_00_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RF_00_delta.TabIndex = 48
        Me.lbl_RF_00_delta.Text = "0.0%"
        Me.lbl_RF_00_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LF_00_delta
        '
        Me.lbl_LF_00_delta.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LF_00_delta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LF_00_delta.Location = New System.Drawing.Point(0, 20)
        Me.lbl_LF_00_delta.Name = "lbl_LF_00_delta"
        Me.lbl_LF_00_delta.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LF_00_delta.TabIndex = 47
        Me.lbl_LF_00_delta.Text = "0.0%"
        Me.lbl_LF_00_delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(46, 4)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(43, 13)
        Me.Label91.TabIndex = 42
        Me.Label91.Text = "0  Lap"
        '
        'lbl_RR_35_ratio
        '
        Me.lbl_RR_35_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RR_35_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RR_35_ratio.Location = New System.Drawing.Point(64, 40)
        Me.lbl_RR_35_ratio.Name = "lbl_RR_35_ratio"
        Me.lbl_RR_35_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RR_35_ratio.TabIndex = 19
        Me.lbl_RR_35_ratio.Text = "0.0%"
        Me.lbl_RR_35_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(44, 4)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(50, 13)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "30  Lap"
        '
        'Panel31
        '
        Me.Panel31.Controls.Add(Me.tb_RR_00_press)
        Me.Panel31.Controls.Add(Me.tb_LR_00_press)
        Me.Panel31.Controls.Add(Me.tb_RF_00_press)
        Me.Panel31.Controls.Add(Me.tb_LF_00_press)
        Me.Panel31.Controls.Add(Me.Label6)
        Me.Panel31.Location = New System.Drawing.Point(16, 231)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(128, 60)
        Me.Panel31.TabIndex = 122
        '
        'tb_RR_00_press
        '
        Me.tb_RR_00_press.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RR_00_press.Location = New System.Drawing.Point(64, 40)
        Me.tb_RR_00_press.Name = "tb_RR_00_press"
        Me.tb_RR_00_press.Size = New System.Drawing.Size(64, 20)
        Me.tb_RR_00_press.TabIndex = 55
        Me.tb_RR_00_press.Text = "RR press"
        Me.tb_RR_00_press.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_LR_00_press
        '
        Me.tb_LR_00_press.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LR_00_press.Location = New System.Drawing.Point(0, 40)
        Me.tb_LR_00_press.Name = "tb_LR_00_press"
        Me.tb_LR_00_press.Size = New System.Drawing.Size(64, 20)
        Me.tb_LR_00_press.TabIndex = 54
        Me.tb_LR_00_press.Text = "LR press"
        Me.tb_LR_00_press.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_RF_00_press
        '
        Me.tb_RF_00_press.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RF_00_press.Location = New System.Drawing.Point(64, 20)
        Me.tb_RF_00_press.Name = "tb_RF_00_press"
        Me.tb_RF_00_press.Size = New System.Drawing.Size(64, 20)
        Me.tb_RF_00_press.TabIndex = 53
        Me.tb_RF_00_press.Text = "RF press"
        Me.tb_RF_00_press.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_LF_00_press
        '
        Me.tb_LF_00_press.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LF_00_press.Location = New System.Drawing.Point(0, 20)
        Me.tb_LF_00_press.Name = "tb_LF_00_press"
        Me.tb_LF_00_press.Size = New System.Drawing.Size(64, 20)
        Me.tb_LF_00_press.TabIndex = 52
        Me.tb_LF_00_press.Text = "LF press"
        Me.tb_LF_00_press.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(20, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 13)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "Cold  Pressures"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(48, 4)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(43, 13)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "5  Lap"
        '
        'lbl_RR_40_ratio
        '
        Me.lbl_RR_40_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RR_40_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RR_40_ratio.Location = New System.Drawing.Point(64, 40)
        Me.lbl_RR_40_ratio.Name = "lbl_RR_40_ratio"
        Me.lbl_RR_40_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RR_40_ratio.TabIndex = 19
        Me.lbl_RR_40_ratio.Text = "0.0%"
        Me.lbl_RR_40_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LF_05_ratio
        '
        Me.lbl_LF_05_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LF_05_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LF_05_ratio.Location = New System.Drawing.Point(0, 20)
        Me.lbl_LF_05_ratio.Name = "lbl_LF_05_ratio"
        Me.lbl_LF_05_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LF_05_ratio.TabIndex = 16
        Me.lbl_LF_05_ratio.Text = "0.0%"
        Me.lbl_LF_05_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LR_45_ratio
        '
        Me.lbl_LR_45_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LR_45_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LR_45_ratio.Location = New System.Drawing.Point(0, 40)
        Me.lbl_LR_45_ratio.Name = "lbl_LR_45_ratio"
        Me.lbl_LR_45_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LR_45_ratio.TabIndex = 14
        Me.lbl_LR_45_ratio.Text = "0.0%"
        Me.lbl_LR_45_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_RF_05_ratio
        '
        Me.lbl_RF_05_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RF_05_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RF_05_ratio.Location = New System.Drawing.Point(64, 20)
        Me.lbl_RF_05_ratio.Name = "lbl_RF_05_ratio"
        Me.lbl_RF_05_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RF_05_ratio.TabIndex = 17
        Me.lbl_RF_05_ratio.Text = "0.0%"
        Me.lbl_RF_05_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.lbl_RR_30_ratio)
        Me.Panel22.Controls.Add(Me.lbl_LR_30_ratio)
        Me.Panel22.Controls.Add(Me.lbl_RF_30_ratio)
        Me.Panel22.Controls.Add(Me.lbl_LF_30_ratio)
        Me.Panel22.Controls.Add(Me.Label18)
        Me.Panel22.Location = New System.Drawing.Point(332, 271)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(128, 60)
        Me.Panel22.TabIndex = 126
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(188, 171)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(704, 20)
        Me.Label3.TabIndex = 125
        Me.Label3.Text = "Inflation  Pressure Study - Scenario 1"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbl_RR_45_ratio
        '
        Me.lbl_RR_45_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RR_45_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RR_45_ratio.Location = New System.Drawing.Point(64, 40)
        Me.lbl_RR_45_ratio.Name = "lbl_RR_45_ratio"
        Me.lbl_RR_45_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RR_45_ratio.TabIndex = 15
        Me.lbl_RR_45_ratio.Text = "0.0%"
        Me.lbl_RR_45_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel23
        '
        Me.Panel23.Controls.Add(Me.lbl_RR_35_ratio)
        Me.Panel23.Controls.Add(Me.lbl_LR_35_ratio)
        Me.Panel23.Controls.Add(Me.lbl_RF_35_ratio)
        Me.Panel23.Controls.Add(Me.lbl_LF_35_ratio)
        Me.Panel23.Controls.Add(Me.Label20)
        Me.Panel23.Location = New System.Drawing.Point(476, 271)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(128, 60)
        Me.Panel23.TabIndex = 127
        '
        'lbl_LR_40_ratio
        '
        Me.lbl_LR_40_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LR_40_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LR_40_ratio.Location = New System.Drawing.Point(0, 40)
        Me.lbl_LR_40_ratio.Name = "lbl_LR_40_ratio"
        Me.lbl_LR_40_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LR_40_ratio.TabIndex = 18
        Me.lbl_LR_40_ratio.Text = "0.0%"
        Me.lbl_LR_40_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel25
        '
        Me.Panel25.Controls.Add(Me.lbl_RR_45_ratio)
        Me.Panel25.Controls.Add(Me.lbl_LR_45_ratio)
        Me.Panel25.Controls.Add(Me.lbl_RF_45_ratio)
        Me.Panel25.Controls.Add(Me.lbl_LF_45_ratio)
        Me.Panel25.Controls.Add(Me.Label23)
        Me.Panel25.Location = New System.Drawing.Point(764, 271)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(128, 60)
        Me.Panel25.TabIndex = 129
        '
        'lbl_RF_45_ratio
        '
        Me.lbl_RF_45_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RF_45_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RF_45_ratio.Location = New System.Drawing.Point(64, 20)
        Me.lbl_RF_45_ratio.Name = "lbl_RF_45_ratio"
        Me.lbl_RF_45_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RF_45_ratio.TabIndex = 13
        Me.lbl_RF_45_ratio.Text = "0.0%"
        Me.lbl_RF_45_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LF_45_ratio
        '
        Me.lbl_LF_45_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LF_45_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LF_45_ratio.Location = New System.Drawing.Point(0, 20)
        Me.lbl_LF_45_ratio.Name = "lbl_LF_45_ratio"
        Me.lbl_LF_45_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LF_45_ratio.TabIndex = 12
        Me.lbl_LF_45_ratio.Text = "0.0%"
        Me.lbl_LF_45_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(44, 4)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(50, 13)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "45  Lap"
        '
        'Panel24
        '
        Me.Panel24.Controls.Add(Me.lbl_RR_40_ratio)
        Me.Panel24.Controls.Add(Me.lbl_LR_40_ratio)
        Me.Panel24.Controls.Add(Me.lbl_RF_40_ratio)
        Me.Panel24.Controls.Add(Me.lbl_LF_40_ratio)
        Me.Panel24.Controls.Add(Me.Label21)
        Me.Panel24.Location = New System.Drawing.Point(620, 271)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(128, 60)
        Me.Panel24.TabIndex = 128
        '
        'lbl_RF_40_ratio
        '
        Me.lbl_RF_40_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RF_40_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RF_40_ratio.Location = New System.Drawing.Point(64, 20)
        Me.lbl_RF_40_ratio.Name = "lbl_RF_40_ratio"
        Me.lbl_RF_40_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RF_40_ratio.TabIndex = 17
        Me.lbl_RF_40_ratio.Text = "0.0%"
        Me.lbl_RF_40_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LF_40_ratio
        '
        Me.lbl_LF_40_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LF_40_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LF_40_ratio.Location = New System.Drawing.Point(0, 20)
        Me.lbl_LF_40_ratio.Name = "lbl_LF_40_ratio"
        Me.lbl_LF_40_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LF_40_ratio.TabIndex = 16
        Me.lbl_LF_40_ratio.Text = "0.0%"
        Me.lbl_LF_40_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(44, 4)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(50, 13)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "40  Lap"
        '
        'Panel26
        '
        Me.Panel26.Controls.Add(Me.lbl_RR_05_ratio)
        Me.Panel26.Controls.Add(Me.lbl_LR_05_ratio)
        Me.Panel26.Controls.Add(Me.lbl_RF_05_ratio)
        Me.Panel26.Controls.Add(Me.lbl_LF_05_ratio)
        Me.Panel26.Controls.Add(Me.Label24)
        Me.Panel26.Location = New System.Drawing.Point(332, 195)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(128, 60)
        Me.Panel26.TabIndex = 130
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.lbl_RR_25_ratio)
        Me.Panel21.Controls.Add(Me.lbl_LR_25_ratio)
        Me.Panel21.Controls.Add(Me.lbl_RF_25_ratio)
        Me.Panel21.Controls.Add(Me.lbl_LF_25_ratio)
        Me.Panel21.Controls.Add(Me.Label9)
        Me.Panel21.Location = New System.Drawing.Point(188, 271)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(128, 60)
        Me.Panel21.TabIndex = 124
        '
        'lbl_LR_25_ratio
        '
        Me.lbl_LR_25_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LR_25_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LR_25_ratio.Location = New System.Drawing.Point(0, 40)
        Me.lbl_LR_25_ratio.Name = "lbl_LR_25_ratio"
        Me.lbl_LR_25_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LR_25_ratio.TabIndex = 18
        Me.lbl_LR_25_ratio.Text = "0.0%"
        Me.lbl_LR_25_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_RF_25_ratio
        '
        Me.lbl_RF_25_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RF_25_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RF_25_ratio.Location = New System.Drawing.Point(64, 20)
        Me.lbl_RF_25_ratio.Name = "lbl_RF_25_ratio"
        Me.lbl_RF_25_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RF_25_ratio.TabIndex = 17
        Me.lbl_RF_25_ratio.Text = "0.0%"
        Me.lbl_RF_25_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LF_25_ratio
        '
        Me.lbl_LF_25_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LF_25_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LF_25_ratio.Location = New System.Drawing.Point(0, 20)
        Me.lbl_LF_25_ratio.Name = "lbl_LF_25_ratio"
        Me.lbl_LF_25_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LF_25_ratio.TabIndex = 16
        Me.lbl_LF_25_ratio.Text = "0.0%"
        Me.lbl_LF_25_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(44, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "25  Lap"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(181, 36)
        Me.Label1.TabIndex = 102
        Me.Label1.Text = "Inflation  Pressure  Build  Rates  (User Inputs)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(46, 4)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 13)
        Me.Label14.TabIndex = 42
        Me.Label14.Text = "0  Lap"
        '
        'cbox_Include_Scenario2
        '
        Me.cbox_Include_Scenario2.Checked = True
        Me.cbox_Include_Scenario2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbox_Include_Scenario2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbox_Include_Scenario2.Location = New System.Drawing.Point(20, 491)
        Me.cbox_Include_Scenario2.Name = "cbox_Include_Scenario2"
        Me.cbox_Include_Scenario2.Size = New System.Drawing.Size(162, 24)
        Me.cbox_Include_Scenario2.TabIndex = 139
        Me.cbox_Include_Scenario2.Text = "Include in Graph"
        Me.TT.SetToolTip(Me.cbox_Include_Scenario2, "Checked to include Scenario 2 in graph")
        '
        'tb_RF_30_inc
        '
        Me.tb_RF_30_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RF_30_inc.Location = New System.Drawing.Point(64, 20)
        Me.tb_RF_30_inc.Name = "tb_RF_30_inc"
        Me.tb_RF_30_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_RF_30_inc.TabIndex = 4
        Me.tb_RF_30_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbox_Include_Scenario1
        '
        Me.cbox_Include_Scenario1.Checked = True
        Me.cbox_Include_Scenario1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbox_Include_Scenario1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbox_Include_Scenario1.Location = New System.Drawing.Point(16, 299)
        Me.cbox_Include_Scenario1.Name = "cbox_Include_Scenario1"
        Me.cbox_Include_Scenario1.Size = New System.Drawing.Size(166, 24)
        Me.cbox_Include_Scenario1.TabIndex = 138
        Me.cbox_Include_Scenario1.Text = "Include in Graph"
        Me.TT.SetToolTip(Me.cbox_Include_Scenario1, "Checked to include Scenario 1 in graph")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Pink
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(504, 751)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(140, 15)
        Me.Label7.TabIndex = 136
        Me.Label7.Text = "Outside pressure range"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TT.SetToolTip(Me.Label7, "Usage extrapolated outside tire pressures")
        '
        'tb_LF_30_inc
        '
        Me.tb_LF_30_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LF_30_inc.Location = New System.Drawing.Point(0, 20)
        Me.tb_LF_30_inc.Name = "tb_LF_30_inc"
        Me.tb_LF_30_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_LF_30_inc.TabIndex = 3
        Me.tb_LF_30_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.LightGray
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(384, 751)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 15)
        Me.Label4.TabIndex = 135
        Me.Label4.Text = "% Lateral Usage"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TT.SetToolTip(Me.Label4, "Usages is % FLateral / MaxLat.  Hold mouse over usage to see pressure")
        '
        'tb_LR_30_inc
        '
        Me.tb_LR_30_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LR_30_inc.Location = New System.Drawing.Point(0, 40)
        Me.tb_LR_30_inc.Name = "tb_LR_30_inc"
        Me.tb_LR_30_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_LR_30_inc.TabIndex = 5
        Me.tb_LR_30_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_RF_25_inc
        '
        Me.tb_RF_25_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RF_25_inc.Location = New System.Drawing.Point(64, 20)
        Me.tb_RF_25_inc.Name = "tb_RF_25_inc"
        Me.tb_RF_25_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_RF_25_inc.TabIndex = 4
        Me.tb_RF_25_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_LF_25_inc
        '
        Me.tb_LF_25_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LF_25_inc.Location = New System.Drawing.Point(0, 20)
        Me.tb_LF_25_inc.Name = "tb_LF_25_inc"
        Me.tb_LF_25_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_LF_25_inc.TabIndex = 3
        Me.tb_LF_25_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Red
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(288, 751)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(64, 15)
        Me.Label30.TabIndex = 140
        Me.Label30.Text = "Bad Input"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TT.SetToolTip(Me.Label30, "Bad character in input")
        '
        'tb_RR_30_inc
        '
        Me.tb_RR_30_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RR_30_inc.Location = New System.Drawing.Point(64, 40)
        Me.tb_RR_30_inc.Name = "tb_RR_30_inc"
        Me.tb_RR_30_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_RR_30_inc.TabIndex = 6
        Me.tb_RR_30_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_LF_00_ratio
        '
        Me.lbl_LF_00_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LF_00_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LF_00_ratio.Location = New System.Drawing.Point(0, 20)
        Me.lbl_LF_00_ratio.Name = "lbl_LF_00_ratio"
        Me.lbl_LF_00_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LF_00_ratio.TabIndex = 47
        Me.lbl_LF_00_ratio.Text = "0.0%"
        Me.lbl_LF_00_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tb_LF_35_inc
        '
        Me.tb_LF_35_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LF_35_inc.Location = New System.Drawing.Point(0, 20)
        Me.tb_LF_35_inc.Name = "tb_LF_35_inc"
        Me.tb_LF_35_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_LF_35_inc.TabIndex = 3
        Me.tb_LF_35_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.White
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(188, 751)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(75, 15)
        Me.Label32.TabIndex = 141
        Me.Label32.Text = "White Input"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TT.SetToolTip(Me.Label32, "Bad character in input")
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(44, 4)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(50, 13)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "30  Lap"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.lb2_RR_40_ratio)
        Me.Panel9.Controls.Add(Me.lb2_LR_40_ratio)
        Me.Panel9.Controls.Add(Me.lb2_RF_40_ratio)
        Me.Panel9.Controls.Add(Me.lb2_LF_40_ratio)
        Me.Panel9.Controls.Add(Me.Label12)
        Me.Panel9.Location = New System.Drawing.Point(620, 463)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(128, 60)
        Me.Panel9.TabIndex = 119
        '
        'lb2_RR_40_ratio
        '
        Me.lb2_RR_40_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_RR_40_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_RR_40_ratio.Location = New System.Drawing.Point(64, 40)
        Me.lb2_RR_40_ratio.Name = "lb2_RR_40_ratio"
        Me.lb2_RR_40_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_RR_40_ratio.TabIndex = 15
        Me.lb2_RR_40_ratio.Text = "0.0%"
        Me.lb2_RR_40_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_LR_40_ratio
        '
        Me.lb2_LR_40_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_LR_40_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_LR_40_ratio.Location = New System.Drawing.Point(0, 40)
        Me.lb2_LR_40_ratio.Name = "lb2_LR_40_ratio"
        Me.lb2_LR_40_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_LR_40_ratio.TabIndex = 14
        Me.lb2_LR_40_ratio.Text = "0.0%"
        Me.lb2_LR_40_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_RF_40_ratio
        '
        Me.lb2_RF_40_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_RF_40_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_RF_40_ratio.Location = New System.Drawing.Point(64, 20)
        Me.lb2_RF_40_ratio.Name = "lb2_RF_40_ratio"
        Me.lb2_RF_40_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_RF_40_ratio.TabIndex = 13
        Me.lb2_RF_40_ratio.Text = "0.0%"
        Me.lb2_RF_40_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_LF_40_ratio
        '
        Me.lb2_LF_40_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_LF_40_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_LF_40_ratio.Location = New System.Drawing.Point(0, 20)
        Me.lb2_LF_40_ratio.Name = "lb2_LF_40_ratio"
        Me.lb2_LF_40_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_LF_40_ratio.TabIndex = 12
        Me.lb2_LF_40_ratio.Text = "0.0%"
        Me.lb2_LF_40_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(44, 4)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "40  Lap"
        '
        'tb_LR_25_inc
        '
        Me.tb_LR_25_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LR_25_inc.Location = New System.Drawing.Point(0, 40)
        Me.tb_LR_25_inc.Name = "tb_LR_25_inc"
        Me.tb_LR_25_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_LR_25_inc.TabIndex = 5
        Me.tb_LR_25_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.lb2_RR_35_ratio)
        Me.Panel10.Controls.Add(Me.lb2_LR_35_ratio)
        Me.Panel10.Controls.Add(Me.lb2_RF_35_ratio)
        Me.Panel10.Controls.Add(Me.lb2_LF_35_ratio)
        Me.Panel10.Controls.Add(Me.Label19)
        Me.Panel10.Location = New System.Drawing.Point(476, 463)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(128, 60)
        Me.Panel10.TabIndex = 118
        '
        'lb2_RR_35_ratio
        '
        Me.lb2_RR_35_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_RR_35_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_RR_35_ratio.Location = New System.Drawing.Point(64, 40)
        Me.lb2_RR_35_ratio.Name = "lb2_RR_35_ratio"
        Me.lb2_RR_35_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_RR_35_ratio.TabIndex = 15
        Me.lb2_RR_35_ratio.Text = "0.0%"
        Me.lb2_RR_35_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_LR_35_ratio
        '
        Me.lb2_LR_35_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_LR_35_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_LR_35_ratio.Location = New System.Drawing.Point(0, 40)
        Me.lb2_LR_35_ratio.Name = "lb2_LR_35_ratio"
        Me.lb2_LR_35_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_LR_35_ratio.TabIndex = 14
        Me.lb2_LR_35_ratio.Text = "0.0%"
        Me.lb2_LR_35_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_RF_35_ratio
        '
        Me.lb2_RF_35_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_RF_35_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_RF_35_ratio.Location = New System.Drawing.Point(64, 20)
        Me.lb2_RF_35_ratio.Name = "lb2_RF_35_ratio"
        Me.lb2_RF_35_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_RF_35_ratio.TabIndex = 13
        Me.lb2_RF_35_ratio.Text = "0.0%"
        Me.lb2_RF_35_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_LF_35_ratio
        '
        Me.lb2_LF_35_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_LF_35_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_LF_35_ratio.Location = New System.Drawing.Point(0, 20)
        Me.lb2_LF_35_ratio.Name = "lb2_LF_35_ratio"
        Me.lb2_LF_35_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_LF_35_ratio.TabIndex = 12
        Me.lb2_LF_35_ratio.Text = "0.0%"
        Me.lb2_LF_35_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(44, 4)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(50, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "35  Lap"
        '
        'tb_RR_25_inc
        '
        Me.tb_RR_25_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RR_25_inc.Location = New System.Drawing.Point(64, 40)
        Me.tb_RR_25_inc.Name = "tb_RR_25_inc"
        Me.tb_RR_25_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_RR_25_inc.TabIndex = 6
        Me.tb_RR_25_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(44, 4)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(50, 13)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "25  Lap"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.tb_LF_30_inc)
        Me.Panel7.Controls.Add(Me.tb_RF_30_inc)
        Me.Panel7.Controls.Add(Me.tb_LR_30_inc)
        Me.Panel7.Controls.Add(Me.tb_RR_30_inc)
        Me.Panel7.Controls.Add(Me.Label22)
        Me.Panel7.Location = New System.Drawing.Point(332, 79)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(128, 60)
        Me.Panel7.TabIndex = 108
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.tb_LF_25_inc)
        Me.Panel8.Controls.Add(Me.tb_RF_25_inc)
        Me.Panel8.Controls.Add(Me.tb_LR_25_inc)
        Me.Panel8.Controls.Add(Me.tb_RR_25_inc)
        Me.Panel8.Controls.Add(Me.Label27)
        Me.Panel8.Location = New System.Drawing.Point(188, 79)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(128, 60)
        Me.Panel8.TabIndex = 107
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.tb_LF_35_inc)
        Me.Panel6.Controls.Add(Me.tb_RF_35_inc)
        Me.Panel6.Controls.Add(Me.tb_LR_35_inc)
        Me.Panel6.Controls.Add(Me.tb_RR_35_inc)
        Me.Panel6.Controls.Add(Me.Label17)
        Me.Panel6.Location = New System.Drawing.Point(476, 79)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(128, 60)
        Me.Panel6.TabIndex = 109
        '
        'tb_RF_35_inc
        '
        Me.tb_RF_35_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RF_35_inc.Location = New System.Drawing.Point(64, 20)
        Me.tb_RF_35_inc.Name = "tb_RF_35_inc"
        Me.tb_RF_35_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_RF_35_inc.TabIndex = 4
        Me.tb_RF_35_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_LR_35_inc
        '
        Me.tb_LR_35_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LR_35_inc.Location = New System.Drawing.Point(0, 40)
        Me.tb_LR_35_inc.Name = "tb_LR_35_inc"
        Me.tb_LR_35_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_LR_35_inc.TabIndex = 5
        Me.tb_LR_35_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_RR_35_inc
        '
        Me.tb_RR_35_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RR_35_inc.Location = New System.Drawing.Point(64, 40)
        Me.tb_RR_35_inc.Name = "tb_RR_35_inc"
        Me.tb_RR_35_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_RR_35_inc.TabIndex = 6
        Me.tb_RR_35_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(44, 4)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(50, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "35  Lap"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(44, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "40  Lap"
        '
        'tb_LF_10_inc
        '
        Me.tb_LF_10_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LF_10_inc.Location = New System.Drawing.Point(0, 20)
        Me.tb_LF_10_inc.Name = "tb_LF_10_inc"
        Me.tb_LF_10_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_LF_10_inc.TabIndex = 3
        Me.tb_LF_10_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.tb_LF_15_inc)
        Me.Panel3.Controls.Add(Me.tb_RF_15_inc)
        Me.Panel3.Controls.Add(Me.tb_LR_15_inc)
        Me.Panel3.Controls.Add(Me.tb_RR_15_inc)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Location = New System.Drawing.Point(620, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(128, 60)
        Me.Panel3.TabIndex = 105
        '
        'tb_LF_15_inc
        '
        Me.tb_LF_15_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LF_15_inc.Location = New System.Drawing.Point(0, 20)
        Me.tb_LF_15_inc.Name = "tb_LF_15_inc"
        Me.tb_LF_15_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_LF_15_inc.TabIndex = 3
        Me.tb_LF_15_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_RF_15_inc
        '
        Me.tb_RF_15_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RF_15_inc.Location = New System.Drawing.Point(64, 20)
        Me.tb_RF_15_inc.Name = "tb_RF_15_inc"
        Me.tb_RF_15_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_RF_15_inc.TabIndex = 4
        Me.tb_RF_15_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_LR_15_inc
        '
        Me.tb_LR_15_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LR_15_inc.Location = New System.Drawing.Point(0, 40)
        Me.tb_LR_15_inc.Name = "tb_LR_15_inc"
        Me.tb_LR_15_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_LR_15_inc.TabIndex = 5
        Me.tb_LR_15_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_RR_15_inc
        '
        Me.tb_RR_15_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RR_15_inc.Location = New System.Drawing.Point(64, 40)
        Me.tb_RR_15_inc.Name = "tb_RR_15_inc"
        Me.tb_RR_15_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_RR_15_inc.TabIndex = 6
        Me.tb_RR_15_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(44, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "15  Lap"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.tb_LF_10_inc)
        Me.Panel2.Controls.Add(Me.tb_RF_10_inc)
        Me.Panel2.Controls.Add(Me.tb_LR_10_inc)
        Me.Panel2.Controls.Add(Me.tb_RR_10_inc)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Location = New System.Drawing.Point(476, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(128, 60)
        Me.Panel2.TabIndex = 104
        '
        'tb_RF_10_inc
        '
        Me.tb_RF_10_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RF_10_inc.Location = New System.Drawing.Point(64, 20)
        Me.tb_RF_10_inc.Name = "tb_RF_10_inc"
        Me.tb_RF_10_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_RF_10_inc.TabIndex = 4
        Me.tb_RF_10_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_LR_10_inc
        '
        Me.tb_LR_10_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LR_10_inc.Location = New System.Drawing.Point(0, 40)
        Me.tb_LR_10_inc.Name = "tb_LR_10_inc"
        Me.tb_LR_10_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_LR_10_inc.TabIndex = 5
        Me.tb_LR_10_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_RR_10_inc
        '
        Me.tb_RR_10_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RR_10_inc.Location = New System.Drawing.Point(64, 40)
        Me.tb_RR_10_inc.Name = "tb_RR_10_inc"
        Me.tb_RR_10_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_RR_10_inc.TabIndex = 6
        Me.tb_RR_10_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(40, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "10  Lap"
        '
        'tb_RR_05_inc
        '
        Me.tb_RR_05_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RR_05_inc.Location = New System.Drawing.Point(64, 40)
        Me.tb_RR_05_inc.Name = "tb_RR_05_inc"
        Me.tb_RR_05_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_RR_05_inc.TabIndex = 6
        Me.tb_RR_05_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.tb_LF_05_inc)
        Me.Panel1.Controls.Add(Me.tb_RF_05_inc)
        Me.Panel1.Controls.Add(Me.tb_LR_05_inc)
        Me.Panel1.Controls.Add(Me.tb_RR_05_inc)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(332, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(128, 60)
        Me.Panel1.TabIndex = 103
        '
        'tb_LF_05_inc
        '
        Me.tb_LF_05_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LF_05_inc.Location = New System.Drawing.Point(0, 20)
        Me.tb_LF_05_inc.Name = "tb_LF_05_inc"
        Me.tb_LF_05_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_LF_05_inc.TabIndex = 3
        Me.tb_LF_05_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_RF_05_inc
        '
        Me.tb_RF_05_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RF_05_inc.Location = New System.Drawing.Point(64, 20)
        Me.tb_RF_05_inc.Name = "tb_RF_05_inc"
        Me.tb_RF_05_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_RF_05_inc.TabIndex = 4
        Me.tb_RF_05_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_LR_05_inc
        '
        Me.tb_LR_05_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LR_05_inc.Location = New System.Drawing.Point(0, 40)
        Me.tb_LR_05_inc.Name = "tb_LR_05_inc"
        Me.tb_LR_05_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_LR_05_inc.TabIndex = 5
        Me.tb_LR_05_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(48, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "5  Lap"
        '
        'tb_LF_40_inc
        '
        Me.tb_LF_40_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LF_40_inc.Location = New System.Drawing.Point(0, 20)
        Me.tb_LF_40_inc.Name = "tb_LF_40_inc"
        Me.tb_LF_40_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_LF_40_inc.TabIndex = 3
        Me.tb_LF_40_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.tb_LF_40_inc)
        Me.Panel5.Controls.Add(Me.tb_RF_40_inc)
        Me.Panel5.Controls.Add(Me.tb_LR_40_inc)
        Me.Panel5.Controls.Add(Me.tb_RR_40_inc)
        Me.Panel5.Controls.Add(Me.Label11)
        Me.Panel5.Location = New System.Drawing.Point(620, 79)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(128, 60)
        Me.Panel5.TabIndex = 110
        '
        'tb_RF_40_inc
        '
        Me.tb_RF_40_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RF_40_inc.Location = New System.Drawing.Point(64, 20)
        Me.tb_RF_40_inc.Name = "tb_RF_40_inc"
        Me.tb_RF_40_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_RF_40_inc.TabIndex = 4
        Me.tb_RF_40_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_LR_40_inc
        '
        Me.tb_LR_40_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LR_40_inc.Location = New System.Drawing.Point(0, 40)
        Me.tb_LR_40_inc.Name = "tb_LR_40_inc"
        Me.tb_LR_40_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_LR_40_inc.TabIndex = 5
        Me.tb_LR_40_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_RR_40_inc
        '
        Me.tb_RR_40_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RR_40_inc.Location = New System.Drawing.Point(64, 40)
        Me.tb_RR_40_inc.Name = "tb_RR_40_inc"
        Me.tb_RR_40_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_RR_40_inc.TabIndex = 6
        Me.tb_RR_40_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_LF_20_inc
        '
        Me.tb_LF_20_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LF_20_inc.Location = New System.Drawing.Point(0, 20)
        Me.tb_LF_20_inc.Name = "tb_LF_20_inc"
        Me.tb_LF_20_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_LF_20_inc.TabIndex = 3
        Me.tb_LF_20_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_RF_20_inc
        '
        Me.tb_RF_20_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RF_20_inc.Location = New System.Drawing.Point(64, 20)
        Me.tb_RF_20_inc.Name = "tb_RF_20_inc"
        Me.tb_RF_20_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_RF_20_inc.TabIndex = 4
        Me.tb_RF_20_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.tb_LF_20_inc)
        Me.Panel4.Controls.Add(Me.tb_RF_20_inc)
        Me.Panel4.Controls.Add(Me.tb_LR_20_inc)
        Me.Panel4.Controls.Add(Me.tb_RR_20_inc)
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Location = New System.Drawing.Point(764, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(128, 60)
        Me.Panel4.TabIndex = 106
        '
        'tb_LR_20_inc
        '
        Me.tb_LR_20_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_LR_20_inc.Location = New System.Drawing.Point(0, 40)
        Me.tb_LR_20_inc.Name = "tb_LR_20_inc"
        Me.tb_LR_20_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_LR_20_inc.TabIndex = 5
        Me.tb_LR_20_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_RR_20_inc
        '
        Me.tb_RR_20_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_RR_20_inc.Location = New System.Drawing.Point(64, 40)
        Me.tb_RR_20_inc.Name = "tb_RR_20_inc"
        Me.tb_RR_20_inc.Size = New System.Drawing.Size(64, 20)
        Me.tb_RR_20_inc.TabIndex = 6
        Me.tb_RR_20_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(44, 4)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "20  Lap"
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(188, 555)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(704, 20)
        Me.Label34.TabIndex = 144
        Me.Label34.Text = "Delta Lateral Usage"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lb2_RR_45_ratio
        '
        Me.lb2_RR_45_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_RR_45_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_RR_45_ratio.Location = New System.Drawing.Point(64, 40)
        Me.lb2_RR_45_ratio.Name = "lb2_RR_45_ratio"
        Me.lb2_RR_45_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_RR_45_ratio.TabIndex = 15
        Me.lb2_RR_45_ratio.Text = "0.0%"
        Me.lb2_RR_45_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_LR_45_ratio
        '
        Me.lb2_LR_45_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_LR_45_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_LR_45_ratio.Location = New System.Drawing.Point(0, 40)
        Me.lb2_LR_45_ratio.Name = "lb2_LR_45_ratio"
        Me.lb2_LR_45_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_LR_45_ratio.TabIndex = 14
        Me.lb2_LR_45_ratio.Text = "0.0%"
        Me.lb2_LR_45_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_RF_45_ratio
        '
        Me.lb2_RF_45_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_RF_45_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_RF_45_ratio.Location = New System.Drawing.Point(64, 20)
        Me.lb2_RF_45_ratio.Name = "lb2_RF_45_ratio"
        Me.lb2_RF_45_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_RF_45_ratio.TabIndex = 13
        Me.lb2_RF_45_ratio.Text = "0.0%"
        Me.lb2_RF_45_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_LF_45_ratio
        '
        Me.lb2_LF_45_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_LF_45_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_LF_45_ratio.Location = New System.Drawing.Point(0, 20)
        Me.lb2_LF_45_ratio.Name = "lb2_LF_45_ratio"
        Me.lb2_LF_45_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_LF_45_ratio.TabIndex = 12
        Me.lb2_LF_45_ratio.Text = "0.0%"
        Me.lb2_LF_45_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(44, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "45  Lap"
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.Label52)
        Me.Panel19.Controls.Add(Me.tb2_RR_00_press)
        Me.Panel19.Controls.Add(Me.tb2_LR_00_press)
        Me.Panel19.Controls.Add(Me.tb2_RF_00_press)
        Me.Panel19.Controls.Add(Me.tb2_LF_00_press)
        Me.Panel19.Location = New System.Drawing.Point(16, 423)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(128, 60)
        Me.Panel19.TabIndex = 134
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(20, 4)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(95, 13)
        Me.Label52.TabIndex = 51
        Me.Label52.Text = "Cold  Pressures"
        '
        'tb2_RR_00_press
        '
        Me.tb2_RR_00_press.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb2_RR_00_press.Location = New System.Drawing.Point(64, 40)
        Me.tb2_RR_00_press.Name = "tb2_RR_00_press"
        Me.tb2_RR_00_press.Size = New System.Drawing.Size(64, 20)
        Me.tb2_RR_00_press.TabIndex = 50
        Me.tb2_RR_00_press.Text = "RR press"
        Me.tb2_RR_00_press.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb2_LR_00_press
        '
        Me.tb2_LR_00_press.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb2_LR_00_press.Location = New System.Drawing.Point(0, 40)
        Me.tb2_LR_00_press.Name = "tb2_LR_00_press"
        Me.tb2_LR_00_press.Size = New System.Drawing.Size(64, 20)
        Me.tb2_LR_00_press.TabIndex = 49
        Me.tb2_LR_00_press.Text = "LR press"
        Me.tb2_LR_00_press.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb2_RF_00_press
        '
        Me.tb2_RF_00_press.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb2_RF_00_press.Location = New System.Drawing.Point(64, 20)
        Me.tb2_RF_00_press.Name = "tb2_RF_00_press"
        Me.tb2_RF_00_press.Size = New System.Drawing.Size(64, 20)
        Me.tb2_RF_00_press.TabIndex = 48
        Me.tb2_RF_00_press.Text = "RF press"
        Me.tb2_RF_00_press.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb2_LF_00_press
        '
        Me.tb2_LF_00_press.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb2_LF_00_press.Location = New System.Drawing.Point(0, 20)
        Me.tb2_LF_00_press.Name = "tb2_LF_00_press"
        Me.tb2_LF_00_press.Size = New System.Drawing.Size(64, 20)
        Me.tb2_LF_00_press.TabIndex = 47
        Me.tb2_LF_00_press.Text = "LF press"
        Me.tb2_LF_00_press.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(46, 4)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(43, 13)
        Me.Label42.TabIndex = 42
        Me.Label42.Text = "0  Lap"
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.lb2_RR_00_ratio)
        Me.Panel17.Controls.Add(Me.lb2_LR_00_ratio)
        Me.Panel17.Controls.Add(Me.lb2_RF_00_ratio)
        Me.Panel17.Controls.Add(Me.lb2_LF_00_ratio)
        Me.Panel17.Controls.Add(Me.Label42)
        Me.Panel17.Location = New System.Drawing.Point(188, 387)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(128, 60)
        Me.Panel17.TabIndex = 120
        '
        'lb2_RR_00_ratio
        '
        Me.lb2_RR_00_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_RR_00_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_RR_00_ratio.Location = New System.Drawing.Point(64, 40)
        Me.lb2_RR_00_ratio.Name = "lb2_RR_00_ratio"
        Me.lb2_RR_00_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_RR_00_ratio.TabIndex = 46
        Me.lb2_RR_00_ratio.Text = "0.0%"
        Me.lb2_RR_00_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_LR_00_ratio
        '
        Me.lb2_LR_00_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_LR_00_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_LR_00_ratio.Location = New System.Drawing.Point(0, 40)
        Me.lb2_LR_00_ratio.Name = "lb2_LR_00_ratio"
        Me.lb2_LR_00_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_LR_00_ratio.TabIndex = 45
        Me.lb2_LR_00_ratio.Text = "0.0%"
        Me.lb2_LR_00_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_RF_00_ratio
        '
        Me.lb2_RF_00_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_RF_00_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_RF_00_ratio.Location = New System.Drawing.Point(64, 20)
        Me.lb2_RF_00_ratio.Name = "lb2_RF_00_ratio"
        Me.lb2_RF_00_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_RF_00_ratio.TabIndex = 44
        Me.lb2_RF_00_ratio.Text = "0.0%"
        Me.lb2_RF_00_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_LF_00_ratio
        '
        Me.lb2_LF_00_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_LF_00_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_LF_00_ratio.Location = New System.Drawing.Point(0, 20)
        Me.lb2_LF_00_ratio.Name = "lb2_LF_00_ratio"
        Me.lb2_LF_00_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_LF_00_ratio.TabIndex = 43
        Me.lb2_LF_00_ratio.Text = "0.0%"
        Me.lb2_LF_00_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(48, 4)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(43, 13)
        Me.Label57.TabIndex = 2
        Me.Label57.Text = "5  Lap"
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.lb2_RR_15_ratio)
        Me.Panel14.Controls.Add(Me.lb2_LR_15_ratio)
        Me.Panel14.Controls.Add(Me.lb2_RF_15_ratio)
        Me.Panel14.Controls.Add(Me.lb2_LF_15_ratio)
        Me.Panel14.Controls.Add(Me.Label41)
        Me.Panel14.Location = New System.Drawing.Point(620, 387)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(128, 60)
        Me.Panel14.TabIndex = 114
        '
        'lb2_RR_15_ratio
        '
        Me.lb2_RR_15_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_RR_15_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_RR_15_ratio.Location = New System.Drawing.Point(64, 40)
        Me.lb2_RR_15_ratio.Name = "lb2_RR_15_ratio"
        Me.lb2_RR_15_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_RR_15_ratio.TabIndex = 15
        Me.lb2_RR_15_ratio.Text = "0.0%"
        Me.lb2_RR_15_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_LR_15_ratio
        '
        Me.lb2_LR_15_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_LR_15_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_LR_15_ratio.Location = New System.Drawing.Point(0, 40)
        Me.lb2_LR_15_ratio.Name = "lb2_LR_15_ratio"
        Me.lb2_LR_15_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_LR_15_ratio.TabIndex = 14
        Me.lb2_LR_15_ratio.Text = "0.0%"
        Me.lb2_LR_15_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_RF_15_ratio
        '
        Me.lb2_RF_15_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_RF_15_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_RF_15_ratio.Location = New System.Drawing.Point(64, 20)
        Me.lb2_RF_15_ratio.Name = "lb2_RF_15_ratio"
        Me.lb2_RF_15_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_RF_15_ratio.TabIndex = 13
        Me.lb2_RF_15_ratio.Text = "0.0%"
        Me.lb2_RF_15_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_LF_15_ratio
        '
        Me.lb2_LF_15_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_LF_15_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_LF_15_ratio.Location = New System.Drawing.Point(0, 20)
        Me.lb2_LF_15_ratio.Name = "lb2_LF_15_ratio"
        Me.lb2_LF_15_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_LF_15_ratio.TabIndex = 12
        Me.lb2_LF_15_ratio.Text = "0.0%"
        Me.lb2_LF_15_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(44, 4)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(50, 13)
        Me.Label41.TabIndex = 2
        Me.Label41.Text = "15  Lap"
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.lb2_RR_45_ratio)
        Me.Panel18.Controls.Add(Me.lb2_LR_45_ratio)
        Me.Panel18.Controls.Add(Me.lb2_RF_45_ratio)
        Me.Panel18.Controls.Add(Me.lb2_LF_45_ratio)
        Me.Panel18.Controls.Add(Me.Label13)
        Me.Panel18.Location = New System.Drawing.Point(764, 463)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(128, 60)
        Me.Panel18.TabIndex = 121
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.lb2_RR_10_ratio)
        Me.Panel15.Controls.Add(Me.lb2_LR_10_ratio)
        Me.Panel15.Controls.Add(Me.lb2_RF_10_ratio)
        Me.Panel15.Controls.Add(Me.lb2_LF_10_ratio)
        Me.Panel15.Controls.Add(Me.Label47)
        Me.Panel15.Location = New System.Drawing.Point(476, 387)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(128, 60)
        Me.Panel15.TabIndex = 113
        '
        'lb2_RR_10_ratio
        '
        Me.lb2_RR_10_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_RR_10_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_RR_10_ratio.Location = New System.Drawing.Point(64, 40)
        Me.lb2_RR_10_ratio.Name = "lb2_RR_10_ratio"
        Me.lb2_RR_10_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_RR_10_ratio.TabIndex = 15
        Me.lb2_RR_10_ratio.Text = "0.0%"
        Me.lb2_RR_10_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_LR_10_ratio
        '
        Me.lb2_LR_10_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_LR_10_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_LR_10_ratio.Location = New System.Drawing.Point(0, 40)
        Me.lb2_LR_10_ratio.Name = "lb2_LR_10_ratio"
        Me.lb2_LR_10_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_LR_10_ratio.TabIndex = 14
        Me.lb2_LR_10_ratio.Text = "0.0%"
        Me.lb2_LR_10_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_RF_10_ratio
        '
        Me.lb2_RF_10_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_RF_10_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_RF_10_ratio.Location = New System.Drawing.Point(64, 20)
        Me.lb2_RF_10_ratio.Name = "lb2_RF_10_ratio"
        Me.lb2_RF_10_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_RF_10_ratio.TabIndex = 13
        Me.lb2_RF_10_ratio.Text = "0.0%"
        Me.lb2_RF_10_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_LF_10_ratio
        '
        Me.lb2_LF_10_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_LF_10_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_LF_10_ratio.Location = New System.Drawing.Point(0, 20)
        Me.lb2_LF_10_ratio.Name = "lb2_LF_10_ratio"
        Me.lb2_LF_10_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_LF_10_ratio.TabIndex = 12
        Me.lb2_LF_10_ratio.Text = "0.0%"
        Me.lb2_LF_10_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(44, 4)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(50, 13)
        Me.Label47.TabIndex = 2
        Me.Label47.Text = "10  Lap"
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me.lbl_RR_00_ratio)
        Me.Panel20.Controls.Add(Me.lbl_LR_00_ratio)
        Me.Panel20.Controls.Add(Me.lbl_RF_00_ratio)
        Me.Panel20.Controls.Add(Me.lbl_LF_00_ratio)
        Me.Panel20.Controls.Add(Me.Label14)
        Me.Panel20.Location = New System.Drawing.Point(188, 195)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(128, 60)
        Me.Panel20.TabIndex = 123
        '
        'lbl_RR_00_ratio
        '
        Me.lbl_RR_00_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RR_00_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RR_00_ratio.Location = New System.Drawing.Point(64, 40)
        Me.lbl_RR_00_ratio.Name = "lbl_RR_00_ratio"
        Me.lbl_RR_00_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RR_00_ratio.TabIndex = 50
        Me.lbl_RR_00_ratio.Text = "0.0%"
        Me.lbl_RR_00_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LR_00_ratio
        '
        Me.lbl_LR_00_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_LR_00_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LR_00_ratio.Location = New System.Drawing.Point(0, 40)
        Me.lbl_LR_00_ratio.Name = "lbl_LR_00_ratio"
        Me.lbl_LR_00_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_LR_00_ratio.TabIndex = 49
        Me.lbl_LR_00_ratio.Text = "0.0%"
        Me.lbl_LR_00_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_RF_00_ratio
        '
        Me.lbl_RF_00_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lbl_RF_00_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RF_00_ratio.Location = New System.Drawing.Point(64, 20)
        Me.lbl_RF_00_ratio.Name = "lbl_RF_00_ratio"
        Me.lbl_RF_00_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lbl_RF_00_ratio.TabIndex = 48
        Me.lbl_RF_00_ratio.Text = "0.0%"
        Me.lbl_RF_00_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.lb2_RR_30_ratio)
        Me.Panel11.Controls.Add(Me.lb2_LR_30_ratio)
        Me.Panel11.Controls.Add(Me.lb2_RF_30_ratio)
        Me.Panel11.Controls.Add(Me.lb2_LF_30_ratio)
        Me.Panel11.Controls.Add(Me.Label25)
        Me.Panel11.Location = New System.Drawing.Point(332, 463)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(128, 60)
        Me.Panel11.TabIndex = 117
        '
        'lb2_RR_30_ratio
        '
        Me.lb2_RR_30_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_RR_30_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_RR_30_ratio.Location = New System.Drawing.Point(64, 40)
        Me.lb2_RR_30_ratio.Name = "lb2_RR_30_ratio"
        Me.lb2_RR_30_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_RR_30_ratio.TabIndex = 15
        Me.lb2_RR_30_ratio.Text = "0.0%"
        Me.lb2_RR_30_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_LR_30_ratio
        '
        Me.lb2_LR_30_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_LR_30_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_LR_30_ratio.Location = New System.Drawing.Point(0, 40)
        Me.lb2_LR_30_ratio.Name = "lb2_LR_30_ratio"
        Me.lb2_LR_30_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_LR_30_ratio.TabIndex = 14
        Me.lb2_LR_30_ratio.Text = "0.0%"
        Me.lb2_LR_30_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_RF_30_ratio
        '
        Me.lb2_RF_30_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_RF_30_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_RF_30_ratio.Location = New System.Drawing.Point(64, 20)
        Me.lb2_RF_30_ratio.Name = "lb2_RF_30_ratio"
        Me.lb2_RF_30_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_RF_30_ratio.TabIndex = 13
        Me.lb2_RF_30_ratio.Text = "0.0%"
        Me.lb2_RF_30_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_LF_30_ratio
        '
        Me.lb2_LF_30_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_LF_30_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_LF_30_ratio.Location = New System.Drawing.Point(0, 20)
        Me.lb2_LF_30_ratio.Name = "lb2_LF_30_ratio"
        Me.lb2_LF_30_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_LF_30_ratio.TabIndex = 12
        Me.lb2_LF_30_ratio.Text = "0.0%"
        Me.lb2_LF_30_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(44, 4)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(50, 13)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "30  Lap"
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.lb2_RR_25_ratio)
        Me.Panel12.Controls.Add(Me.lb2_LR_25_ratio)
        Me.Panel12.Controls.Add(Me.lb2_RF_25_ratio)
        Me.Panel12.Controls.Add(Me.lb2_LF_25_ratio)
        Me.Panel12.Controls.Add(Me.Label31)
        Me.Panel12.Location = New System.Drawing.Point(188, 463)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(128, 60)
        Me.Panel12.TabIndex = 116
        '
        'lb2_RR_25_ratio
        '
        Me.lb2_RR_25_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_RR_25_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_RR_25_ratio.Location = New System.Drawing.Point(64, 40)
        Me.lb2_RR_25_ratio.Name = "lb2_RR_25_ratio"
        Me.lb2_RR_25_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_RR_25_ratio.TabIndex = 15
        Me.lb2_RR_25_ratio.Text = "0.0%"
        Me.lb2_RR_25_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_LR_25_ratio
        '
        Me.lb2_LR_25_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_LR_25_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_LR_25_ratio.Location = New System.Drawing.Point(0, 40)
        Me.lb2_LR_25_ratio.Name = "lb2_LR_25_ratio"
        Me.lb2_LR_25_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_LR_25_ratio.TabIndex = 14
        Me.lb2_LR_25_ratio.Text = "0.0%"
        Me.lb2_LR_25_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_RF_25_ratio
        '
        Me.lb2_RF_25_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_RF_25_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_RF_25_ratio.Location = New System.Drawing.Point(64, 20)
        Me.lb2_RF_25_ratio.Name = "lb2_RF_25_ratio"
        Me.lb2_RF_25_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_RF_25_ratio.TabIndex = 13
        Me.lb2_RF_25_ratio.Text = "0.0%"
        Me.lb2_RF_25_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_LF_25_ratio
        '
        Me.lb2_LF_25_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_LF_25_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_LF_25_ratio.Location = New System.Drawing.Point(0, 20)
        Me.lb2_LF_25_ratio.Name = "lb2_LF_25_ratio"
        Me.lb2_LF_25_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_LF_25_ratio.TabIndex = 12
        Me.lb2_LF_25_ratio.Text = "0.0%"
        Me.lb2_LF_25_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(44, 4)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(50, 13)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "25  Lap"
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.lb2_RR_20_ratio)
        Me.Panel13.Controls.Add(Me.lb2_LR_20_ratio)
        Me.Panel13.Controls.Add(Me.lb2_RF_20_ratio)
        Me.Panel13.Controls.Add(Me.lb2_LF_20_ratio)
        Me.Panel13.Controls.Add(Me.Label36)
        Me.Panel13.Location = New System.Drawing.Point(764, 387)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(128, 60)
        Me.Panel13.TabIndex = 115
        '
        'lb2_RR_20_ratio
        '
        Me.lb2_RR_20_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_RR_20_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_RR_20_ratio.Location = New System.Drawing.Point(64, 40)
        Me.lb2_RR_20_ratio.Name = "lb2_RR_20_ratio"
        Me.lb2_RR_20_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_RR_20_ratio.TabIndex = 15
        Me.lb2_RR_20_ratio.Text = "0.0%"
        Me.lb2_RR_20_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_LR_20_ratio
        '
        Me.lb2_LR_20_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_LR_20_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_LR_20_ratio.Location = New System.Drawing.Point(0, 40)
        Me.lb2_LR_20_ratio.Name = "lb2_LR_20_ratio"
        Me.lb2_LR_20_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_LR_20_ratio.TabIndex = 14
        Me.lb2_LR_20_ratio.Text = "0.0%"
        Me.lb2_LR_20_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_RF_20_ratio
        '
        Me.lb2_RF_20_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_RF_20_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_RF_20_ratio.Location = New System.Drawing.Point(64, 20)
        Me.lb2_RF_20_ratio.Name = "lb2_RF_20_ratio"
        Me.lb2_RF_20_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_RF_20_ratio.TabIndex = 13
        Me.lb2_RF_20_ratio.Text = "0.0%"
        Me.lb2_RF_20_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_LF_20_ratio
        '
        Me.lb2_LF_20_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_LF_20_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_LF_20_ratio.Location = New System.Drawing.Point(0, 20)
        Me.lb2_LF_20_ratio.Name = "lb2_LF_20_ratio"
        Me.lb2_LF_20_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_LF_20_ratio.TabIndex = 12
        Me.lb2_LF_20_ratio.Text = "0.0%"
        Me.lb2_LF_20_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(44, 4)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(50, 13)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "20  Lap"
        '
        'lb2_LF_05_ratio
        '
        Me.lb2_LF_05_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_LF_05_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_LF_05_ratio.Location = New System.Drawing.Point(0, 20)
        Me.lb2_LF_05_ratio.Name = "lb2_LF_05_ratio"
        Me.lb2_LF_05_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_LF_05_ratio.TabIndex = 12
        Me.lb2_LF_05_ratio.Text = "0.0%"
        Me.lb2_LF_05_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_RF_05_ratio
        '
        Me.lb2_RF_05_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_RF_05_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_RF_05_ratio.Location = New System.Drawing.Point(64, 20)
        Me.lb2_RF_05_ratio.Name = "lb2_RF_05_ratio"
        Me.lb2_RF_05_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_RF_05_ratio.TabIndex = 13
        Me.lb2_RF_05_ratio.Text = "0.0%"
        Me.lb2_RF_05_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2_LR_05_ratio
        '
        Me.lb2_LR_05_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_LR_05_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_LR_05_ratio.Location = New System.Drawing.Point(0, 40)
        Me.lb2_LR_05_ratio.Name = "lb2_LR_05_ratio"
        Me.lb2_LR_05_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_LR_05_ratio.TabIndex = 14
        Me.lb2_LR_05_ratio.Text = "0.0%"
        Me.lb2_LR_05_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.lb2_RR_05_ratio)
        Me.Panel16.Controls.Add(Me.lb2_LR_05_ratio)
        Me.Panel16.Controls.Add(Me.lb2_RF_05_ratio)
        Me.Panel16.Controls.Add(Me.lb2_LF_05_ratio)
        Me.Panel16.Controls.Add(Me.Label57)
        Me.Panel16.Location = New System.Drawing.Point(332, 387)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(128, 60)
        Me.Panel16.TabIndex = 112
        '
        'lb2_RR_05_ratio
        '
        Me.lb2_RR_05_ratio.BackColor = System.Drawing.Color.LightGray
        Me.lb2_RR_05_ratio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb2_RR_05_ratio.Location = New System.Drawing.Point(64, 40)
        Me.lb2_RR_05_ratio.Name = "lb2_RR_05_ratio"
        Me.lb2_RR_05_ratio.Size = New System.Drawing.Size(64, 20)
        Me.lb2_RR_05_ratio.TabIndex = 15
        Me.lb2_RR_05_ratio.Text = "0.0%"
        Me.lb2_RR_05_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label58
        '
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(188, 363)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(704, 20)
        Me.Label58.TabIndex = 142
        Me.Label58.Text = "Inflation  Pressure Study - Scenario 2"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btn_Copy_Inputs_to_PB
        '
        Me.btn_Copy_Inputs_to_PB.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_Copy_Inputs_to_PB.BackColor = System.Drawing.Color.Transparent
        Me.btn_Copy_Inputs_to_PB.BackImage = Nothing
        Me.btn_Copy_Inputs_to_PB.BaseColor = System.Drawing.Color.White
        Me.btn_Copy_Inputs_to_PB.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btn_Copy_Inputs_to_PB.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_Copy_Inputs_to_PB.ButtonText = "Copy Inputs to Pressure Build"
        Me.btn_Copy_Inputs_to_PB.ForeColor = System.Drawing.Color.Black
        Me.btn_Copy_Inputs_to_PB.GlowColor = System.Drawing.Color.White
        Me.btn_Copy_Inputs_to_PB.Image = Nothing
        Me.btn_Copy_Inputs_to_PB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Copy_Inputs_to_PB.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_Copy_Inputs_to_PB.Location = New System.Drawing.Point(32, 119)
        Me.btn_Copy_Inputs_to_PB.Name = "btn_Copy_Inputs_to_PB"
        Me.btn_Copy_Inputs_to_PB.Size = New System.Drawing.Size(95, 42)
        Me.btn_Copy_Inputs_to_PB.TabIndex = 224
        '
        'PressureBuild_SummaryPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btn_Copy_Inputs_to_PB)
        Me.Controls.Add(Me.Panel32)
        Me.Controls.Add(Me.Panel34)
        Me.Controls.Add(Me.Panel33)
        Me.Controls.Add(Me.Panel35)
        Me.Controls.Add(Me.Panel36)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Panel30)
        Me.Controls.Add(Me.Panel27)
        Me.Controls.Add(Me.Panel28)
        Me.Controls.Add(Me.Panel29)
        Me.Controls.Add(Me.Panel39)
        Me.Controls.Add(Me.Panel38)
        Me.Controls.Add(Me.Panel40)
        Me.Controls.Add(Me.Panel37)
        Me.Controls.Add(Me.Panel41)
        Me.Controls.Add(Me.Panel31)
        Me.Controls.Add(Me.Panel22)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel23)
        Me.Controls.Add(Me.Panel25)
        Me.Controls.Add(Me.Panel24)
        Me.Controls.Add(Me.Panel26)
        Me.Controls.Add(Me.Panel21)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbox_Include_Scenario2)
        Me.Controls.Add(Me.cbox_Include_Scenario1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Panel19)
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.Panel14)
        Me.Controls.Add(Me.Panel18)
        Me.Controls.Add(Me.Panel15)
        Me.Controls.Add(Me.Panel20)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Panel13)
        Me.Controls.Add(Me.Panel16)
        Me.Controls.Add(Me.Label58)
        Me.Name = "PressureBuild_SummaryPanel"
        Me.Size = New System.Drawing.Size(904, 768)
        Me.Panel32.ResumeLayout(False)
        Me.Panel32.PerformLayout()
        Me.Panel34.ResumeLayout(False)
        Me.Panel34.PerformLayout()
        Me.Panel33.ResumeLayout(False)
        Me.Panel33.PerformLayout()
        Me.Panel35.ResumeLayout(False)
        Me.Panel35.PerformLayout()
        Me.Panel36.ResumeLayout(False)
        Me.Panel36.PerformLayout()
        Me.Panel30.ResumeLayout(False)
        Me.Panel30.PerformLayout()
        Me.Panel27.ResumeLayout(False)
        Me.Panel27.PerformLayout()
        Me.Panel28.ResumeLayout(False)
        Me.Panel28.PerformLayout()
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        Me.Panel39.ResumeLayout(False)
        Me.Panel39.PerformLayout()
        Me.Panel38.ResumeLayout(False)
        Me.Panel38.PerformLayout()
        Me.Panel40.ResumeLayout(False)
        Me.Panel40.PerformLayout()
        Me.Panel37.ResumeLayout(False)
        Me.Panel37.PerformLayout()
        Me.Panel41.ResumeLayout(False)
        Me.Panel41.PerformLayout()
        Me.Panel31.ResumeLayout(False)
        Me.Panel31.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        Me.Panel25.ResumeLayout(False)
        Me.Panel25.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.Panel26.ResumeLayout(False)
        Me.Panel26.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
