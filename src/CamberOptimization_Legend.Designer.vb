<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CamberOptimization_Legend
    Inherits QUASATOR_PrintableControl

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Control Designer
    'It can be modified using the Control Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.pBox = New System.Windows.Forms.PictureBox()
        CType(Me.pBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pBox
        '
        Me.pBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pBox.Location = New System.Drawing.Point(0, 0)
        Me.pBox.Margin = New System.Windows.Forms.Padding(0)
        Me.pBox.Name = "pBox"
        Me.pBox.Size = New System.Drawing.Size(480, 109)
        Me.pBox.TabIndex = 0
        Me.pBox.TabStop = False
        '
        'CamberOptimization_Legend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pBox)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CamberOptimization_Legend"
        Me.Size = New System.Drawing.Size(480, 109)
        CType(Me.pBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pBox As System.Windows.Forms.PictureBox
End Class
