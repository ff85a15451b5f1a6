<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VehicleStatesOverwriteLoad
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VehicleStatesOverwriteLoad))
        Me.lbl_Question = New System.Windows.Forms.Label()
        Me.btn_Cancel = New NorleLor.VistaButtons.VistaButton()
        Me.btn_Overwrite = New NorleLor.VistaButtons.VistaButton()
        Me.btn_Add = New NorleLor.VistaButtons.VistaButton()
        Me.SuspendLayout()
        '
        'lbl_Question
        '
        Me.lbl_Question.AutoSize = True
        Me.lbl_Question.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Question.Location = New System.Drawing.Point(30, 28)
        Me.lbl_Question.Name = "lbl_Question"
        Me.lbl_Question.Size = New System.Drawing.Size(353, 13)
        Me.lbl_Question.TabIndex = 232
        Me.lbl_Question.Text = "Do you want to overwrite the current tire states or add them to the states?"
        Me.lbl_Question.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_Cancel.BackColor = System.Drawing.Color.Transparent
        Me.btn_Cancel.BackImage = Nothing
        Me.btn_Cancel.BaseColor = System.Drawing.Color.White
        Me.btn_Cancel.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btn_Cancel.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_Cancel.ButtonText = "Cancel"
        Me.btn_Cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Cancel.ForeColor = System.Drawing.Color.Black
        Me.btn_Cancel.GlowColor = System.Drawing.Color.White
        Me.btn_Cancel.Image = Nothing
        Me.btn_Cancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Cancel.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_Cancel.Location = New System.Drawing.Point(270, 67)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(95, 29)
        Me.btn_Cancel.TabIndex = 231
        '
        'btn_Overwrite
        '
        Me.btn_Overwrite.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_Overwrite.BackColor = System.Drawing.Color.Transparent
        Me.btn_Overwrite.BackImage = Nothing
        Me.btn_Overwrite.BaseColor = System.Drawing.Color.White
        Me.btn_Overwrite.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btn_Overwrite.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_Overwrite.ButtonText = "Overwrite"
        Me.btn_Overwrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Overwrite.ForeColor = System.Drawing.Color.Black
        Me.btn_Overwrite.GlowColor = System.Drawing.Color.White
        Me.btn_Overwrite.Image = Nothing
        Me.btn_Overwrite.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Overwrite.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_Overwrite.Location = New System.Drawing.Point(155, 67)
        Me.btn_Overwrite.Name = "btn_Overwrite"
        Me.btn_Overwrite.Size = New System.Drawing.Size(95, 29)
        Me.btn_Overwrite.TabIndex = 230
        '
        'btn_Add
        '
        Me.btn_Add.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_Add.BackColor = System.Drawing.Color.Transparent
        Me.btn_Add.BackImage = Nothing
        Me.btn_Add.BaseColor = System.Drawing.Color.White
        Me.btn_Add.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btn_Add.ButtonStyle = NorleLor.VistaButtons.VistaButton.Style.[Default]
        Me.btn_Add.ButtonText = "Add"
        Me.btn_Add.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Add.ForeColor = System.Drawing.Color.Black
        Me.btn_Add.GlowColor = System.Drawing.Color.White
        Me.btn_Add.Image = Nothing
        Me.btn_Add.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Add.ImageSize = New System.Drawing.Size(12, 12)
        Me.btn_Add.Location = New System.Drawing.Point(40, 67)
        Me.btn_Add.Name = "btn_Add"
        Me.btn_Add.Size = New System.Drawing.Size(95, 29)
        Me.btn_Add.TabIndex = 229
        '
        'VehicleStatesOverwriteLoad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(408, 110)
        Me.Controls.Add(Me.lbl_Question)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Overwrite)
        Me.Controls.Add(Me.btn_Add)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VehicleStatesOverwriteLoad"
        Me.Text = "Load Vehicle States"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    
    Friend WithEvents btn_Cancel As VistaButtons.VistaButton
    Friend WithEvents btn_Overwrite As VistaButtons.VistaButton
    Friend WithEvents btn_Add As VistaButtons.VistaButton
    Friend WithEvents lbl_Question As Label
End Class
