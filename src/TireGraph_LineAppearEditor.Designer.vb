<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TireGraph_LineAppearEditor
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
    Me.components = New System.ComponentModel.Container
    Me.Label1 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.Label3 = New System.Windows.Forms.Label
    Me.LineTypePicker1 = New NorleLor.QUASATOR_LineTypePicker(Me.components)
    Me.MarkerPicker1 = New NorleLor.QUASATOR_MarkerPicker(Me.components)
    Me.ColorPicker1 = New NorleLor.TORDENEX_ColorPicker
    Me.LinesList = New NorleLor.TORDENEX_CustomDrawListBox
    Me.SuspendLayout()
    '
    'Label1
    '
    Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(6, 272)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(77, 24)
    Me.Label1.TabIndex = 21
    Me.Label1.Text = "Line Color:"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label2
    '
    Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.Location = New System.Drawing.Point(102, 272)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(78, 24)
    Me.Label2.TabIndex = 20
    Me.Label2.Text = "Marker:"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label3
    '
    Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.Location = New System.Drawing.Point(201, 272)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(68, 24)
    Me.Label3.TabIndex = 19
    Me.Label3.Text = "Line Type:"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'LineTypePicker1
    '
    Me.LineTypePicker1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.LineTypePicker1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LineTypePicker1.Color = System.Drawing.Color.Black
    Me.LineTypePicker1.LineType = Plot_XY.LineTypes.Solid
    Me.LineTypePicker1.Location = New System.Drawing.Point(269, 274)
    Me.LineTypePicker1.Name = "LineTypePicker1"
    Me.LineTypePicker1.Size = New System.Drawing.Size(24, 24)
    Me.LineTypePicker1.TabIndex = 24
    '
    'MarkerPicker1
    '
    Me.MarkerPicker1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.MarkerPicker1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.MarkerPicker1.Color = System.Drawing.Color.Black
    Me.MarkerPicker1.Location = New System.Drawing.Point(170, 274)
    Me.MarkerPicker1.Marker = Plot_XY.MarkerTypes.None
    Me.MarkerPicker1.Name = "MarkerPicker1"
    Me.MarkerPicker1.Size = New System.Drawing.Size(24, 24)
    Me.MarkerPicker1.TabIndex = 23
    '
    'ColorPicker1
    '
    Me.ColorPicker1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.ColorPicker1.Color = System.Drawing.Color.Empty
    Me.ColorPicker1.Location = New System.Drawing.Point(80, 274)
    Me.ColorPicker1.Name = "ColorPicker1"
    Me.ColorPicker1.Size = New System.Drawing.Size(24, 24)
    Me.ColorPicker1.TabIndex = 22
    '
    'LinesList
    '
    Me.LinesList.Dock = System.Windows.Forms.DockStyle.Top
    Me.LinesList.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
    Me.LinesList.FormattingEnabled = True
    Me.LinesList.Location = New System.Drawing.Point(0, 0)
    Me.LinesList.Name = "LinesList"
    Me.LinesList.Size = New System.Drawing.Size(304, 265)
    Me.LinesList.TabIndex = 0
    '
    'TireGraph_LineAppearEditor
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.Transparent
    Me.Controls.Add(Me.LineTypePicker1)
    Me.Controls.Add(Me.MarkerPicker1)
    Me.Controls.Add(Me.ColorPicker1)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.LinesList)
    Me.Name = "TireGraph_LineAppearEditor"
    Me.Size = New System.Drawing.Size(304, 312)
    Me.ResumeLayout(False)

End Sub
    Friend WithEvents LinesList As TORDENEX_CustomDrawListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label

    Friend WithEvents ColorPicker1 As TORDENEX_ColorPicker
    Friend WithEvents MarkerPicker1 As QUASATOR_MarkerPicker
    Friend WithEvents LineTypePicker1 As QUASATOR_LineTypePicker
End Class
