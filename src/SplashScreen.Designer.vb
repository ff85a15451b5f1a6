<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashScreen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SplashScreen))
        Me.lbl_Company = New System.Windows.Forms.Label()
        Me.lbl_hdr_Company = New System.Windows.Forms.Label()
        Me.lbl_Version = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbl_User = New System.Windows.Forms.Label()
        Me.lbl_hdr_User = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbl_License = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.QuickStartLink = New System.Windows.Forms.LinkLabel()
        Me.FullDocLink = New System.Windows.Forms.LinkLabel()
        Me.tbLoginDate = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.WebLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.btn_Close = New NorleLor.VistaButtons.VistaButton()
        Me.Button_Activate = New NorleLor.VistaButtons.VistaButton()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Company
        '
        Me.lbl_Company.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Company.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Company.Location = New System.Drawing.Point(416, 92)
        Me.lbl_Company.Name = "lbl_Company"
        Me.lbl_Company.Size = New System.Drawing.Size(151, 32)
        Me.lbl_Company.TabIndex = 243
        Me.lbl_Company.Text = "Unregistered   "
        Me.lbl_Company.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_hdr_Company
        '
        Me.lbl_hdr_Company.BackColor = System.Drawing.Color.Transparent
        Me.lbl_hdr_Company.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_hdr_Company.Location = New System.Drawing.Point(313, 96)
        Me.lbl_hdr_Company.Name = "lbl_hdr_Company"
        Me.lbl_hdr_Company.Size = New System.Drawing.Size(97, 23)
        Me.lbl_hdr_Company.TabIndex = 242
        Me.lbl_hdr_Company.Text = "Company:"
        Me.lbl_hdr_Company.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Version
        '
        Me.lbl_Version.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Version.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Version.Location = New System.Drawing.Point(417, 28)
        Me.lbl_Version.Name = "lbl_Version"
        Me.lbl_Version.Size = New System.Drawing.Size(151, 32)
        Me.lbl_Version.TabIndex = 241
        Me.lbl_Version.Text = "1.0.0"
        Me.lbl_Version.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(312, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 23)
        Me.Label5.TabIndex = 238
        Me.Label5.Text = "Version:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_User
        '
        Me.lbl_User.BackColor = System.Drawing.Color.Transparent
        Me.lbl_User.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_User.Location = New System.Drawing.Point(417, 60)
        Me.lbl_User.Name = "lbl_User"
        Me.lbl_User.Size = New System.Drawing.Size(151, 32)
        Me.lbl_User.TabIndex = 236
        Me.lbl_User.Text = "Unregistered"
        Me.lbl_User.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_hdr_User
        '
        Me.lbl_hdr_User.BackColor = System.Drawing.Color.Transparent
        Me.lbl_hdr_User.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_hdr_User.Location = New System.Drawing.Point(312, 64)
        Me.lbl_hdr_User.Name = "lbl_hdr_User"
        Me.lbl_hdr_User.Size = New System.Drawing.Size(97, 23)
        Me.lbl_hdr_User.TabIndex = 235
        Me.lbl_hdr_User.Text = "User Name:"
        Me.lbl_hdr_User.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(17, 60)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(250, 194)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 233
        Me.PictureBox1.TabStop = False
        '
        'lbl_License
        '
        Me.lbl_License.BackColor = System.Drawing.Color.Transparent
        Me.lbl_License.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_License.Location = New System.Drawing.Point(416, 128)
        Me.lbl_License.Name = "lbl_License"
        Me.lbl_License.Size = New System.Drawing.Size(151, 23)
        Me.lbl_License.TabIndex = 245
        Me.lbl_License.Text = "Not Registered"
        Me.lbl_License.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_License.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(313, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 23)
        Me.Label3.TabIndex = 244
        Me.Label3.Text = "License:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(149, 274)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(257, 23)
        Me.Label1.TabIndex = 253
        Me.Label1.Text = "© 2017 Dravilia Engineering Services Inc."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(410, 261)
        Me.Label10.Margin = New System.Windows.Forms.Padding(0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(16, 13)
        Me.Label10.TabIndex = 257
        Me.Label10.Text = "or"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Visible = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(14, 261)
        Me.Label8.Margin = New System.Windows.Forms.Padding(0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(288, 13)
        Me.Label8.TabIndex = 255
        Me.Label8.Text = "To view documentation, select the ""Help"" Menu, or select"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Visible = False
        '
        'QuickStartLink
        '
        Me.QuickStartLink.AutoSize = True
        Me.QuickStartLink.BackColor = System.Drawing.Color.Transparent
        Me.QuickStartLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.QuickStartLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuickStartLink.LinkColor = System.Drawing.Color.Black
        Me.QuickStartLink.Location = New System.Drawing.Point(302, 261)
        Me.QuickStartLink.Name = "QuickStartLink"
        Me.QuickStartLink.Size = New System.Drawing.Size(108, 13)
        Me.QuickStartLink.TabIndex = 258
        Me.QuickStartLink.TabStop = True
        Me.QuickStartLink.Text = "Quick Start Guide"
        Me.QuickStartLink.Visible = False
        '
        'FullDocLink
        '
        Me.FullDocLink.AutoSize = True
        Me.FullDocLink.BackColor = System.Drawing.Color.Transparent
        Me.FullDocLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FullDocLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FullDocLink.LinkColor = System.Drawing.Color.Black
        Me.FullDocLink.Location = New System.Drawing.Point(429, 261)
        Me.FullDocLink.Name = "FullDocLink"
        Me.FullDocLink.Size = New System.Drawing.Size(116, 13)
        Me.FullDocLink.TabIndex = 259
        Me.FullDocLink.TabStop = True
        Me.FullDocLink.Text = "Full Documentation"
        Me.FullDocLink.Visible = False
        '
        'tbLoginDate
        '
        Me.tbLoginDate.BackColor = System.Drawing.Color.Transparent
        Me.tbLoginDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbLoginDate.Location = New System.Drawing.Point(415, 128)
        Me.tbLoginDate.Name = "tbLoginDate"
        Me.tbLoginDate.Size = New System.Drawing.Size(155, 23)
        Me.tbLoginDate.TabIndex = 261
        Me.tbLoginDate.Text = "Not Registered"
        Me.tbLoginDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(315, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 23)
        Me.Label4.TabIndex = 260
        Me.Label4.Text = "Logged in Until:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(17, 11)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(250, 49)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 262
        Me.PictureBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(134, 315)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 263
        Me.Label2.Text = "Please visit "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WebLinkLabel
        '
        Me.WebLinkLabel.AutoSize = True
        Me.WebLinkLabel.BackColor = System.Drawing.Color.Transparent
        Me.WebLinkLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.WebLinkLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebLinkLabel.LinkColor = System.Drawing.Color.Black
        Me.WebLinkLabel.Location = New System.Drawing.Point(200, 315)
        Me.WebLinkLabel.Name = "WebLinkLabel"
        Me.WebLinkLabel.Size = New System.Drawing.Size(162, 13)
        Me.WebLinkLabel.TabIndex = 264
        Me.WebLinkLabel.TabStop = True
        Me.WebLinkLabel.Text = "draviliaenginneering.example"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(193, 333)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(169, 13)
        Me.Label6.TabIndex = 265
        Me.Label6.Text = " for additional products, including "
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(371, 313)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(168, 103)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 266
        Me.PictureBox3.TabStop = False
        '
        'btn_Close
        '
        Me.btn_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Close.BackColor = System.Drawing.Color.Transparent
        Me.btn_Close.BackImage = Nothing
        Me.btn_Close.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_Close.ButtonText = "Continue"
        Me.btn_Close.GlowColor = System.Drawing.Color.White
        Me.btn_Close.Image = Nothing
        Me.btn_Close.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Close.ImageSize = New System.Drawing.Size(24, 24)
        Me.btn_Close.Location = New System.Drawing.Point(426, 183)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(115, 32)
        Me.btn_Close.TabIndex = 0
        '
        'Button_Activate
        '
        Me.Button_Activate.BackColor = System.Drawing.Color.Transparent
        Me.Button_Activate.BackImage = Nothing
        Me.Button_Activate.BaseColor = System.Drawing.Color.Red
        Me.Button_Activate.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.Button_Activate.ButtonText = "Activate License"
        Me.Button_Activate.GlowColor = System.Drawing.Color.White
        Me.Button_Activate.Image = Nothing
        Me.Button_Activate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Activate.ImageSize = New System.Drawing.Size(24, 24)
        Me.Button_Activate.Location = New System.Drawing.Point(305, 183)
        Me.Button_Activate.Name = "Button_Activate"
        Me.Button_Activate.Size = New System.Drawing.Size(115, 32)
        Me.Button_Activate.TabIndex = 252
        Me.Button_Activate.Visible = False
        '
        'SplashScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(572, 428)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.WebLinkLabel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.tbLoginDate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.FullDocLink)
        Me.Controls.Add(Me.QuickStartLink)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button_Activate)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.lbl_License)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbl_Company)
        Me.Controls.Add(Me.lbl_hdr_Company)
        Me.Controls.Add(Me.lbl_Version)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lbl_User)
        Me.Controls.Add(Me.lbl_hdr_User)
        Me.Controls.Add(Me.PictureBox1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SplashScreen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Company As Label
    Friend WithEvents lbl_hdr_Company As Label
    Friend WithEvents lbl_Version As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lbl_User As Label
    Friend WithEvents lbl_hdr_User As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents lbl_License As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents btn_Close As VistaButtons.VistaButton
    Friend WithEvents Label1 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents QuickStartLink As LinkLabel
    Friend WithEvents FullDocLink As LinkLabel
    Friend WithEvents tbLoginDate As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents WebLinkLabel As LinkLabel
    Friend WithEvents Label6 As Label
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents Button_Activate As VistaButtons.VistaButton
End Class
