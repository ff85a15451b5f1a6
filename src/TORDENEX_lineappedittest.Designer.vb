<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TORDENEX_lineappedittest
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TORDENEX_lineappedittest))
        Me.btn_Accept = New NorleLor.VistaButtons.VistaButton()
        Me.AppearanceEditor = New NorleLor.TireGraph_LineAppearEditor()
        Me.SuspendLayout()
        '
        'btn_Accept
        '
        Me.btn_Accept.Anchor = System.Windows.Forms.AnchorStyles.Top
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
        Me.btn_Accept.Location = New System.Drawing.Point(125, 313)
        Me.btn_Accept.Name = "btn_Accept"
        Me.btn_Accept.Size = New System.Drawing.Size(95, 29)
        Me.btn_Accept.TabIndex = 227
        '
        'AppearanceEditor
        '
        Me.AppearanceEditor.BackColor = System.Drawing.Color.Transparent
        Me.AppearanceEditor.Location = New System.Drawing.Point(12, 12)
        Me.AppearanceEditor.Name = "AppearanceEditor"
        Me.AppearanceEditor.Size = New System.Drawing.Size(321, 307)
        Me.AppearanceEditor.TabIndex = 0
        '
        'TORDENEX_lineappedittest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(344, 348)
        Me.Controls.Add(Me.btn_Accept)
        Me.Controls.Add(Me.AppearanceEditor)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TORDENEX_lineappedittest"
        Me.Text = "Edit Line Appearance"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AppearanceEditor As NorleLor.TireGraph_LineAppearEditor
    Friend WithEvents btn_Accept As NorleLor.VistaButtons.VistaButton
End Class
