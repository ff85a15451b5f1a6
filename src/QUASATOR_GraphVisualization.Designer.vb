Partial Class QUASATOR_GraphVisualization

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Friend WithEvents mnu_LegendMenu As ContextMenu

    Private components As System.ComponentModel.IContainer
    Friend WithEvents mnu_HideLegend As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Autoposition As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_DockLegend As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.mnu_LegendMenu = New System.Windows.Forms.ContextMenu()
        Me.mnu_HideLegend = New System.Windows.Forms.MenuItem()
        Me.mnu_Autoposition = New System.Windows.Forms.MenuItem()
        Me.mnu_DockLegend = New System.Windows.Forms.MenuItem()
        Me.SuspendLayout()
        '
        'mnu_LegendMenu
        '
        Me.mnu_LegendMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_HideLegend, Me.mnu_Autoposition, Me.mnu_DockLegend})
        '
        'mnu_HideLegend
        '
        Me.mnu_HideLegend.Index = 0
        Me.mnu_HideLegend.Text = "Hide Legend"
        '
        'mnu_Autoposition
        '
        Me.mnu_Autoposition.Index = 1
        Me.mnu_Autoposition.Text = "Autoposition"
        '
        'mnu_DockLegend
        '
        Me.mnu_DockLegend.Index = 2
        Me.mnu_DockLegend.Text = "Dock Legend"
        '
        'QUASATOR_GraphVisualization
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.DoubleBuffered = True
        Me.Name = "QUASATOR_GraphVisualization"
        Me.Size = New System.Drawing.Size(QUASATOR_GraphVisualization.Last_Width, QUASATOR_GraphVisualization.Last_Height)
        Me.ResumeLayout(False)

    End Sub

End Class
