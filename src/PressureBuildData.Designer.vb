<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PressureBuildData
    Inherits QUASATOR_PrintableControl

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
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.rbut_3rd_Order = New System.Windows.Forms.RadioButton()
        Me.rbut_2nd_Order = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.panel_PB_Data = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rbut_1st_Order = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbox_RR_C = New System.Windows.Forms.TextBox()
        Me.tbox_LR_C = New System.Windows.Forms.TextBox()
        Me.tbox_RF_C = New System.Windows.Forms.TextBox()
        Me.tbox_LF_C = New System.Windows.Forms.TextBox()
        Me.tbox_RR_X = New System.Windows.Forms.TextBox()
        Me.tbox_LR_X = New System.Windows.Forms.TextBox()
        Me.panel_Curve_Fit = New System.Windows.Forms.Panel()
        Me.tbox_RF_X = New System.Windows.Forms.TextBox()
        Me.tbox_LF_X = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbox_RR_X2 = New System.Windows.Forms.TextBox()
        Me.tbox_LR_X2 = New System.Windows.Forms.TextBox()
        Me.tbox_RF_X2 = New System.Windows.Forms.TextBox()
        Me.tbox_LF_X2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbox_RR_X3 = New System.Windows.Forms.TextBox()
        Me.tbox_LR_X3 = New System.Windows.Forms.TextBox()
        Me.tbox_RF_X3 = New System.Windows.Forms.TextBox()
        Me.tbox_LF_X3 = New System.Windows.Forms.TextBox()
        Me.btn_ClearData = New NorleLor.VistaButtons.VistaButton()
        Me.btn_GenerateGraph = New NorleLor.VistaButtons.VistaButton()
        Me.btn_Curve_Fit_to_Graph = New NorleLor.VistaButtons.VistaButton()
        Me.btn_Curve_Fit_To_Lat_Usage = New NorleLor.VistaButtons.VistaButton()
        Me.btn_Dump_Fit_Data = New NorleLor.VistaButtons.VistaButton()
        Me.btn_Read_from_CSV_File = New NorleLor.VistaButtons.VistaButton()
        Me.btn_Save_to_CSV_File = New NorleLor.VistaButtons.VistaButton()
        Me.panel_PB_Data.SuspendLayout
        Me.panel_Curve_Fit.SuspendLayout
        Me.SuspendLayout
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label17.Location = New System.Drawing.Point(304, 28)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(20, 20)
        Me.Label17.TabIndex = 31
        Me.Label17.Text = "C"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label16.Location = New System.Drawing.Point(11, 111)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(25, 13)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "RR"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label15.Location = New System.Drawing.Point(11, 90)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(23, 13)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "LR"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label14.Location = New System.Drawing.Point(11, 70)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(23, 13)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "RF"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label13.Location = New System.Drawing.Point(11, 50)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(21, 13)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "LF"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rbut_3rd_Order
        '
        Me.rbut_3rd_Order.Location = New System.Drawing.Point(288, 144)
        Me.rbut_3rd_Order.Name = "rbut_3rd_Order"
        Me.rbut_3rd_Order.Size = New System.Drawing.Size(56, 28)
        Me.rbut_3rd_Order.TabIndex = 126
        Me.rbut_3rd_Order.Text = "3rd Order"
        '
        'rbut_2nd_Order
        '
        Me.rbut_2nd_Order.Location = New System.Drawing.Point(224, 144)
        Me.rbut_2nd_Order.Name = "rbut_2nd_Order"
        Me.rbut_2nd_Order.Size = New System.Drawing.Size(56, 28)
        Me.rbut_2nd_Order.TabIndex = 125
        Me.rbut_2nd_Order.Text = "2nd Order"
        '
        'Label12
        '
        Me.Label12.AutoSize = true
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label12.Location = New System.Drawing.Point(44, 148)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(107, 15)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Curve Fit Order:"
        '
        'panel_PB_Data
        '
        Me.panel_PB_Data.Controls.Add(Me.Label18)
        Me.panel_PB_Data.Controls.Add(Me.Label6)
        Me.panel_PB_Data.Controls.Add(Me.Label5)
        Me.panel_PB_Data.Controls.Add(Me.Label4)
        Me.panel_PB_Data.Controls.Add(Me.Label3)
        Me.panel_PB_Data.Controls.Add(Me.Label2)
        Me.panel_PB_Data.Location = New System.Drawing.Point(23, 7)
        Me.panel_PB_Data.Name = "panel_PB_Data"
        Me.panel_PB_Data.Size = New System.Drawing.Size(320, 228)
        Me.panel_PB_Data.TabIndex = 2
        '
        'Label18
        '
        Me.Label18.AutoSize = true
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label18.Location = New System.Drawing.Point(80, 4)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(183, 16)
        Me.Label18.TabIndex = 23
        Me.Label18.Text = "User Pressure Build Data"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.Location = New System.Drawing.Point(256, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 20)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Build RR"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.Location = New System.Drawing.Point(192, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 20)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Build LR"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.Location = New System.Drawing.Point(128, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 20)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Build RF"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.Location = New System.Drawing.Point(64, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Build LF"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 20)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Laps"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rbut_1st_Order
        '
        Me.rbut_1st_Order.Checked = true
        Me.rbut_1st_Order.Location = New System.Drawing.Point(160, 144)
        Me.rbut_1st_Order.Name = "rbut_1st_Order"
        Me.rbut_1st_Order.Size = New System.Drawing.Size(56, 28)
        Me.rbut_1st_Order.TabIndex = 124
        Me.rbut_1st_Order.TabStop = true
        Me.rbut_1st_Order.Text = "1st Order"
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label10.Location = New System.Drawing.Point(128, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(134, 16)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Curve Fit Equation"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbox_RR_C
        '
        Me.tbox_RR_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_RR_C.Location = New System.Drawing.Point(276, 108)
        Me.tbox_RR_C.Name = "tbox_RR_C"
        Me.tbox_RR_C.Size = New System.Drawing.Size(80, 20)
        Me.tbox_RR_C.TabIndex = 21
        Me.tbox_RR_C.Text = "0.0"
        Me.tbox_RR_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbox_LR_C
        '
        Me.tbox_LR_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_LR_C.Location = New System.Drawing.Point(276, 88)
        Me.tbox_LR_C.Name = "tbox_LR_C"
        Me.tbox_LR_C.Size = New System.Drawing.Size(80, 20)
        Me.tbox_LR_C.TabIndex = 20
        Me.tbox_LR_C.Text = "0.0"
        Me.tbox_LR_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbox_RF_C
        '
        Me.tbox_RF_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_RF_C.Location = New System.Drawing.Point(276, 68)
        Me.tbox_RF_C.Name = "tbox_RF_C"
        Me.tbox_RF_C.Size = New System.Drawing.Size(80, 20)
        Me.tbox_RF_C.TabIndex = 19
        Me.tbox_RF_C.Text = "0.0"
        Me.tbox_RF_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbox_LF_C
        '
        Me.tbox_LF_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_LF_C.Location = New System.Drawing.Point(276, 48)
        Me.tbox_LF_C.Name = "tbox_LF_C"
        Me.tbox_LF_C.Size = New System.Drawing.Size(80, 20)
        Me.tbox_LF_C.TabIndex = 18
        Me.tbox_LF_C.Text = "0.0"
        Me.tbox_LF_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbox_RR_X
        '
        Me.tbox_RR_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_RR_X.Location = New System.Drawing.Point(196, 108)
        Me.tbox_RR_X.Name = "tbox_RR_X"
        Me.tbox_RR_X.Size = New System.Drawing.Size(80, 20)
        Me.tbox_RR_X.TabIndex = 17
        Me.tbox_RR_X.Text = "0.0"
        Me.tbox_RR_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbox_LR_X
        '
        Me.tbox_LR_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_LR_X.Location = New System.Drawing.Point(196, 88)
        Me.tbox_LR_X.Name = "tbox_LR_X"
        Me.tbox_LR_X.Size = New System.Drawing.Size(80, 20)
        Me.tbox_LR_X.TabIndex = 16
        Me.tbox_LR_X.Text = "0.0"
        Me.tbox_LR_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'panel_Curve_Fit
        '
        Me.panel_Curve_Fit.Controls.Add(Me.Label17)
        Me.panel_Curve_Fit.Controls.Add(Me.rbut_3rd_Order)
        Me.panel_Curve_Fit.Controls.Add(Me.rbut_2nd_Order)
        Me.panel_Curve_Fit.Controls.Add(Me.rbut_1st_Order)
        Me.panel_Curve_Fit.Controls.Add(Me.Label12)
        Me.panel_Curve_Fit.Controls.Add(Me.Label10)
        Me.panel_Curve_Fit.Controls.Add(Me.tbox_RR_C)
        Me.panel_Curve_Fit.Controls.Add(Me.tbox_LR_C)
        Me.panel_Curve_Fit.Controls.Add(Me.tbox_RF_C)
        Me.panel_Curve_Fit.Controls.Add(Me.tbox_LF_C)
        Me.panel_Curve_Fit.Controls.Add(Me.tbox_RR_X)
        Me.panel_Curve_Fit.Controls.Add(Me.tbox_LR_X)
        Me.panel_Curve_Fit.Controls.Add(Me.tbox_RF_X)
        Me.panel_Curve_Fit.Controls.Add(Me.tbox_LF_X)
        Me.panel_Curve_Fit.Controls.Add(Me.Label11)
        Me.panel_Curve_Fit.Controls.Add(Me.Label8)
        Me.panel_Curve_Fit.Controls.Add(Me.Label9)
        Me.panel_Curve_Fit.Controls.Add(Me.tbox_RR_X2)
        Me.panel_Curve_Fit.Controls.Add(Me.tbox_LR_X2)
        Me.panel_Curve_Fit.Controls.Add(Me.tbox_RF_X2)
        Me.panel_Curve_Fit.Controls.Add(Me.tbox_LF_X2)
        Me.panel_Curve_Fit.Controls.Add(Me.Label7)
        Me.panel_Curve_Fit.Controls.Add(Me.Label1)
        Me.panel_Curve_Fit.Controls.Add(Me.tbox_RR_X3)
        Me.panel_Curve_Fit.Controls.Add(Me.tbox_LR_X3)
        Me.panel_Curve_Fit.Controls.Add(Me.tbox_RF_X3)
        Me.panel_Curve_Fit.Controls.Add(Me.tbox_LF_X3)
        Me.panel_Curve_Fit.Controls.Add(Me.Label16)
        Me.panel_Curve_Fit.Controls.Add(Me.Label15)
        Me.panel_Curve_Fit.Controls.Add(Me.Label14)
        Me.panel_Curve_Fit.Controls.Add(Me.Label13)
        Me.panel_Curve_Fit.Location = New System.Drawing.Point(399, 7)
        Me.panel_Curve_Fit.Name = "panel_Curve_Fit"
        Me.panel_Curve_Fit.Size = New System.Drawing.Size(364, 188)
        Me.panel_Curve_Fit.TabIndex = 3
        '
        'tbox_RF_X
        '
        Me.tbox_RF_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_RF_X.Location = New System.Drawing.Point(196, 68)
        Me.tbox_RF_X.Name = "tbox_RF_X"
        Me.tbox_RF_X.Size = New System.Drawing.Size(80, 20)
        Me.tbox_RF_X.TabIndex = 15
        Me.tbox_RF_X.Text = "0.0"
        Me.tbox_RF_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbox_LF_X
        '
        Me.tbox_LF_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_LF_X.Location = New System.Drawing.Point(196, 48)
        Me.tbox_LF_X.Name = "tbox_LF_X"
        Me.tbox_LF_X.Size = New System.Drawing.Size(80, 20)
        Me.tbox_LF_X.TabIndex = 14
        Me.tbox_LF_X.Text = "0.0"
        Me.tbox_LF_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label11.Location = New System.Drawing.Point(224, 28)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(20, 20)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "X"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label8.Location = New System.Drawing.Point(160, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 20)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "2"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label9.Location = New System.Drawing.Point(140, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 20)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "X"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'tbox_RR_X2
        '
        Me.tbox_RR_X2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_RR_X2.Location = New System.Drawing.Point(116, 108)
        Me.tbox_RR_X2.Name = "tbox_RR_X2"
        Me.tbox_RR_X2.Size = New System.Drawing.Size(80, 20)
        Me.tbox_RR_X2.TabIndex = 10
        Me.tbox_RR_X2.Text = "0.0"
        Me.tbox_RR_X2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbox_LR_X2
        '
        Me.tbox_LR_X2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_LR_X2.Location = New System.Drawing.Point(116, 88)
        Me.tbox_LR_X2.Name = "tbox_LR_X2"
        Me.tbox_LR_X2.Size = New System.Drawing.Size(80, 20)
        Me.tbox_LR_X2.TabIndex = 9
        Me.tbox_LR_X2.Text = "0.0"
        Me.tbox_LR_X2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbox_RF_X2
        '
        Me.tbox_RF_X2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_RF_X2.Location = New System.Drawing.Point(116, 68)
        Me.tbox_RF_X2.Name = "tbox_RF_X2"
        Me.tbox_RF_X2.Size = New System.Drawing.Size(80, 20)
        Me.tbox_RF_X2.TabIndex = 8
        Me.tbox_RF_X2.Text = "0.0"
        Me.tbox_RF_X2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbox_LF_X2
        '
        Me.tbox_LF_X2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_LF_X2.Location = New System.Drawing.Point(116, 48)
        Me.tbox_LF_X2.Name = "tbox_LF_X2"
        Me.tbox_LF_X2.Size = New System.Drawing.Size(80, 20)
        Me.tbox_LF_X2.TabIndex = 7
        Me.tbox_LF_X2.Text = "0.0"
        Me.tbox_LF_X2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.Location = New System.Drawing.Point(80, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 20)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "3"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.Location = New System.Drawing.Point(60, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 20)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "X"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'tbox_RR_X3
        '
        Me.tbox_RR_X3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_RR_X3.Location = New System.Drawing.Point(36, 108)
        Me.tbox_RR_X3.Name = "tbox_RR_X3"
        Me.tbox_RR_X3.Size = New System.Drawing.Size(80, 20)
        Me.tbox_RR_X3.TabIndex = 4
        Me.tbox_RR_X3.Text = "0.0"
        Me.tbox_RR_X3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbox_LR_X3
        '
        Me.tbox_LR_X3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_LR_X3.Location = New System.Drawing.Point(36, 88)
        Me.tbox_LR_X3.Name = "tbox_LR_X3"
        Me.tbox_LR_X3.Size = New System.Drawing.Size(80, 20)
        Me.tbox_LR_X3.TabIndex = 3
        Me.tbox_LR_X3.Text = "0.0"
        Me.tbox_LR_X3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbox_RF_X3
        '
        Me.tbox_RF_X3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_RF_X3.Location = New System.Drawing.Point(36, 68)
        Me.tbox_RF_X3.Name = "tbox_RF_X3"
        Me.tbox_RF_X3.Size = New System.Drawing.Size(80, 20)
        Me.tbox_RF_X3.TabIndex = 2
        Me.tbox_RF_X3.Text = "0.0"
        Me.tbox_RF_X3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbox_LF_X3
        '
        Me.tbox_LF_X3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_LF_X3.Location = New System.Drawing.Point(36, 48)
        Me.tbox_LF_X3.Name = "tbox_LF_X3"
        Me.tbox_LF_X3.Size = New System.Drawing.Size(80, 20)
        Me.tbox_LF_X3.TabIndex = 1
        Me.tbox_LF_X3.Text = "0.0"
        Me.tbox_LF_X3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_ClearData
        '
        Me.btn_ClearData.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_ClearData.BackColor = System.Drawing.Color.Transparent
        Me.btn_ClearData.BackImage = Nothing
        Me.btn_ClearData.BaseColor = System.Drawing.Color.White
        Me.btn_ClearData.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150,Byte),Integer), CType(CType(150,Byte),Integer), CType(CType(150,Byte),Integer))
        Me.btn_ClearData.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_ClearData.ButtonText = "Clear Data"
        Me.btn_ClearData.ForeColor = System.Drawing.Color.Black
        Me.btn_ClearData.GlowColor = System.Drawing.Color.White
        Me.btn_ClearData.Image = Nothing
        Me.btn_ClearData.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ClearData.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_ClearData.Location = New System.Drawing.Point(23, 239)
        Me.btn_ClearData.Name = "btn_ClearData"
        Me.btn_ClearData.Size = New System.Drawing.Size(95, 34)
        Me.btn_ClearData.TabIndex = 225
        '
        'btn_GenerateGraph
        '
        Me.btn_GenerateGraph.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_GenerateGraph.BackColor = System.Drawing.Color.Transparent
        Me.btn_GenerateGraph.BackImage = Nothing
        Me.btn_GenerateGraph.BaseColor = System.Drawing.Color.White
        Me.btn_GenerateGraph.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150,Byte),Integer), CType(CType(150,Byte),Integer), CType(CType(150,Byte),Integer))
        Me.btn_GenerateGraph.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_GenerateGraph.ButtonText = "Generate Graph"
        Me.btn_GenerateGraph.ForeColor = System.Drawing.Color.Black
        Me.btn_GenerateGraph.GlowColor = System.Drawing.Color.White
        Me.btn_GenerateGraph.Image = Nothing
        Me.btn_GenerateGraph.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_GenerateGraph.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_GenerateGraph.Location = New System.Drawing.Point(124, 239)
        Me.btn_GenerateGraph.Name = "btn_GenerateGraph"
        Me.btn_GenerateGraph.Size = New System.Drawing.Size(106, 34)
        Me.btn_GenerateGraph.TabIndex = 226
        '
        'btn_Curve_Fit_to_Graph
        '
        Me.btn_Curve_Fit_to_Graph.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_Curve_Fit_to_Graph.BackColor = System.Drawing.Color.Transparent
        Me.btn_Curve_Fit_to_Graph.BackImage = Nothing
        Me.btn_Curve_Fit_to_Graph.BaseColor = System.Drawing.Color.White
        Me.btn_Curve_Fit_to_Graph.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150,Byte),Integer), CType(CType(150,Byte),Integer), CType(CType(150,Byte),Integer))
        Me.btn_Curve_Fit_to_Graph.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_Curve_Fit_to_Graph.ButtonText = "Apply Curve Fit to Graph"
        Me.btn_Curve_Fit_to_Graph.ForeColor = System.Drawing.Color.Black
        Me.btn_Curve_Fit_to_Graph.GlowColor = System.Drawing.Color.White
        Me.btn_Curve_Fit_to_Graph.Image = Nothing
        Me.btn_Curve_Fit_to_Graph.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Curve_Fit_to_Graph.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_Curve_Fit_to_Graph.Location = New System.Drawing.Point(397, 201)
        Me.btn_Curve_Fit_to_Graph.Name = "btn_Curve_Fit_to_Graph"
        Me.btn_Curve_Fit_to_Graph.Size = New System.Drawing.Size(106, 43)
        Me.btn_Curve_Fit_to_Graph.TabIndex = 227
        '
        'btn_Curve_Fit_To_Lat_Usage
        '
        Me.btn_Curve_Fit_To_Lat_Usage.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_Curve_Fit_To_Lat_Usage.BackColor = System.Drawing.Color.Transparent
        Me.btn_Curve_Fit_To_Lat_Usage.BackImage = Nothing
        Me.btn_Curve_Fit_To_Lat_Usage.BaseColor = System.Drawing.Color.White
        Me.btn_Curve_Fit_To_Lat_Usage.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150,Byte),Integer), CType(CType(150,Byte),Integer), CType(CType(150,Byte),Integer))
        Me.btn_Curve_Fit_To_Lat_Usage.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_Curve_Fit_To_Lat_Usage.ButtonText = "Apply Curve Fit to Lat Usage"
        Me.btn_Curve_Fit_To_Lat_Usage.ForeColor = System.Drawing.Color.Black
        Me.btn_Curve_Fit_To_Lat_Usage.GlowColor = System.Drawing.Color.White
        Me.btn_Curve_Fit_To_Lat_Usage.Image = Nothing
        Me.btn_Curve_Fit_To_Lat_Usage.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Curve_Fit_To_Lat_Usage.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_Curve_Fit_To_Lat_Usage.Location = New System.Drawing.Point(509, 201)
        Me.btn_Curve_Fit_To_Lat_Usage.Name = "btn_Curve_Fit_To_Lat_Usage"
        Me.btn_Curve_Fit_To_Lat_Usage.Size = New System.Drawing.Size(106, 43)
        Me.btn_Curve_Fit_To_Lat_Usage.TabIndex = 228
        '
        'btn_Dump_Fit_Data
        '
        Me.btn_Dump_Fit_Data.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_Dump_Fit_Data.BackColor = System.Drawing.Color.Transparent
        Me.btn_Dump_Fit_Data.BackImage = Nothing
        Me.btn_Dump_Fit_Data.BaseColor = System.Drawing.Color.White
        Me.btn_Dump_Fit_Data.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150,Byte),Integer), CType(CType(150,Byte),Integer), CType(CType(150,Byte),Integer))
        Me.btn_Dump_Fit_Data.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_Dump_Fit_Data.ButtonText = "Fit Data to Notepad"
        Me.btn_Dump_Fit_Data.ForeColor = System.Drawing.Color.Black
        Me.btn_Dump_Fit_Data.GlowColor = System.Drawing.Color.White
        Me.btn_Dump_Fit_Data.Image = Nothing
        Me.btn_Dump_Fit_Data.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Dump_Fit_Data.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_Dump_Fit_Data.Location = New System.Drawing.Point(621, 201)
        Me.btn_Dump_Fit_Data.Name = "btn_Dump_Fit_Data"
        Me.btn_Dump_Fit_Data.Size = New System.Drawing.Size(142, 34)
        Me.btn_Dump_Fit_Data.TabIndex = 229
        '
        'btn_Read_from_CSV_File
        '
        Me.btn_Read_from_CSV_File.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_Read_from_CSV_File.BackColor = System.Drawing.Color.Transparent
        Me.btn_Read_from_CSV_File.BackImage = Nothing
        Me.btn_Read_from_CSV_File.BaseColor = System.Drawing.Color.White
        Me.btn_Read_from_CSV_File.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150,Byte),Integer), CType(CType(150,Byte),Integer), CType(CType(150,Byte),Integer))
        Me.btn_Read_from_CSV_File.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_Read_from_CSV_File.ButtonText = "Load From CSV"
        Me.btn_Read_from_CSV_File.ForeColor = System.Drawing.Color.Black
        Me.btn_Read_from_CSV_File.GlowColor = System.Drawing.Color.White
        Me.btn_Read_from_CSV_File.Image = Nothing
        Me.btn_Read_from_CSV_File.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Read_from_CSV_File.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_Read_from_CSV_File.Location = New System.Drawing.Point(769, 74)
        Me.btn_Read_from_CSV_File.Name = "btn_Read_from_CSV_File"
        Me.btn_Read_from_CSV_File.Size = New System.Drawing.Size(106, 34)
        Me.btn_Read_from_CSV_File.TabIndex = 230
        '
        'btn_Save_to_CSV_File
        '
        Me.btn_Save_to_CSV_File.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_Save_to_CSV_File.BackColor = System.Drawing.Color.Transparent
        Me.btn_Save_to_CSV_File.BackImage = Nothing
        Me.btn_Save_to_CSV_File.BaseColor = System.Drawing.Color.White
        Me.btn_Save_to_CSV_File.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150,Byte),Integer), CType(CType(150,Byte),Integer), CType(CType(150,Byte),Integer))
        Me.btn_Save_to_CSV_File.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_Save_to_CSV_File.ButtonText = "Save to CSV"
        Me.btn_Save_to_CSV_File.ForeColor = System.Drawing.Color.Black
        Me.btn_Save_to_CSV_File.GlowColor = System.Drawing.Color.White
        Me.btn_Save_to_CSV_File.Image = Nothing
        Me.btn_Save_to_CSV_File.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Save_to_CSV_File.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_Save_to_CSV_File.Location = New System.Drawing.Point(769, 114)
        Me.btn_Save_to_CSV_File.Name = "btn_Save_to_CSV_File"
        Me.btn_Save_to_CSV_File.Size = New System.Drawing.Size(106, 34)
        Me.btn_Save_to_CSV_File.TabIndex = 231
        '
        'PressureBuildData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.btn_Save_to_CSV_File)
        Me.Controls.Add(Me.btn_Read_from_CSV_File)
        Me.Controls.Add(Me.btn_Dump_Fit_Data)
        Me.Controls.Add(Me.btn_Curve_Fit_To_Lat_Usage)
        Me.Controls.Add(Me.btn_Curve_Fit_to_Graph)
        Me.Controls.Add(Me.btn_GenerateGraph)
        Me.Controls.Add(Me.btn_ClearData)
        Me.Controls.Add(Me.panel_PB_Data)
        Me.Controls.Add(Me.panel_Curve_Fit)
        Me.Name = "PressureBuildData"
        Me.Size = New System.Drawing.Size(896, 276)
        Me.panel_PB_Data.ResumeLayout(false)
        Me.panel_PB_Data.PerformLayout
        Me.panel_Curve_Fit.ResumeLayout(false)
        Me.panel_Curve_Fit.PerformLayout
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents rbut_3rd_Order As System.Windows.Forms.RadioButton
    Friend WithEvents rbut_2nd_Order As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents panel_PB_Data As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rbut_1st_Order As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tbox_RR_C As System.Windows.Forms.TextBox
    Friend WithEvents tbox_LR_C As System.Windows.Forms.TextBox
    Friend WithEvents tbox_RF_C As System.Windows.Forms.TextBox
    Friend WithEvents tbox_LF_C As System.Windows.Forms.TextBox
    Friend WithEvents tbox_RR_X As System.Windows.Forms.TextBox
    Friend WithEvents tbox_LR_X As System.Windows.Forms.TextBox
    Friend WithEvents panel_Curve_Fit As System.Windows.Forms.Panel
    Friend WithEvents tbox_RF_X As System.Windows.Forms.TextBox
    Friend WithEvents tbox_LF_X As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tbox_RR_X2 As System.Windows.Forms.TextBox
    Friend WithEvents tbox_LR_X2 As System.Windows.Forms.TextBox
    Friend WithEvents tbox_RF_X2 As System.Windows.Forms.TextBox
    Friend WithEvents tbox_LF_X2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbox_RR_X3 As System.Windows.Forms.TextBox
    Friend WithEvents tbox_LR_X3 As System.Windows.Forms.TextBox
    Friend WithEvents tbox_RF_X3 As System.Windows.Forms.TextBox
    Friend WithEvents tbox_LF_X3 As System.Windows.Forms.TextBox
    Friend WithEvents btn_ClearData As NorleLor.VistaButtons.VistaButton
    Friend WithEvents btn_GenerateGraph As NorleLor.VistaButtons.VistaButton
    Friend WithEvents btn_Curve_Fit_to_Graph As NorleLor.VistaButtons.VistaButton
    Friend WithEvents btn_Curve_Fit_To_Lat_Usage As NorleLor.VistaButtons.VistaButton
    Friend WithEvents btn_Dump_Fit_Data As NorleLor.VistaButtons.VistaButton
    Friend WithEvents btn_Read_from_CSV_File As NorleLor.VistaButtons.VistaButton
    Friend WithEvents btn_Save_to_CSV_File As NorleLor.VistaButtons.VistaButton

End Class
