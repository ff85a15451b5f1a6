<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VehMode_StateSummary
    Inherits QUASATOR_PrintableControl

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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.load_LF = New System.Windows.Forms.Label()
        Me.angle_LF = New System.Windows.Forms.Label()
        Me.camber_LF = New System.Windows.Forms.Label()
        Me.ratio_LF = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.camber_RF = New System.Windows.Forms.Label()
        Me.angle_RF = New System.Windows.Forms.Label()
        Me.ratio_RF = New System.Windows.Forms.Label()
        Me.load_RF = New System.Windows.Forms.Label()
        Me.camber_LR = New System.Windows.Forms.Label()
        Me.angle_LR = New System.Windows.Forms.Label()
        Me.angle_RR = New System.Windows.Forms.Label()
        Me.ratio_LR = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.load_LR = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.camber_RR = New System.Windows.Forms.Label()
        Me.ratio_RR = New System.Windows.Forms.Label()
        Me.load_RR = New System.Windows.Forms.Label()
        Me.lbl_Title = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Vertical Loads (lbs)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Slip Angle (deg)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Camber Angle (deg)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 16)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Slip Ratio (deg)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(140, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 16)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Left Front"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'load_LF
        '
        Me.load_LF.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.load_LF.Location = New System.Drawing.Point(140, 32)
        Me.load_LF.Name = "load_LF"
        Me.load_LF.Size = New System.Drawing.Size(80, 16)
        Me.load_LF.TabIndex = 16
        Me.load_LF.Text = "-"
        Me.load_LF.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'angle_LF
        '
        Me.angle_LF.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.angle_LF.Location = New System.Drawing.Point(140, 48)
        Me.angle_LF.Name = "angle_LF"
        Me.angle_LF.Size = New System.Drawing.Size(80, 16)
        Me.angle_LF.TabIndex = 23
        Me.angle_LF.Text = "-"
        Me.angle_LF.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'camber_LF
        '
        Me.camber_LF.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.camber_LF.Location = New System.Drawing.Point(140, 64)
        Me.camber_LF.Name = "camber_LF"
        Me.camber_LF.Size = New System.Drawing.Size(80, 16)
        Me.camber_LF.TabIndex = 24
        Me.camber_LF.Text = "-"
        Me.camber_LF.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ratio_LF
        '
        Me.ratio_LF.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ratio_LF.Location = New System.Drawing.Point(140, 80)
        Me.ratio_LF.Name = "ratio_LF"
        Me.ratio_LF.Size = New System.Drawing.Size(80, 16)
        Me.ratio_LF.TabIndex = 25
        Me.ratio_LF.Text = "-"
        Me.ratio_LF.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(220, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 16)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Right Front"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'camber_RF
        '
        Me.camber_RF.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.camber_RF.Location = New System.Drawing.Point(220, 64)
        Me.camber_RF.Name = "camber_RF"
        Me.camber_RF.Size = New System.Drawing.Size(80, 16)
        Me.camber_RF.TabIndex = 21
        Me.camber_RF.Text = "-"
        Me.camber_RF.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'angle_RF
        '
        Me.angle_RF.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.angle_RF.Location = New System.Drawing.Point(220, 48)
        Me.angle_RF.Name = "angle_RF"
        Me.angle_RF.Size = New System.Drawing.Size(80, 16)
        Me.angle_RF.TabIndex = 22
        Me.angle_RF.Text = "-"
        Me.angle_RF.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ratio_RF
        '
        Me.ratio_RF.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ratio_RF.Location = New System.Drawing.Point(220, 80)
        Me.ratio_RF.Name = "ratio_RF"
        Me.ratio_RF.Size = New System.Drawing.Size(80, 16)
        Me.ratio_RF.TabIndex = 13
        Me.ratio_RF.Text = "-"
        Me.ratio_RF.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'load_RF
        '
        Me.load_RF.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.load_RF.Location = New System.Drawing.Point(220, 32)
        Me.load_RF.Name = "load_RF"
        Me.load_RF.Size = New System.Drawing.Size(80, 16)
        Me.load_RF.TabIndex = 4
        Me.load_RF.Text = "-"
        Me.load_RF.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'camber_LR
        '
        Me.camber_LR.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.camber_LR.Location = New System.Drawing.Point(300, 64)
        Me.camber_LR.Name = "camber_LR"
        Me.camber_LR.Size = New System.Drawing.Size(80, 16)
        Me.camber_LR.TabIndex = 5
        Me.camber_LR.Text = "-"
        Me.camber_LR.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'angle_LR
        '
        Me.angle_LR.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.angle_LR.Location = New System.Drawing.Point(300, 48)
        Me.angle_LR.Name = "angle_LR"
        Me.angle_LR.Size = New System.Drawing.Size(80, 16)
        Me.angle_LR.TabIndex = 6
        Me.angle_LR.Text = "-"
        Me.angle_LR.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'angle_RR
        '
        Me.angle_RR.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.angle_RR.Location = New System.Drawing.Point(380, 48)
        Me.angle_RR.Name = "angle_RR"
        Me.angle_RR.Size = New System.Drawing.Size(80, 16)
        Me.angle_RR.TabIndex = 1
        Me.angle_RR.Text = "-"
        Me.angle_RR.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ratio_LR
        '
        Me.ratio_LR.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ratio_LR.Location = New System.Drawing.Point(300, 80)
        Me.ratio_LR.Name = "ratio_LR"
        Me.ratio_LR.Size = New System.Drawing.Size(80, 16)
        Me.ratio_LR.TabIndex = 2
        Me.ratio_LR.Text = "-"
        Me.ratio_LR.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(300, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 16)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "Left Rear"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'load_LR
        '
        Me.load_LR.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.load_LR.Location = New System.Drawing.Point(300, 32)
        Me.load_LR.Name = "load_LR"
        Me.load_LR.Size = New System.Drawing.Size(80, 16)
        Me.load_LR.TabIndex = 10
        Me.load_LR.Text = "-"
        Me.load_LR.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label24
        '
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(380, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(80, 16)
        Me.Label24.TabIndex = 11
        Me.Label24.Text = "Right Rear"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'camber_RR
        '
        Me.camber_RR.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.camber_RR.Location = New System.Drawing.Point(380, 64)
        Me.camber_RR.Name = "camber_RR"
        Me.camber_RR.Size = New System.Drawing.Size(80, 16)
        Me.camber_RR.TabIndex = 12
        Me.camber_RR.Text = "-"
        Me.camber_RR.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ratio_RR
        '
        Me.ratio_RR.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ratio_RR.Location = New System.Drawing.Point(380, 80)
        Me.ratio_RR.Name = "ratio_RR"
        Me.ratio_RR.Size = New System.Drawing.Size(80, 16)
        Me.ratio_RR.TabIndex = 7
        Me.ratio_RR.Text = "-"
        Me.ratio_RR.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'load_RR
        '
        Me.load_RR.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.load_RR.Location = New System.Drawing.Point(380, 32)
        Me.load_RR.Name = "load_RR"
        Me.load_RR.Size = New System.Drawing.Size(80, 16)
        Me.load_RR.TabIndex = 8
        Me.load_RR.Text = "-"
        Me.load_RR.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbl_Title
        '
        Me.lbl_Title.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbl_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Title.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Title.Name = "lbl_Title"
        Me.lbl_Title.Size = New System.Drawing.Size(464, 16)
        Me.lbl_Title.TabIndex = 9
        Me.lbl_Title.Text = "Evaluated Tire States"
        Me.lbl_Title.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'VehMode_StateSummary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.load_LF)
        Me.Controls.Add(Me.angle_LF)
        Me.Controls.Add(Me.camber_LF)
        Me.Controls.Add(Me.ratio_LF)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.camber_RF)
        Me.Controls.Add(Me.angle_RF)
        Me.Controls.Add(Me.ratio_RF)
        Me.Controls.Add(Me.load_RF)
        Me.Controls.Add(Me.camber_LR)
        Me.Controls.Add(Me.angle_LR)
        Me.Controls.Add(Me.angle_RR)
        Me.Controls.Add(Me.ratio_LR)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.load_LR)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.camber_RR)
        Me.Controls.Add(Me.ratio_RR)
        Me.Controls.Add(Me.load_RR)
        Me.Controls.Add(Me.lbl_Title)
        Me.Name = "VehMode_StateSummary"
        Me.Size = New System.Drawing.Size(464, 96)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents load_LF As Label
    Friend WithEvents angle_LF As Label
    Friend WithEvents camber_LF As Label
    Friend WithEvents ratio_LF As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents camber_RF As Label
    Friend WithEvents angle_RF As Label
    Friend WithEvents ratio_RF As Label
    Friend WithEvents load_RF As Label
    Friend WithEvents camber_LR As Label
    Friend WithEvents angle_LR As Label
    Friend WithEvents angle_RR As Label
    Friend WithEvents ratio_LR As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents load_LR As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents camber_RR As Label
    Friend WithEvents ratio_RR As Label
    Friend WithEvents load_RR As Label
    Friend WithEvents lbl_Title As Label
End Class
