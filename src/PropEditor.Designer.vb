<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PropEditor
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PropEditor))
        Me.btn_Accept = New NorleLor.VistaButtons.VistaButton()
        Me.PropGrid1 = New NorleLor.PropGridTest(components)
        Me.SuspendLayout()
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
        Me.btn_Accept.Location = New System.Drawing.Point(203, 388)
        Me.btn_Accept.Name = "btn_Accept"
        Me.btn_Accept.Size = New System.Drawing.Size(60, 25)
        Me.btn_Accept.TabIndex = 229
        '
        'PropGrid1
        '
        Me.PropGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PropGrid1.Location = New System.Drawing.Point(0, 0)
        Me.PropGrid1.Name = "PropGrid1"
        Me.PropGrid1.Size = New System.Drawing.Size(270, 419)
        Me.PropGrid1.TabIndex = 0
        '
        'PropEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(270, 419)
        Me.Controls.Add(Me.btn_Accept)
        Me.Controls.Add(Me.PropGrid1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PropEditor"
        Me.Text = "Edit Graph Properties"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PropGrid1 As NorleLor.PropGridTest
    Friend WithEvents btn_Accept As NorleLor.VistaButtons.VistaButton
End Class
