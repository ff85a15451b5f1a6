<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TireRow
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TireRow))
        Me.cboYear = New System.Windows.Forms.ComboBox()
        Me.cboDNum = New System.Windows.Forms.ComboBox()
        Me.cboPress = New System.Windows.Forms.ComboBox()
        Me.txt_Mu = New System.Windows.Forms.TextBox()
        Me.lblNumber = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.picArrow = New System.Windows.Forms.PictureBox()
        Me.btnRemove = New NorleLor.VistaButtons.VistaButton()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picArrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboYear
        '
        Me.cboYear.FormattingEnabled = True
        Me.cboYear.Location = New System.Drawing.Point(63, 0)
        Me.cboYear.Name = "cboYear"
        Me.cboYear.Size = New System.Drawing.Size(60, 21)
        Me.cboYear.TabIndex = 0
        '
        'cboDNum
        '
        Me.cboDNum.FormattingEnabled = True
        Me.cboDNum.Location = New System.Drawing.Point(134, 0)
        Me.cboDNum.Name = "cboDNum"
        Me.cboDNum.Size = New System.Drawing.Size(240, 21)
        Me.cboDNum.TabIndex = 1
        '
        'cboPress
        '
        Me.cboPress.FormattingEnabled = True
        Me.cboPress.Location = New System.Drawing.Point(382, 0)
        Me.cboPress.Name = "cboPress"
        Me.cboPress.Size = New System.Drawing.Size(80, 21)
        Me.cboPress.TabIndex = 2
        '
        'txt_Mu
        '
        Me.txt_Mu.Location = New System.Drawing.Point(468, 1)
        Me.txt_Mu.Name = "txt_Mu"
        Me.txt_Mu.Size = New System.Drawing.Size(52, 20)
        Me.txt_Mu.TabIndex = 3
        Me.txt_Mu.Text = "1.0"
        Me.txt_Mu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblNumber
        '
        Me.lblNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblNumber.Location = New System.Drawing.Point(31, -3)
        Me.lblNumber.Name = "lblNumber"
        Me.lblNumber.Size = New System.Drawing.Size(26, 23)
        Me.lblNumber.TabIndex = 4
        Me.lblNumber.Text = "10)"
        Me.lblNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'picArrow
        '
        Me.picArrow.Image = CType(resources.GetObject("picArrow.Image"), System.Drawing.Image)
        Me.picArrow.Location = New System.Drawing.Point(2, -2)
        Me.picArrow.Name = "picArrow"
        Me.picArrow.Size = New System.Drawing.Size(23, 21)
        Me.picArrow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picArrow.TabIndex = 218
        Me.picArrow.TabStop = False
        Me.picArrow.Visible = False
        '
        'btnRemove
        '
        Me.btnRemove.BackColor = System.Drawing.Color.Transparent
        Me.btnRemove.BackImage = Nothing
        Me.btnRemove.BaseColor = System.Drawing.Color.Transparent
        Me.btnRemove.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btnRemove.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btnRemove.ButtonText = ""
        Me.btnRemove.CornerRadius = 10
        Me.btnRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemove.ForeColor = System.Drawing.Color.Black
        Me.btnRemove.GlowColor = System.Drawing.Color.Red
        Me.btnRemove.HighlightColor = System.Drawing.SystemColors.Window
        Me.btnRemove.Image = CType(resources.GetObject("btnRemove.Image"), System.Drawing.Image)
        Me.btnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnRemove.ImageSize = New System.Drawing.Size(12, 12)
        Me.btnRemove.Location = New System.Drawing.Point(526, 0)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(21, 21)
        Me.btnRemove.TabIndex = 217
        '
        'TireRow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.picArrow)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.lblNumber)
        Me.Controls.Add(Me.txt_Mu)
        Me.Controls.Add(Me.cboPress)
        Me.Controls.Add(Me.cboDNum)
        Me.Controls.Add(Me.cboYear)
        Me.Name = "TireRow"
        Me.Size = New System.Drawing.Size(553, 21)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picArrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboYear As System.Windows.Forms.ComboBox
    Friend WithEvents cboDNum As System.Windows.Forms.ComboBox
    Friend WithEvents cboPress As System.Windows.Forms.ComboBox
    Friend WithEvents txt_Mu As System.Windows.Forms.TextBox
    Friend WithEvents lblNumber As Label
    Friend WithEvents btnRemove As VistaButtons.VistaButton
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents picArrow As PictureBox
End Class
