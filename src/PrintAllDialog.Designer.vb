<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintAllDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintAllDialog))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.btn_Accept = New NorleLor.VistaButtons.VistaButton()
        Me.btnCancel = New NorleLor.VistaButtons.VistaButton()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(9, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(234, 19)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Select the result tabs that you want to print..."
        '
        'ListBox1
        '
        Me.ListBox1.Location = New System.Drawing.Point(9, 35)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.ListBox1.Size = New System.Drawing.Size(234, 173)
        Me.ListBox1.TabIndex = 2
        '
        'btn_Accept
        '
        Me.btn_Accept.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_Accept.BackColor = System.Drawing.Color.Transparent
        Me.btn_Accept.BackImage = Nothing
        Me.btn_Accept.BaseColor = System.Drawing.Color.White
        Me.btn_Accept.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btn_Accept.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_Accept.ButtonText = "OK"
        Me.btn_Accept.ForeColor = System.Drawing.Color.Black
        Me.btn_Accept.GlowColor = System.Drawing.Color.White
        Me.btn_Accept.Image = Nothing
        Me.btn_Accept.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Accept.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_Accept.Location = New System.Drawing.Point(9, 217)
        Me.btn_Accept.Name = "btn_Accept"
        Me.btn_Accept.Size = New System.Drawing.Size(95, 29)
        Me.btn_Accept.TabIndex = 228
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.BackImage = Nothing
        Me.btnCancel.BaseColor = System.Drawing.Color.White
        Me.btnCancel.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btnCancel.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btnCancel.ButtonText = "Cancel"
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.GlowColor = System.Drawing.Color.White
        Me.btnCancel.Image = Nothing
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.ImageSize = New System.Drawing.Size(12, 12)
        Me.btnCancel.Location = New System.Drawing.Point(148, 217)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(95, 29)
        Me.btnCancel.TabIndex = 229
        '
        'PrintAllDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(250, 258)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btn_Accept)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label1)
        Me.DoubleBuffered = True
        Me.Name = "PrintAllDialog"
        Me.Text = "Select Print"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents btn_Accept As NorleLor.VistaButtons.VistaButton
    Friend WithEvents btnCancel As NorleLor.VistaButtons.VistaButton
End Class
