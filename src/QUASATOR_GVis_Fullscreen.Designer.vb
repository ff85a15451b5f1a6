<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QUASATOR_GVis_Fullscreen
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

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QUASATOR_GVis_Fullscreen))
        Me.mnu_copy = New System.Windows.Forms.MenuItem()
        Me.mnu_File = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnu_PageSetup = New System.Windows.Forms.MenuItem()
        Me.mnu_PrintPreview = New System.Windows.Forms.MenuItem()
        Me.mnu_Print = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.SuspendLayout()
        '
        'mnu_copy
        '
        Me.mnu_copy.Index = 0
        Me.mnu_copy.Text = "Copy to Clipboard"
        '
        'mnu_File
        '
        Me.mnu_File.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_PageSetup, Me.mnu_PrintPreview, Me.mnu_Print})
        Me.MenuItem1.Text = "File"
        '
        'mnu_PageSetup
        '
        Me.mnu_PageSetup.Index = 0
        Me.mnu_PageSetup.Text = "Page Setup"
        '
        'mnu_PrintPreview
        '
        Me.mnu_PrintPreview.Index = 1
        Me.mnu_PrintPreview.Text = "Print Preview"
        '
        'mnu_Print
        '
        Me.mnu_Print.Index = 2
        Me.mnu_Print.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.mnu_Print.Text = "Print"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_copy})
        Me.MenuItem2.Text = "Copy"
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'QUASATOR_GVis_Fullscreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mnu_File
        Me.Name = "QUASATOR_GVis_Fullscreen"
        Me.Text = "QUASATOR_GVis_Fullscreen"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnu_copy As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_File As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_PageSetup As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_PrintPreview As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Print As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog

End Class
