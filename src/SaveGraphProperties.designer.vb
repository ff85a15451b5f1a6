<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SaveGraphProperties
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
        Me.lbl_Save_Graph_Folder = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cBox_Graph_Format = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_Graph_Height = New NorleLor.TextBoxAdvanced()
        Me.txt_Graph_Width = New NorleLor.TextBoxAdvanced()
        Me.btn_Cancel = New NorleLor.VistaButtons.VistaButton()
        Me.btn_Accept = New NorleLor.VistaButtons.VistaButton()
        Me.btn_Save_Graph_Folder = New NorleLor.VistaButtons.VistaButton()
        Me.btn_Set_All = New NorleLor.VistaButtons.VistaButton()
        Me.SuspendLayout()
        '
        'lbl_Save_Graph_Folder
        '
        Me.lbl_Save_Graph_Folder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Save_Graph_Folder.Location = New System.Drawing.Point(8, 187)
        Me.lbl_Save_Graph_Folder.Name = "lbl_Save_Graph_Folder"
        Me.lbl_Save_Graph_Folder.Size = New System.Drawing.Size(280, 22)
        Me.lbl_Save_Graph_Folder.TabIndex = 235
        Me.lbl_Save_Graph_Folder.Text = "My Documents"
        Me.lbl_Save_Graph_Folder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(8, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(129, 16)
        Me.Label18.TabIndex = 236
        Me.Label18.Text = "Graph Width (pixels):"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 16)
        Me.Label1.TabIndex = 237
        Me.Label1.Text = "Graph Height (pixels):"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cBox_Graph_Format
        '
        Me.cBox_Graph_Format.FormattingEnabled = True
        Me.cBox_Graph_Format.Items.AddRange(New Object() {"<Not Specified>", "Bitmap Image    *.bmp", "JPG Image    *.jpg", "Gif Image    *.gif", "Png Image    *.png"})
        Me.cBox_Graph_Format.Location = New System.Drawing.Point(133, 94)
        Me.cBox_Graph_Format.Name = "cBox_Graph_Format"
        Me.cBox_Graph_Format.Size = New System.Drawing.Size(154, 21)
        Me.cBox_Graph_Format.TabIndex = 244
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 16)
        Me.Label2.TabIndex = 245
        Me.Label2.Text = "Save Graph format:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_Graph_Height
        '
        Me.txt_Graph_Height.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Graph_Height.ForeColor = System.Drawing.Color.DarkGray
        Me.txt_Graph_Height.Location = New System.Drawing.Point(151, 42)
        Me.txt_Graph_Height.Name = "txt_Graph_Height"
        Me.txt_Graph_Height.NullText = Nothing
        Me.txt_Graph_Height.RedOnParseErrors = True
        Me.txt_Graph_Height.Size = New System.Drawing.Size(46, 20)
        Me.txt_Graph_Height.TabIndex = 243
        Me.txt_Graph_Height.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_Graph_Height.Type = NorleLor.TextBoxAdvanced.DataType._Integer
        '
        'txt_Graph_Width
        '
        Me.txt_Graph_Width.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Graph_Width.ForeColor = System.Drawing.Color.DarkGray
        Me.txt_Graph_Width.Location = New System.Drawing.Point(151, 12)
        Me.txt_Graph_Width.Name = "txt_Graph_Width"
        Me.txt_Graph_Width.NullText = Nothing
        Me.txt_Graph_Width.RedOnParseErrors = True
        Me.txt_Graph_Width.Size = New System.Drawing.Size(46, 20)
        Me.txt_Graph_Width.TabIndex = 242
        Me.txt_Graph_Width.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_Graph_Width.Type = NorleLor.TextBoxAdvanced.DataType._Integer
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.btn_Cancel.Location = New System.Drawing.Point(108, 224)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(80, 29)
        Me.btn_Cancel.TabIndex = 240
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
        Me.btn_Accept.Location = New System.Drawing.Point(208, 224)
        Me.btn_Accept.Name = "btn_Accept"
        Me.btn_Accept.Size = New System.Drawing.Size(80, 29)
        Me.btn_Accept.TabIndex = 239
        '
        'btn_Save_Graph_Folder
        '
        Me.btn_Save_Graph_Folder.BackColor = System.Drawing.Color.Transparent
        Me.btn_Save_Graph_Folder.BackImage = Nothing
        Me.btn_Save_Graph_Folder.BaseColor = System.Drawing.Color.White
        Me.btn_Save_Graph_Folder.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btn_Save_Graph_Folder.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_Save_Graph_Folder.ButtonText = "Save Graph Folder"
        Me.btn_Save_Graph_Folder.ForeColor = System.Drawing.Color.Black
        Me.btn_Save_Graph_Folder.GlowColor = System.Drawing.Color.White
        Me.btn_Save_Graph_Folder.Image = Nothing
        Me.btn_Save_Graph_Folder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Save_Graph_Folder.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_Save_Graph_Folder.Location = New System.Drawing.Point(8, 147)
        Me.btn_Save_Graph_Folder.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.btn_Save_Graph_Folder.Name = "btn_Save_Graph_Folder"
        Me.btn_Save_Graph_Folder.Size = New System.Drawing.Size(119, 29)
        Me.btn_Save_Graph_Folder.TabIndex = 238
        '
        'btn_Set_All
        '
        Me.btn_Set_All.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Set_All.BackColor = System.Drawing.Color.Transparent
        Me.btn_Set_All.BackImage = Nothing
        Me.btn_Set_All.BaseColor = System.Drawing.Color.White
        Me.btn_Set_All.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btn_Set_All.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_Set_All.ButtonText = "All Graphs?"
        Me.btn_Set_All.ForeColor = System.Drawing.Color.Black
        Me.btn_Set_All.GlowColor = System.Drawing.Color.White
        Me.btn_Set_All.Image = Nothing
        Me.btn_Set_All.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Set_All.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_Set_All.Location = New System.Drawing.Point(8, 224)
        Me.btn_Set_All.Name = "btn_Set_All"
        Me.btn_Set_All.Size = New System.Drawing.Size(80, 29)
        Me.btn_Set_All.TabIndex = 246
        '
        'SaveGraphProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(297, 262)
        Me.Controls.Add(Me.btn_Set_All)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cBox_Graph_Format)
        Me.Controls.Add(Me.txt_Graph_Height)
        Me.Controls.Add(Me.txt_Graph_Width)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Accept)
        Me.Controls.Add(Me.btn_Save_Graph_Folder)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.lbl_Save_Graph_Folder)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SaveGraphProperties"
        Me.Text = "SaveGraphProperties"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Save_Graph_Folder As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_Save_Graph_Folder As VistaButtons.VistaButton
    Friend WithEvents btn_Cancel As VistaButtons.VistaButton
    Friend WithEvents btn_Accept As VistaButtons.VistaButton
    Friend WithEvents txt_Graph_Width As TextBoxAdvanced
    Friend WithEvents txt_Graph_Height As TextBoxAdvanced
    Friend WithEvents cBox_Graph_Format As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btn_Set_All As VistaButtons.VistaButton
End Class
