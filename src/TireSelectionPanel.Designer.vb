<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TireSelectionPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblPsi1 = New System.Windows.Forms.Label()
        Me.lblDNum10 = New System.Windows.Forms.Label()
        Me.lblDNum9 = New System.Windows.Forms.Label()
        Me.lblDNum8 = New System.Windows.Forms.Label()
        Me.lblDNum7 = New System.Windows.Forms.Label()
        Me.lblDNum6 = New System.Windows.Forms.Label()
        Me.lblDNum5 = New System.Windows.Forms.Label()
        Me.lblDNum4 = New System.Windows.Forms.Label()
        Me.lblDNum3 = New System.Windows.Forms.Label()
        Me.lblDNum2 = New System.Windows.Forms.Label()
        Me.lblDNum1 = New System.Windows.Forms.Label()
        Me.lblYear10 = New System.Windows.Forms.Label()
        Me.lblYear9 = New System.Windows.Forms.Label()
        Me.lblYear8 = New System.Windows.Forms.Label()
        Me.lblYear7 = New System.Windows.Forms.Label()
        Me.lblYear6 = New System.Windows.Forms.Label()
        Me.lblYear5 = New System.Windows.Forms.Label()
        Me.lblYear4 = New System.Windows.Forms.Label()
        Me.lblYear3 = New System.Windows.Forms.Label()
        Me.lblYear2 = New System.Windows.Forms.Label()
        Me.lblYear1 = New System.Windows.Forms.Label()
        Me.lblPsi7 = New System.Windows.Forms.Label()
        Me.lblPsi3 = New System.Windows.Forms.Label()
        Me.lblPsi4 = New System.Windows.Forms.Label()
        Me.lblPsi8 = New System.Windows.Forms.Label()
        Me.lblPsi9 = New System.Windows.Forms.Label()
        Me.lblPsi6 = New System.Windows.Forms.Label()
        Me.lblPsi5 = New System.Windows.Forms.Label()
        Me.lblPsi10 = New System.Windows.Forms.Label()
        Me.lblPsi2 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.CheckBox10)
        Me.Panel1.Controls.Add(Me.CheckBox9)
        Me.Panel1.Controls.Add(Me.CheckBox8)
        Me.Panel1.Controls.Add(Me.CheckBox7)
        Me.Panel1.Controls.Add(Me.CheckBox6)
        Me.Panel1.Controls.Add(Me.CheckBox5)
        Me.Panel1.Controls.Add(Me.CheckBox4)
        Me.Panel1.Controls.Add(Me.CheckBox3)
        Me.Panel1.Controls.Add(Me.CheckBox2)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.lblPsi1)
        Me.Panel1.Controls.Add(Me.lblDNum10)
        Me.Panel1.Controls.Add(Me.lblDNum9)
        Me.Panel1.Controls.Add(Me.lblDNum8)
        Me.Panel1.Controls.Add(Me.lblDNum7)
        Me.Panel1.Controls.Add(Me.lblDNum6)
        Me.Panel1.Controls.Add(Me.lblDNum5)
        Me.Panel1.Controls.Add(Me.lblDNum4)
        Me.Panel1.Controls.Add(Me.lblDNum3)
        Me.Panel1.Controls.Add(Me.lblDNum2)
        Me.Panel1.Controls.Add(Me.lblDNum1)
        Me.Panel1.Controls.Add(Me.lblYear10)
        Me.Panel1.Controls.Add(Me.lblYear9)
        Me.Panel1.Controls.Add(Me.lblYear8)
        Me.Panel1.Controls.Add(Me.lblYear7)
        Me.Panel1.Controls.Add(Me.lblYear6)
        Me.Panel1.Controls.Add(Me.lblYear5)
        Me.Panel1.Controls.Add(Me.lblYear4)
        Me.Panel1.Controls.Add(Me.lblYear3)
        Me.Panel1.Controls.Add(Me.lblYear2)
        Me.Panel1.Controls.Add(Me.lblYear1)
        Me.Panel1.Controls.Add(Me.lblPsi7)
        Me.Panel1.Controls.Add(Me.lblPsi3)
        Me.Panel1.Controls.Add(Me.lblPsi4)
        Me.Panel1.Controls.Add(Me.lblPsi8)
        Me.Panel1.Controls.Add(Me.lblPsi9)
        Me.Panel1.Controls.Add(Me.lblPsi6)
        Me.Panel1.Controls.Add(Me.lblPsi5)
        Me.Panel1.Controls.Add(Me.lblPsi10)
        Me.Panel1.Controls.Add(Me.lblPsi2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(304, 244)
        Me.Panel1.TabIndex = 21
        '
        'CheckBox10
        '
        Me.CheckBox10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CheckBox10.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox10.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox10.Location = New System.Drawing.Point(0, 210)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(45, 16)
        Me.CheckBox10.TabIndex = 129
        Me.CheckBox10.Text = "10:"
        Me.CheckBox10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox10.UseVisualStyleBackColor = False
        '
        'CheckBox9
        '
        Me.CheckBox9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CheckBox9.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox9.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox9.Location = New System.Drawing.Point(3, 190)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(42, 16)
        Me.CheckBox9.TabIndex = 128
        Me.CheckBox9.Text = "9:"
        Me.CheckBox9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox9.UseVisualStyleBackColor = False
        '
        'CheckBox8
        '
        Me.CheckBox8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CheckBox8.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox8.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox8.Location = New System.Drawing.Point(3, 171)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(42, 16)
        Me.CheckBox8.TabIndex = 127
        Me.CheckBox8.Text = "8:"
        Me.CheckBox8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox8.UseVisualStyleBackColor = False
        '
        'CheckBox7
        '
        Me.CheckBox7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CheckBox7.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox7.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox7.Location = New System.Drawing.Point(3, 152)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(42, 16)
        Me.CheckBox7.TabIndex = 126
        Me.CheckBox7.Text = "7:"
        Me.CheckBox7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox7.UseVisualStyleBackColor = False
        '
        'CheckBox6
        '
        Me.CheckBox6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CheckBox6.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox6.Location = New System.Drawing.Point(3, 133)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(42, 16)
        Me.CheckBox6.TabIndex = 125
        Me.CheckBox6.Text = "6:"
        Me.CheckBox6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox6.UseVisualStyleBackColor = False
        '
        'CheckBox5
        '
        Me.CheckBox5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CheckBox5.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox5.Location = New System.Drawing.Point(3, 114)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(42, 16)
        Me.CheckBox5.TabIndex = 124
        Me.CheckBox5.Text = "5:"
        Me.CheckBox5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox5.UseVisualStyleBackColor = False
        '
        'CheckBox4
        '
        Me.CheckBox4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CheckBox4.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.Location = New System.Drawing.Point(3, 95)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(42, 16)
        Me.CheckBox4.TabIndex = 123
        Me.CheckBox4.Text = "4:"
        Me.CheckBox4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox4.UseVisualStyleBackColor = False
        '
        'CheckBox3
        '
        Me.CheckBox3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CheckBox3.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.Location = New System.Drawing.Point(3, 76)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(42, 16)
        Me.CheckBox3.TabIndex = 122
        Me.CheckBox3.Text = "3:"
        Me.CheckBox3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox3.UseVisualStyleBackColor = False
        '
        'CheckBox2
        '
        Me.CheckBox2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(3, 57)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(42, 16)
        Me.CheckBox2.TabIndex = 121
        Me.CheckBox2.Text = "2:"
        Me.CheckBox2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(3, 38)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(42, 16)
        Me.CheckBox1.TabIndex = 120
        Me.CheckBox1.Text = "1:"
        Me.CheckBox1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(261, 12)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(38, 20)
        Me.Label14.TabIndex = 119
        Me.Label14.Text = "PSI"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(87, 12)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(172, 16)
        Me.Label13.TabIndex = 118
        Me.Label13.Text = "Construction"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(50, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(38, 16)
        Me.Label12.TabIndex = 117
        Me.Label12.Text = "Year"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPsi1
        '
        Me.lblPsi1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblPsi1.BackColor = System.Drawing.Color.White
        Me.lblPsi1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPsi1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPsi1.Location = New System.Drawing.Point(258, 36)
        Me.lblPsi1.Name = "lblPsi1"
        Me.lblPsi1.Size = New System.Drawing.Size(38, 20)
        Me.lblPsi1.TabIndex = 30
        Me.lblPsi1.Tag = "Data"
        Me.lblPsi1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDNum10
        '
        Me.lblDNum10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDNum10.BackColor = System.Drawing.Color.White
        Me.lblDNum10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDNum10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDNum10.Location = New System.Drawing.Point(87, 207)
        Me.lblDNum10.Name = "lblDNum10"
        Me.lblDNum10.Size = New System.Drawing.Size(172, 20)
        Me.lblDNum10.TabIndex = 29
        Me.lblDNum10.Tag = "Data"
        Me.lblDNum10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDNum9
        '
        Me.lblDNum9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDNum9.BackColor = System.Drawing.Color.White
        Me.lblDNum9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDNum9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDNum9.Location = New System.Drawing.Point(87, 188)
        Me.lblDNum9.Name = "lblDNum9"
        Me.lblDNum9.Size = New System.Drawing.Size(172, 20)
        Me.lblDNum9.TabIndex = 28
        Me.lblDNum9.Tag = "Data"
        Me.lblDNum9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDNum8
        '
        Me.lblDNum8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDNum8.BackColor = System.Drawing.Color.White
        Me.lblDNum8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDNum8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDNum8.Location = New System.Drawing.Point(87, 169)
        Me.lblDNum8.Name = "lblDNum8"
        Me.lblDNum8.Size = New System.Drawing.Size(172, 20)
        Me.lblDNum8.TabIndex = 27
        Me.lblDNum8.Tag = "Data"
        Me.lblDNum8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDNum7
        '
        Me.lblDNum7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDNum7.BackColor = System.Drawing.Color.White
        Me.lblDNum7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDNum7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDNum7.Location = New System.Drawing.Point(87, 150)
        Me.lblDNum7.Name = "lblDNum7"
        Me.lblDNum7.Size = New System.Drawing.Size(172, 20)
        Me.lblDNum7.TabIndex = 26
        Me.lblDNum7.Tag = "Data"
        Me.lblDNum7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDNum6
        '
        Me.lblDNum6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDNum6.BackColor = System.Drawing.Color.White
        Me.lblDNum6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDNum6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDNum6.Location = New System.Drawing.Point(87, 131)
        Me.lblDNum6.Name = "lblDNum6"
        Me.lblDNum6.Size = New System.Drawing.Size(172, 20)
        Me.lblDNum6.TabIndex = 25
        Me.lblDNum6.Tag = "Data"
        Me.lblDNum6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDNum5
        '
        Me.lblDNum5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDNum5.BackColor = System.Drawing.Color.White
        Me.lblDNum5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDNum5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDNum5.Location = New System.Drawing.Point(87, 112)
        Me.lblDNum5.Name = "lblDNum5"
        Me.lblDNum5.Size = New System.Drawing.Size(172, 20)
        Me.lblDNum5.TabIndex = 24
        Me.lblDNum5.Tag = "Data"
        Me.lblDNum5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDNum4
        '
        Me.lblDNum4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDNum4.BackColor = System.Drawing.Color.White
        Me.lblDNum4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDNum4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDNum4.Location = New System.Drawing.Point(87, 93)
        Me.lblDNum4.Name = "lblDNum4"
        Me.lblDNum4.Size = New System.Drawing.Size(172, 20)
        Me.lblDNum4.TabIndex = 23
        Me.lblDNum4.Tag = "Data"
        Me.lblDNum4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDNum3
        '
        Me.lblDNum3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDNum3.BackColor = System.Drawing.Color.White
        Me.lblDNum3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDNum3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDNum3.Location = New System.Drawing.Point(87, 74)
        Me.lblDNum3.Name = "lblDNum3"
        Me.lblDNum3.Size = New System.Drawing.Size(172, 20)
        Me.lblDNum3.TabIndex = 22
        Me.lblDNum3.Tag = "Data"
        Me.lblDNum3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDNum2
        '
        Me.lblDNum2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDNum2.BackColor = System.Drawing.Color.White
        Me.lblDNum2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDNum2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDNum2.Location = New System.Drawing.Point(87, 55)
        Me.lblDNum2.Name = "lblDNum2"
        Me.lblDNum2.Size = New System.Drawing.Size(172, 20)
        Me.lblDNum2.TabIndex = 21
        Me.lblDNum2.Tag = "Data"
        Me.lblDNum2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDNum1
        '
        Me.lblDNum1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDNum1.BackColor = System.Drawing.Color.White
        Me.lblDNum1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDNum1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDNum1.Location = New System.Drawing.Point(87, 36)
        Me.lblDNum1.Name = "lblDNum1"
        Me.lblDNum1.Size = New System.Drawing.Size(172, 20)
        Me.lblDNum1.TabIndex = 20
        Me.lblDNum1.Tag = "Data"
        Me.lblDNum1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblYear10
        '
        Me.lblYear10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblYear10.BackColor = System.Drawing.Color.White
        Me.lblYear10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblYear10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear10.Location = New System.Drawing.Point(50, 207)
        Me.lblYear10.Name = "lblYear10"
        Me.lblYear10.Size = New System.Drawing.Size(38, 20)
        Me.lblYear10.TabIndex = 19
        Me.lblYear10.Tag = "Data"
        Me.lblYear10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblYear9
        '
        Me.lblYear9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblYear9.BackColor = System.Drawing.Color.White
        Me.lblYear9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblYear9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear9.Location = New System.Drawing.Point(50, 188)
        Me.lblYear9.Name = "lblYear9"
        Me.lblYear9.Size = New System.Drawing.Size(38, 20)
        Me.lblYear9.TabIndex = 18
        Me.lblYear9.Tag = "Data"
        Me.lblYear9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblYear8
        '
        Me.lblYear8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblYear8.BackColor = System.Drawing.Color.White
        Me.lblYear8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblYear8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear8.Location = New System.Drawing.Point(50, 169)
        Me.lblYear8.Name = "lblYear8"
        Me.lblYear8.Size = New System.Drawing.Size(38, 20)
        Me.lblYear8.TabIndex = 17
        Me.lblYear8.Tag = "Data"
        Me.lblYear8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblYear7
        '
        Me.lblYear7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblYear7.BackColor = System.Drawing.Color.White
        Me.lblYear7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblYear7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear7.Location = New System.Drawing.Point(50, 150)
        Me.lblYear7.Name = "lblYear7"
        Me.lblYear7.Size = New System.Drawing.Size(38, 20)
        Me.lblYear7.TabIndex = 16
        Me.lblYear7.Tag = "Data"
        Me.lblYear7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblYear6
        '
        Me.lblYear6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblYear6.BackColor = System.Drawing.Color.White
        Me.lblYear6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblYear6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear6.Location = New System.Drawing.Point(50, 131)
        Me.lblYear6.Name = "lblYear6"
        Me.lblYear6.Size = New System.Drawing.Size(38, 20)
        Me.lblYear6.TabIndex = 15
        Me.lblYear6.Tag = "Data"
        Me.lblYear6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblYear5
        '
        Me.lblYear5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblYear5.BackColor = System.Drawing.Color.White
        Me.lblYear5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblYear5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear5.Location = New System.Drawing.Point(50, 112)
        Me.lblYear5.Name = "lblYear5"
        Me.lblYear5.Size = New System.Drawing.Size(38, 20)
        Me.lblYear5.TabIndex = 14
        Me.lblYear5.Tag = "Data"
        Me.lblYear5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblYear4
        '
        Me.lblYear4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblYear4.BackColor = System.Drawing.Color.White
        Me.lblYear4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblYear4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear4.Location = New System.Drawing.Point(50, 93)
        Me.lblYear4.Name = "lblYear4"
        Me.lblYear4.Size = New System.Drawing.Size(38, 20)
        Me.lblYear4.TabIndex = 13
        Me.lblYear4.Tag = "Data"
        Me.lblYear4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblYear3
        '
        Me.lblYear3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblYear3.BackColor = System.Drawing.Color.White
        Me.lblYear3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblYear3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear3.Location = New System.Drawing.Point(50, 74)
        Me.lblYear3.Name = "lblYear3"
        Me.lblYear3.Size = New System.Drawing.Size(38, 20)
        Me.lblYear3.TabIndex = 12
        Me.lblYear3.Tag = "Data"
        Me.lblYear3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblYear2
        '
        Me.lblYear2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblYear2.BackColor = System.Drawing.Color.White
        Me.lblYear2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblYear2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear2.Location = New System.Drawing.Point(50, 55)
        Me.lblYear2.Name = "lblYear2"
        Me.lblYear2.Size = New System.Drawing.Size(38, 20)
        Me.lblYear2.TabIndex = 11
        Me.lblYear2.Tag = "Data"
        Me.lblYear2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblYear1
        '
        Me.lblYear1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblYear1.BackColor = System.Drawing.Color.White
        Me.lblYear1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblYear1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear1.Location = New System.Drawing.Point(50, 36)
        Me.lblYear1.Name = "lblYear1"
        Me.lblYear1.Size = New System.Drawing.Size(38, 20)
        Me.lblYear1.TabIndex = 10
        Me.lblYear1.Tag = "Data"
        Me.lblYear1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPsi7
        '
        Me.lblPsi7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblPsi7.BackColor = System.Drawing.Color.White
        Me.lblPsi7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPsi7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPsi7.Location = New System.Drawing.Point(258, 150)
        Me.lblPsi7.Name = "lblPsi7"
        Me.lblPsi7.Size = New System.Drawing.Size(38, 20)
        Me.lblPsi7.TabIndex = 112
        Me.lblPsi7.Tag = "Data"
        Me.lblPsi7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPsi3
        '
        Me.lblPsi3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblPsi3.BackColor = System.Drawing.Color.White
        Me.lblPsi3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPsi3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPsi3.Location = New System.Drawing.Point(258, 74)
        Me.lblPsi3.Name = "lblPsi3"
        Me.lblPsi3.Size = New System.Drawing.Size(38, 20)
        Me.lblPsi3.TabIndex = 108
        Me.lblPsi3.Tag = "Data"
        Me.lblPsi3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPsi4
        '
        Me.lblPsi4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblPsi4.BackColor = System.Drawing.Color.White
        Me.lblPsi4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPsi4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPsi4.Location = New System.Drawing.Point(258, 93)
        Me.lblPsi4.Name = "lblPsi4"
        Me.lblPsi4.Size = New System.Drawing.Size(38, 20)
        Me.lblPsi4.TabIndex = 109
        Me.lblPsi4.Tag = "Data"
        Me.lblPsi4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPsi8
        '
        Me.lblPsi8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblPsi8.BackColor = System.Drawing.Color.White
        Me.lblPsi8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPsi8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPsi8.Location = New System.Drawing.Point(258, 169)
        Me.lblPsi8.Name = "lblPsi8"
        Me.lblPsi8.Size = New System.Drawing.Size(38, 20)
        Me.lblPsi8.TabIndex = 113
        Me.lblPsi8.Tag = "Data"
        Me.lblPsi8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPsi9
        '
        Me.lblPsi9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblPsi9.BackColor = System.Drawing.Color.White
        Me.lblPsi9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPsi9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPsi9.Location = New System.Drawing.Point(258, 188)
        Me.lblPsi9.Name = "lblPsi9"
        Me.lblPsi9.Size = New System.Drawing.Size(38, 20)
        Me.lblPsi9.TabIndex = 114
        Me.lblPsi9.Tag = "Data"
        Me.lblPsi9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPsi6
        '
        Me.lblPsi6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblPsi6.BackColor = System.Drawing.Color.White
        Me.lblPsi6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPsi6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPsi6.Location = New System.Drawing.Point(258, 131)
        Me.lblPsi6.Name = "lblPsi6"
        Me.lblPsi6.Size = New System.Drawing.Size(38, 20)
        Me.lblPsi6.TabIndex = 111
        Me.lblPsi6.Tag = "Data"
        Me.lblPsi6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPsi5
        '
        Me.lblPsi5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblPsi5.BackColor = System.Drawing.Color.White
        Me.lblPsi5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPsi5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPsi5.Location = New System.Drawing.Point(258, 112)
        Me.lblPsi5.Name = "lblPsi5"
        Me.lblPsi5.Size = New System.Drawing.Size(38, 20)
        Me.lblPsi5.TabIndex = 110
        Me.lblPsi5.Tag = "Data"
        Me.lblPsi5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPsi10
        '
        Me.lblPsi10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblPsi10.BackColor = System.Drawing.Color.White
        Me.lblPsi10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPsi10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPsi10.Location = New System.Drawing.Point(258, 207)
        Me.lblPsi10.Name = "lblPsi10"
        Me.lblPsi10.Size = New System.Drawing.Size(38, 20)
        Me.lblPsi10.TabIndex = 115
        Me.lblPsi10.Tag = "Data"
        Me.lblPsi10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPsi2
        '
        Me.lblPsi2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblPsi2.BackColor = System.Drawing.Color.White
        Me.lblPsi2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPsi2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPsi2.Location = New System.Drawing.Point(258, 55)
        Me.lblPsi2.Name = "lblPsi2"
        Me.lblPsi2.Size = New System.Drawing.Size(38, 20)
        Me.lblPsi2.TabIndex = 107
        Me.lblPsi2.Tag = "Data"
        Me.lblPsi2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TireSelectionPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Name = "TireSelectionPanel"
        Me.Size = New System.Drawing.Size(304, 257)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblPsi1 As System.Windows.Forms.Label
    Friend WithEvents lblDNum10 As System.Windows.Forms.Label
    Friend WithEvents lblDNum9 As System.Windows.Forms.Label
    Friend WithEvents lblDNum8 As System.Windows.Forms.Label
    Friend WithEvents lblDNum7 As System.Windows.Forms.Label
    Friend WithEvents lblDNum6 As System.Windows.Forms.Label
    Friend WithEvents lblDNum5 As System.Windows.Forms.Label
    Friend WithEvents lblDNum4 As System.Windows.Forms.Label
    Friend WithEvents lblDNum3 As System.Windows.Forms.Label
    Friend WithEvents lblDNum2 As System.Windows.Forms.Label
    Friend WithEvents lblDNum1 As System.Windows.Forms.Label
    Friend WithEvents lblYear10 As System.Windows.Forms.Label
    Friend WithEvents lblYear9 As System.Windows.Forms.Label
    Friend WithEvents lblYear8 As System.Windows.Forms.Label
    Friend WithEvents lblYear7 As System.Windows.Forms.Label
    Friend WithEvents lblYear6 As System.Windows.Forms.Label
    Friend WithEvents lblYear5 As System.Windows.Forms.Label
    Friend WithEvents lblYear4 As System.Windows.Forms.Label
    Friend WithEvents lblYear3 As System.Windows.Forms.Label
    Friend WithEvents lblYear2 As System.Windows.Forms.Label
    Friend WithEvents lblYear1 As System.Windows.Forms.Label
    Friend WithEvents lblPsi7 As System.Windows.Forms.Label
    Friend WithEvents lblPsi3 As System.Windows.Forms.Label
    Friend WithEvents lblPsi4 As System.Windows.Forms.Label
    Friend WithEvents lblPsi8 As System.Windows.Forms.Label
    Friend WithEvents lblPsi9 As System.Windows.Forms.Label
    Friend WithEvents lblPsi6 As System.Windows.Forms.Label
    Friend WithEvents lblPsi5 As System.Windows.Forms.Label
    Friend WithEvents lblPsi10 As System.Windows.Forms.Label
    Friend WithEvents lblPsi2 As System.Windows.Forms.Label

End Class
