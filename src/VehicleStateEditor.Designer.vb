Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VehicleStateEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <DebuggerNonUserCode()> _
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
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VehicleStateEditor))
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CornerBox = New System.Windows.Forms.ComboBox()
        Me.LocationBox = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.VerticalLoad_LF = New QUASATOR_FilteredTextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.QuasaTor_FilteredTextBox1 = New QUASATOR_FilteredTextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.QuasaTor_FilteredTextBox2 = New QUASATOR_FilteredTextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.QuasaTor_FilteredTextBox3 = New QUASATOR_FilteredTextBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.QuasaTor_FilteredTextBox12 = New QUASATOR_FilteredTextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.QuasaTor_FilteredTextBox4 = New QUASATOR_FilteredTextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.QuasaTor_FilteredTextBox5 = New QUASATOR_FilteredTextBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.QuasaTor_FilteredTextBox6 = New QUASATOR_FilteredTextBox()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.QuasaTor_FilteredTextBox21 = New QUASATOR_FilteredTextBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.QuasaTor_FilteredTextBox7 = New QUASATOR_FilteredTextBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.QuasaTor_FilteredTextBox8 = New QUASATOR_FilteredTextBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.QuasaTor_FilteredTextBox9 = New QUASATOR_FilteredTextBox()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.QuasaTor_FilteredTextBox16 = New QUASATOR_FilteredTextBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.QuasaTor_FilteredTextBox10 = New QUASATOR_FilteredTextBox()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.QuasaTor_FilteredTextBox11 = New QUASATOR_FilteredTextBox()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.QuasaTor_FilteredTextBox13 = New QUASATOR_FilteredTextBox()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.QuasaTor_FilteredTextBox14 = New QUASATOR_FilteredTextBox()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.QuasaTor_FilteredTextBox15 = New QUASATOR_FilteredTextBox()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.QuasaTor_FilteredTextBox17 = New QUASATOR_FilteredTextBox()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label21
        '
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(20, 33)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(56, 16)
        Me.Label21.TabIndex = 38
        Me.Label21.Text = "Location:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'CornerBox
        '
        Me.CornerBox.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CornerBox.BackColor = System.Drawing.SystemColors.Window
        Me.CornerBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CornerBox.Items.AddRange(New Object() {"T1", "T2", "T3", "T4", "T5", "T6", "T7", "T8", "T9", "T10", "T11", "T12", "T13", "T14", "T15", "Custom"})
        Me.CornerBox.Location = New System.Drawing.Point(82, 32)
        Me.CornerBox.Name = "CornerBox"
        Me.CornerBox.Size = New System.Drawing.Size(56, 21)
        Me.CornerBox.TabIndex = 0
        Me.CornerBox.TabStop = False
        '
        'LocationBox
        '
        Me.LocationBox.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LocationBox.BackColor = System.Drawing.SystemColors.Window
        Me.LocationBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LocationBox.Items.AddRange(New Object() {"Early Entry", "Entry", "Apex", "Exit", "Late Exit", "Custom"})
        Me.LocationBox.Location = New System.Drawing.Point(146, 32)
        Me.LocationBox.Name = "LocationBox"
        Me.LocationBox.Size = New System.Drawing.Size(96, 21)
        Me.LocationBox.TabIndex = 1
        Me.LocationBox.TabStop = False
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(267, 29)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "Vehicle States"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label7.Location = New System.Drawing.Point(10, 337)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 16)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "Longitudinal Accel. (g)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label4.Location = New System.Drawing.Point(34, 313)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 16)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "Lateral Accel. (g)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.Location = New System.Drawing.Point(58, 289)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Speed (mph)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(18, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 16)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "Left Front"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.Location = New System.Drawing.Point(95, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 16)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Vert. Load (lb)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.Location = New System.Drawing.Point(95, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 16)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Camber (deg)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label5.Location = New System.Drawing.Point(95, 95)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 16)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Slip Angle (deg)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label6.Location = New System.Drawing.Point(95, 143)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 16)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Slip Ratio (%)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(178, 55)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 16)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Right Front"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label11.Location = New System.Drawing.Point(95, 260)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(79, 16)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Slip Ratio (%)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label14.Location = New System.Drawing.Point(95, 188)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(79, 16)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Vert. Load (lb)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label15.Location = New System.Drawing.Point(95, 212)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(79, 16)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "Slip Angle (deg)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label16.Location = New System.Drawing.Point(95, 236)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(79, 16)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "Camber (deg)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(18, 172)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(69, 16)
        Me.Label17.TabIndex = 31
        Me.Label17.Text = "Left Rear"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(177, 172)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(76, 16)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "Right Rear"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.VerticalLoad_LF)
        Me.Panel1.Location = New System.Drawing.Point(13, 74)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(76, 22)
        Me.Panel1.TabIndex = 0
        '
        'VerticalLoad_LF
        '
        Me.VerticalLoad_LF.BackColor = System.Drawing.Color.White
        Me.VerticalLoad_LF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VerticalLoad_LF.Location = New System.Drawing.Point(-2, 2)
        Me.VerticalLoad_LF.Name = "VerticalLoad_LF"
        Me.VerticalLoad_LF.Size = New System.Drawing.Size(74, 13)
        Me.VerticalLoad_LF.TabIndex = 0
        Me.VerticalLoad_LF.Tag = "1_1"
        Me.VerticalLoad_LF.Text = "0.0"
        Me.VerticalLoad_LF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.VerticalLoad_LF.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.VerticalLoad_LF.ValueToStringFunction = Nothing
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.QuasaTor_FilteredTextBox1)
        Me.Panel2.Location = New System.Drawing.Point(181, 73)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(76, 22)
        Me.Panel2.TabIndex = 4
        '
        'QuasaTor_FilteredTextBox1
        '
        Me.QuasaTor_FilteredTextBox1.BackColor = System.Drawing.Color.White
        Me.QuasaTor_FilteredTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.QuasaTor_FilteredTextBox1.Location = New System.Drawing.Point(-2, 2)
        Me.QuasaTor_FilteredTextBox1.Name = "QuasaTor_FilteredTextBox1"
        Me.QuasaTor_FilteredTextBox1.Size = New System.Drawing.Size(74, 13)
        Me.QuasaTor_FilteredTextBox1.TabIndex = 0
        Me.QuasaTor_FilteredTextBox1.Tag = "1_2"
        Me.QuasaTor_FilteredTextBox1.Text = "0.0"
        Me.QuasaTor_FilteredTextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.QuasaTor_FilteredTextBox1.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.QuasaTor_FilteredTextBox1.ValueToStringFunction = Nothing
        '
        'Panel3
        '
        Me.Panel3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.QuasaTor_FilteredTextBox2)
        Me.Panel3.Location = New System.Drawing.Point(13, 191)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(76, 22)
        Me.Panel3.TabIndex = 8
        '
        'QuasaTor_FilteredTextBox2
        '
        Me.QuasaTor_FilteredTextBox2.BackColor = System.Drawing.Color.White
        Me.QuasaTor_FilteredTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.QuasaTor_FilteredTextBox2.Location = New System.Drawing.Point(-2, 2)
        Me.QuasaTor_FilteredTextBox2.Name = "QuasaTor_FilteredTextBox2"
        Me.QuasaTor_FilteredTextBox2.Size = New System.Drawing.Size(74, 13)
        Me.QuasaTor_FilteredTextBox2.TabIndex = 0
        Me.QuasaTor_FilteredTextBox2.Tag = "1_3"
        Me.QuasaTor_FilteredTextBox2.Text = "0.0"
        Me.QuasaTor_FilteredTextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.QuasaTor_FilteredTextBox2.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.QuasaTor_FilteredTextBox2.ValueToStringFunction = Nothing
        '
        'Panel4
        '
        Me.Panel4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.QuasaTor_FilteredTextBox3)
        Me.Panel4.Location = New System.Drawing.Point(179, 191)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(76, 22)
        Me.Panel4.TabIndex = 12
        '
        'QuasaTor_FilteredTextBox3
        '
        Me.QuasaTor_FilteredTextBox3.BackColor = System.Drawing.Color.White
        Me.QuasaTor_FilteredTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.QuasaTor_FilteredTextBox3.Location = New System.Drawing.Point(-2, 2)
        Me.QuasaTor_FilteredTextBox3.Name = "QuasaTor_FilteredTextBox3"
        Me.QuasaTor_FilteredTextBox3.Size = New System.Drawing.Size(74, 13)
        Me.QuasaTor_FilteredTextBox3.TabIndex = 0
        Me.QuasaTor_FilteredTextBox3.Tag = "1_4"
        Me.QuasaTor_FilteredTextBox3.Text = "0.0"
        Me.QuasaTor_FilteredTextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.QuasaTor_FilteredTextBox3.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.QuasaTor_FilteredTextBox3.ValueToStringFunction = Nothing
        '
        'Panel9
        '
        Me.Panel9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel9.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel9.BackColor = System.Drawing.Color.White
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel9.Controls.Add(Me.QuasaTor_FilteredTextBox12)
        Me.Panel9.Location = New System.Drawing.Point(13, 96)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(76, 22)
        Me.Panel9.TabIndex = 1
        Me.Panel9.Tag = ""
        '
        'QuasaTor_FilteredTextBox12
        '
        Me.QuasaTor_FilteredTextBox12.BackColor = System.Drawing.Color.White
        Me.QuasaTor_FilteredTextBox12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.QuasaTor_FilteredTextBox12.Location = New System.Drawing.Point(-2, 2)
        Me.QuasaTor_FilteredTextBox12.Name = "QuasaTor_FilteredTextBox12"
        Me.QuasaTor_FilteredTextBox12.Size = New System.Drawing.Size(74, 13)
        Me.QuasaTor_FilteredTextBox12.TabIndex = 0
        Me.QuasaTor_FilteredTextBox12.Tag = "3_1"
        Me.QuasaTor_FilteredTextBox12.Text = "0.0"
        Me.QuasaTor_FilteredTextBox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.QuasaTor_FilteredTextBox12.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.QuasaTor_FilteredTextBox12.ValueToStringFunction = Nothing
        '
        'Panel5
        '
        Me.Panel5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.QuasaTor_FilteredTextBox4)
        Me.Panel5.Location = New System.Drawing.Point(181, 94)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(76, 22)
        Me.Panel5.TabIndex = 5
        Me.Panel5.Tag = ""
        '
        'QuasaTor_FilteredTextBox4
        '
        Me.QuasaTor_FilteredTextBox4.BackColor = System.Drawing.Color.White
        Me.QuasaTor_FilteredTextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.QuasaTor_FilteredTextBox4.Location = New System.Drawing.Point(-2, 2)
        Me.QuasaTor_FilteredTextBox4.Name = "QuasaTor_FilteredTextBox4"
        Me.QuasaTor_FilteredTextBox4.Size = New System.Drawing.Size(74, 13)
        Me.QuasaTor_FilteredTextBox4.TabIndex = 0
        Me.QuasaTor_FilteredTextBox4.Tag = "3_2"
        Me.QuasaTor_FilteredTextBox4.Text = "0.0"
        Me.QuasaTor_FilteredTextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.QuasaTor_FilteredTextBox4.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.QuasaTor_FilteredTextBox4.ValueToStringFunction = Nothing
        '
        'Panel6
        '
        Me.Panel6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.QuasaTor_FilteredTextBox5)
        Me.Panel6.Location = New System.Drawing.Point(13, 213)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(76, 22)
        Me.Panel6.TabIndex = 9
        Me.Panel6.Tag = ""
        '
        'QuasaTor_FilteredTextBox5
        '
        Me.QuasaTor_FilteredTextBox5.BackColor = System.Drawing.Color.White
        Me.QuasaTor_FilteredTextBox5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.QuasaTor_FilteredTextBox5.Location = New System.Drawing.Point(-2, 2)
        Me.QuasaTor_FilteredTextBox5.Name = "QuasaTor_FilteredTextBox5"
        Me.QuasaTor_FilteredTextBox5.Size = New System.Drawing.Size(74, 13)
        Me.QuasaTor_FilteredTextBox5.TabIndex = 0
        Me.QuasaTor_FilteredTextBox5.Tag = "3_3"
        Me.QuasaTor_FilteredTextBox5.Text = "0.0"
        Me.QuasaTor_FilteredTextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.QuasaTor_FilteredTextBox5.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.QuasaTor_FilteredTextBox5.ValueToStringFunction = Nothing
        '
        'Panel7
        '
        Me.Panel7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel7.BackColor = System.Drawing.Color.White
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.QuasaTor_FilteredTextBox6)
        Me.Panel7.Location = New System.Drawing.Point(179, 212)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(76, 22)
        Me.Panel7.TabIndex = 13
        Me.Panel7.Tag = ""
        '
        'QuasaTor_FilteredTextBox6
        '
        Me.QuasaTor_FilteredTextBox6.BackColor = System.Drawing.Color.White
        Me.QuasaTor_FilteredTextBox6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.QuasaTor_FilteredTextBox6.Location = New System.Drawing.Point(-2, 2)
        Me.QuasaTor_FilteredTextBox6.Name = "QuasaTor_FilteredTextBox6"
        Me.QuasaTor_FilteredTextBox6.Size = New System.Drawing.Size(74, 13)
        Me.QuasaTor_FilteredTextBox6.TabIndex = 0
        Me.QuasaTor_FilteredTextBox6.Tag = "3_4"
        Me.QuasaTor_FilteredTextBox6.Text = "0.0"
        Me.QuasaTor_FilteredTextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.QuasaTor_FilteredTextBox6.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.QuasaTor_FilteredTextBox6.ValueToStringFunction = Nothing
        '
        'Panel24
        '
        Me.Panel24.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel24.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel24.BackColor = System.Drawing.Color.White
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel24.Controls.Add(Me.QuasaTor_FilteredTextBox21)
        Me.Panel24.Location = New System.Drawing.Point(13, 118)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(76, 22)
        Me.Panel24.TabIndex = 2
        Me.Panel24.Tag = ""
        '
        'QuasaTor_FilteredTextBox21
        '
        Me.QuasaTor_FilteredTextBox21.BackColor = System.Drawing.Color.White
        Me.QuasaTor_FilteredTextBox21.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.QuasaTor_FilteredTextBox21.Location = New System.Drawing.Point(-2, 2)
        Me.QuasaTor_FilteredTextBox21.Name = "QuasaTor_FilteredTextBox21"
        Me.QuasaTor_FilteredTextBox21.Size = New System.Drawing.Size(74, 13)
        Me.QuasaTor_FilteredTextBox21.TabIndex = 0
        Me.QuasaTor_FilteredTextBox21.Tag = "2_1"
        Me.QuasaTor_FilteredTextBox21.Text = "0.0"
        Me.QuasaTor_FilteredTextBox21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.QuasaTor_FilteredTextBox21.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.QuasaTor_FilteredTextBox21.ValueToStringFunction = Nothing
        '
        'Panel8
        '
        Me.Panel8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel8.BackColor = System.Drawing.Color.White
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.QuasaTor_FilteredTextBox7)
        Me.Panel8.Location = New System.Drawing.Point(181, 116)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(76, 22)
        Me.Panel8.TabIndex = 6
        Me.Panel8.Tag = ""
        '
        'QuasaTor_FilteredTextBox7
        '
        Me.QuasaTor_FilteredTextBox7.BackColor = System.Drawing.Color.White
        Me.QuasaTor_FilteredTextBox7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.QuasaTor_FilteredTextBox7.Location = New System.Drawing.Point(-2, 2)
        Me.QuasaTor_FilteredTextBox7.Name = "QuasaTor_FilteredTextBox7"
        Me.QuasaTor_FilteredTextBox7.Size = New System.Drawing.Size(74, 13)
        Me.QuasaTor_FilteredTextBox7.TabIndex = 0
        Me.QuasaTor_FilteredTextBox7.Tag = "2_2"
        Me.QuasaTor_FilteredTextBox7.Text = "0.0"
        Me.QuasaTor_FilteredTextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.QuasaTor_FilteredTextBox7.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.QuasaTor_FilteredTextBox7.ValueToStringFunction = Nothing
        '
        'Panel10
        '
        Me.Panel10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel10.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel10.BackColor = System.Drawing.Color.White
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel10.Controls.Add(Me.QuasaTor_FilteredTextBox8)
        Me.Panel10.Location = New System.Drawing.Point(13, 235)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(76, 22)
        Me.Panel10.TabIndex = 10
        Me.Panel10.Tag = ""
        '
        'QuasaTor_FilteredTextBox8
        '
        Me.QuasaTor_FilteredTextBox8.BackColor = System.Drawing.Color.White
        Me.QuasaTor_FilteredTextBox8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.QuasaTor_FilteredTextBox8.Location = New System.Drawing.Point(-2, 2)
        Me.QuasaTor_FilteredTextBox8.Name = "QuasaTor_FilteredTextBox8"
        Me.QuasaTor_FilteredTextBox8.Size = New System.Drawing.Size(74, 13)
        Me.QuasaTor_FilteredTextBox8.TabIndex = 0
        Me.QuasaTor_FilteredTextBox8.Tag = "2_3"
        Me.QuasaTor_FilteredTextBox8.Text = "0.0"
        Me.QuasaTor_FilteredTextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.QuasaTor_FilteredTextBox8.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.QuasaTor_FilteredTextBox8.ValueToStringFunction = Nothing
        '
        'Panel11
        '
        Me.Panel11.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel11.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel11.BackColor = System.Drawing.Color.White
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Controls.Add(Me.QuasaTor_FilteredTextBox9)
        Me.Panel11.Location = New System.Drawing.Point(179, 234)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(76, 22)
        Me.Panel11.TabIndex = 14
        Me.Panel11.Tag = ""
        '
        'QuasaTor_FilteredTextBox9
        '
        Me.QuasaTor_FilteredTextBox9.BackColor = System.Drawing.Color.White
        Me.QuasaTor_FilteredTextBox9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.QuasaTor_FilteredTextBox9.Location = New System.Drawing.Point(-2, 2)
        Me.QuasaTor_FilteredTextBox9.Name = "QuasaTor_FilteredTextBox9"
        Me.QuasaTor_FilteredTextBox9.Size = New System.Drawing.Size(74, 13)
        Me.QuasaTor_FilteredTextBox9.TabIndex = 0
        Me.QuasaTor_FilteredTextBox9.Tag = "2_4"
        Me.QuasaTor_FilteredTextBox9.Text = "0.0"
        Me.QuasaTor_FilteredTextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.QuasaTor_FilteredTextBox9.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.QuasaTor_FilteredTextBox9.ValueToStringFunction = Nothing
        '
        'Panel20
        '
        Me.Panel20.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel20.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel20.BackColor = System.Drawing.Color.White
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel20.Controls.Add(Me.QuasaTor_FilteredTextBox16)
        Me.Panel20.Location = New System.Drawing.Point(13, 140)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(76, 22)
        Me.Panel20.TabIndex = 3
        Me.Panel20.Tag = ""
        '
        'QuasaTor_FilteredTextBox16
        '
        Me.QuasaTor_FilteredTextBox16.BackColor = System.Drawing.Color.White
        Me.QuasaTor_FilteredTextBox16.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.QuasaTor_FilteredTextBox16.Location = New System.Drawing.Point(-2, 2)
        Me.QuasaTor_FilteredTextBox16.Name = "QuasaTor_FilteredTextBox16"
        Me.QuasaTor_FilteredTextBox16.Size = New System.Drawing.Size(74, 13)
        Me.QuasaTor_FilteredTextBox16.TabIndex = 0
        Me.QuasaTor_FilteredTextBox16.Tag = "4_1"
        Me.QuasaTor_FilteredTextBox16.Text = "0.0"
        Me.QuasaTor_FilteredTextBox16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.QuasaTor_FilteredTextBox16.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.QuasaTor_FilteredTextBox16.ValueToStringFunction = Nothing
        '
        'Panel12
        '
        Me.Panel12.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel12.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel12.BackColor = System.Drawing.Color.White
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel12.Controls.Add(Me.QuasaTor_FilteredTextBox10)
        Me.Panel12.Location = New System.Drawing.Point(181, 138)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(76, 22)
        Me.Panel12.TabIndex = 7
        Me.Panel12.Tag = ""
        '
        'QuasaTor_FilteredTextBox10
        '
        Me.QuasaTor_FilteredTextBox10.BackColor = System.Drawing.Color.White
        Me.QuasaTor_FilteredTextBox10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.QuasaTor_FilteredTextBox10.Location = New System.Drawing.Point(-2, 2)
        Me.QuasaTor_FilteredTextBox10.Name = "QuasaTor_FilteredTextBox10"
        Me.QuasaTor_FilteredTextBox10.Size = New System.Drawing.Size(74, 13)
        Me.QuasaTor_FilteredTextBox10.TabIndex = 0
        Me.QuasaTor_FilteredTextBox10.Tag = "4_2"
        Me.QuasaTor_FilteredTextBox10.Text = "0.0"
        Me.QuasaTor_FilteredTextBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.QuasaTor_FilteredTextBox10.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.QuasaTor_FilteredTextBox10.ValueToStringFunction = Nothing
        '
        'Panel13
        '
        Me.Panel13.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel13.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel13.BackColor = System.Drawing.Color.White
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel13.Controls.Add(Me.QuasaTor_FilteredTextBox11)
        Me.Panel13.Location = New System.Drawing.Point(13, 257)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(76, 22)
        Me.Panel13.TabIndex = 11
        Me.Panel13.Tag = ""
        '
        'QuasaTor_FilteredTextBox11
        '
        Me.QuasaTor_FilteredTextBox11.BackColor = System.Drawing.Color.White
        Me.QuasaTor_FilteredTextBox11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.QuasaTor_FilteredTextBox11.Location = New System.Drawing.Point(-2, 2)
        Me.QuasaTor_FilteredTextBox11.Name = "QuasaTor_FilteredTextBox11"
        Me.QuasaTor_FilteredTextBox11.Size = New System.Drawing.Size(74, 13)
        Me.QuasaTor_FilteredTextBox11.TabIndex = 0
        Me.QuasaTor_FilteredTextBox11.Tag = "4_3"
        Me.QuasaTor_FilteredTextBox11.Text = "0.0"
        Me.QuasaTor_FilteredTextBox11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.QuasaTor_FilteredTextBox11.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.QuasaTor_FilteredTextBox11.ValueToStringFunction = Nothing
        '
        'Panel14
        '
        Me.Panel14.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel14.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel14.BackColor = System.Drawing.Color.White
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel14.Controls.Add(Me.QuasaTor_FilteredTextBox13)
        Me.Panel14.Location = New System.Drawing.Point(179, 256)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(76, 22)
        Me.Panel14.TabIndex = 15
        Me.Panel14.Tag = ""
        '
        'QuasaTor_FilteredTextBox13
        '
        Me.QuasaTor_FilteredTextBox13.BackColor = System.Drawing.Color.White
        Me.QuasaTor_FilteredTextBox13.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.QuasaTor_FilteredTextBox13.Location = New System.Drawing.Point(-2, 2)
        Me.QuasaTor_FilteredTextBox13.Name = "QuasaTor_FilteredTextBox13"
        Me.QuasaTor_FilteredTextBox13.Size = New System.Drawing.Size(74, 13)
        Me.QuasaTor_FilteredTextBox13.TabIndex = 0
        Me.QuasaTor_FilteredTextBox13.Tag = "4_4"
        Me.QuasaTor_FilteredTextBox13.Text = "0.0"
        Me.QuasaTor_FilteredTextBox13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.QuasaTor_FilteredTextBox13.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.QuasaTor_FilteredTextBox13.ValueToStringFunction = Nothing
        '
        'Panel15
        '
        Me.Panel15.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel15.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel15.BackColor = System.Drawing.Color.White
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel15.Controls.Add(Me.QuasaTor_FilteredTextBox14)
        Me.Panel15.Location = New System.Drawing.Point(146, 289)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(76, 22)
        Me.Panel15.TabIndex = 16
        Me.Panel15.Tag = ""
        '
        'QuasaTor_FilteredTextBox14
        '
        Me.QuasaTor_FilteredTextBox14.BackColor = System.Drawing.Color.White
        Me.QuasaTor_FilteredTextBox14.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.QuasaTor_FilteredTextBox14.Location = New System.Drawing.Point(-2, 2)
        Me.QuasaTor_FilteredTextBox14.Name = "QuasaTor_FilteredTextBox14"
        Me.QuasaTor_FilteredTextBox14.Size = New System.Drawing.Size(74, 13)
        Me.QuasaTor_FilteredTextBox14.TabIndex = 0
        Me.QuasaTor_FilteredTextBox14.Tag = "5_4"
        Me.QuasaTor_FilteredTextBox14.Text = "0.0"
        Me.QuasaTor_FilteredTextBox14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.QuasaTor_FilteredTextBox14.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.QuasaTor_FilteredTextBox14.ValueToStringFunction = Nothing
        '
        'Panel16
        '
        Me.Panel16.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel16.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel16.BackColor = System.Drawing.Color.White
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel16.Controls.Add(Me.QuasaTor_FilteredTextBox15)
        Me.Panel16.Location = New System.Drawing.Point(146, 311)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(76, 22)
        Me.Panel16.TabIndex = 17
        Me.Panel16.Tag = ""
        '
        'QuasaTor_FilteredTextBox15
        '
        Me.QuasaTor_FilteredTextBox15.BackColor = System.Drawing.Color.White
        Me.QuasaTor_FilteredTextBox15.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.QuasaTor_FilteredTextBox15.Location = New System.Drawing.Point(-2, 2)
        Me.QuasaTor_FilteredTextBox15.Name = "QuasaTor_FilteredTextBox15"
        Me.QuasaTor_FilteredTextBox15.Size = New System.Drawing.Size(74, 13)
        Me.QuasaTor_FilteredTextBox15.TabIndex = 0
        Me.QuasaTor_FilteredTextBox15.Tag = "6_1"
        Me.QuasaTor_FilteredTextBox15.Text = "0.0"
        Me.QuasaTor_FilteredTextBox15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.QuasaTor_FilteredTextBox15.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.QuasaTor_FilteredTextBox15.ValueToStringFunction = Nothing
        '
        'Panel17
        '
        Me.Panel17.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel17.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel17.BackColor = System.Drawing.Color.White
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel17.Controls.Add(Me.QuasaTor_FilteredTextBox17)
        Me.Panel17.Location = New System.Drawing.Point(146, 333)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(76, 22)
        Me.Panel17.TabIndex = 18
        Me.Panel17.Tag = ""
        '
        'QuasaTor_FilteredTextBox17
        '
        Me.QuasaTor_FilteredTextBox17.BackColor = System.Drawing.Color.White
        Me.QuasaTor_FilteredTextBox17.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.QuasaTor_FilteredTextBox17.Location = New System.Drawing.Point(-2, 2)
        Me.QuasaTor_FilteredTextBox17.Name = "QuasaTor_FilteredTextBox17"
        Me.QuasaTor_FilteredTextBox17.Size = New System.Drawing.Size(74, 13)
        Me.QuasaTor_FilteredTextBox17.TabIndex = 0
        Me.QuasaTor_FilteredTextBox17.Tag = "7_1"
        Me.QuasaTor_FilteredTextBox17.Text = "0.0"
        Me.QuasaTor_FilteredTextBox17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.QuasaTor_FilteredTextBox17.ValidateType = QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.QuasaTor_FilteredTextBox17.ValueToStringFunction = Nothing
        '
        'VehicleStateEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.Panel16)
        Me.Controls.Add(Me.Panel15)
        Me.Controls.Add(Me.Panel14)
        Me.Controls.Add(Me.Panel13)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Panel20)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel24)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.CornerBox)
        Me.Controls.Add(Me.LocationBox)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label20)
        Me.DoubleBuffered = True
        Me.Name = "VehicleStateEditor"
        Me.Size = New System.Drawing.Size(267, 364)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents CornerBox As System.Windows.Forms.ComboBox
    Friend WithEvents LocationBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents VerticalLoad_LF As QUASATOR_FilteredTextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents QuasaTor_FilteredTextBox1 As QUASATOR_FilteredTextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents QuasaTor_FilteredTextBox3 As QUASATOR_FilteredTextBox
    Friend WithEvents QuasaTor_FilteredTextBox2 As QUASATOR_FilteredTextBox
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents QuasaTor_FilteredTextBox12 As QUASATOR_FilteredTextBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents QuasaTor_FilteredTextBox4 As QUASATOR_FilteredTextBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents QuasaTor_FilteredTextBox5 As QUASATOR_FilteredTextBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents QuasaTor_FilteredTextBox6 As QUASATOR_FilteredTextBox
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents QuasaTor_FilteredTextBox21 As QUASATOR_FilteredTextBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents QuasaTor_FilteredTextBox7 As QUASATOR_FilteredTextBox
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents QuasaTor_FilteredTextBox8 As QUASATOR_FilteredTextBox
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents QuasaTor_FilteredTextBox9 As QUASATOR_FilteredTextBox
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents QuasaTor_FilteredTextBox16 As QUASATOR_FilteredTextBox
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents QuasaTor_FilteredTextBox10 As QUASATOR_FilteredTextBox
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents QuasaTor_FilteredTextBox11 As QUASATOR_FilteredTextBox
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents QuasaTor_FilteredTextBox13 As QUASATOR_FilteredTextBox
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents QuasaTor_FilteredTextBox14 As QUASATOR_FilteredTextBox
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents QuasaTor_FilteredTextBox15 As QUASATOR_FilteredTextBox
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents QuasaTor_FilteredTextBox17 As QUASATOR_FilteredTextBox

End Class
