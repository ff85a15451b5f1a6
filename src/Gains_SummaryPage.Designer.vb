<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Gains_SummaryPage
    Inherits QUASATOR_PrintableControl

    'Control overrides dispose to clean up the component list.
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

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  Do not modify it
    ' using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LateralOpt_SummaryPanel_wide1 = New NorleLor.LateralOpt_SummaryPanel_wide()
        Me.SuspendLayout()
        '
        'LateralOpt_SummaryPanel_wide1
        '
        Me.LateralOpt_SummaryPanel_wide1.AutoScroll = True
        Me.LateralOpt_SummaryPanel_wide1.CommonDataObject = Nothing
        Me.LateralOpt_SummaryPanel_wide1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LateralOpt_SummaryPanel_wide1.Location = New System.Drawing.Point(0, 0)
        Me.LateralOpt_SummaryPanel_wide1.Name = "LateralOpt_SummaryPanel_wide1"
        Me.LateralOpt_SummaryPanel_wide1.Size = New System.Drawing.Size(1272, 842)
        Me.LateralOpt_SummaryPanel_wide1.TabIndex = 0
        '
        'Gains_SummaryPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LateralOpt_SummaryPanel_wide1)
        Me.Name = "Gains_SummaryPage"
        Me.Size = New System.Drawing.Size(1272, 842)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LateralOpt_SummaryPanel_wide1 As LateralOpt_SummaryPanel_wide
End Class
