<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IndVariableRangesPane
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IndVariableRangesPane))
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Camber_Min = New NorleLor.QUASATOR_FilteredTextBox()
        Me.Fz_Min = New NorleLor.QUASATOR_FilteredTextBox()
        Me.SlipAngle_Min = New NorleLor.QUASATOR_FilteredTextBox()
        Me.SlipRatio_Min = New NorleLor.QUASATOR_FilteredTextBox()
        Me.Speed_Min = New NorleLor.QUASATOR_FilteredTextBox()
        Me.Speed_Max = New NorleLor.QUASATOR_FilteredTextBox()
        Me.SlipRatio_Max = New NorleLor.QUASATOR_FilteredTextBox()
        Me.SlipAngle_Max = New NorleLor.QUASATOR_FilteredTextBox()
        Me.Fz_Max = New NorleLor.QUASATOR_FilteredTextBox()
        Me.Camber_Max = New NorleLor.QUASATOR_FilteredTextBox()
        Me.Speed_Delta = New NorleLor.QUASATOR_FilteredTextBox()
        Me.SlipRatio_Delta = New NorleLor.QUASATOR_FilteredTextBox()
        Me.SlipAngle_Delta = New NorleLor.QUASATOR_FilteredTextBox()
        Me.Fz_Delta = New NorleLor.QUASATOR_FilteredTextBox()
        Me.Camber_Delta = New NorleLor.QUASATOR_FilteredTextBox()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 105)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 16)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Speed:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 85)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 16)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Slip Ratio:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 16)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Slip Angle:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 16)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "Fz:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 16)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Inclination:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(171, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 16)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Delta"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(126, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Max"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(81, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Min"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Camber_Min
        '
        Me.Camber_Min.Location = New System.Drawing.Point(82, 25)
        Me.Camber_Min.Name = "Camber_Min"
        Me.Camber_Min.Size = New System.Drawing.Size(45, 20)
        Me.Camber_Min.TabIndex = 31
        Me.Camber_Min.Tag = "1_1"
        Me.Camber_Min.Text = "0"
        Me.Camber_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Camber_Min.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.Camber_Min.ValueToStringFunction = Nothing
        '
        'Fz_Min
        '
        Me.Fz_Min.Location = New System.Drawing.Point(82, 45)
        Me.Fz_Min.Name = "Fz_Min"
        Me.Fz_Min.Size = New System.Drawing.Size(45, 20)
        Me.Fz_Min.TabIndex = 32
        Me.Fz_Min.Tag = "1_2"
        Me.Fz_Min.Text = "0"
        Me.Fz_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Fz_Min.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.Fz_Min.ValueToStringFunction = Nothing
        '
        'SlipAngle_Min
        '
        Me.SlipAngle_Min.Location = New System.Drawing.Point(82, 65)
        Me.SlipAngle_Min.Name = "SlipAngle_Min"
        Me.SlipAngle_Min.Size = New System.Drawing.Size(45, 20)
        Me.SlipAngle_Min.TabIndex = 33
        Me.SlipAngle_Min.Tag = "1_3"
        Me.SlipAngle_Min.Text = "0"
        Me.SlipAngle_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SlipAngle_Min.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.SlipAngle_Min.ValueToStringFunction = Nothing
        '
        'SlipRatio_Min
        '
        Me.SlipRatio_Min.Location = New System.Drawing.Point(82, 85)
        Me.SlipRatio_Min.Name = "SlipRatio_Min"
        Me.SlipRatio_Min.Size = New System.Drawing.Size(45, 20)
        Me.SlipRatio_Min.TabIndex = 34
        Me.SlipRatio_Min.Tag = "1_4"
        Me.SlipRatio_Min.Text = "0"
        Me.SlipRatio_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SlipRatio_Min.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.SlipRatio_Min.ValueToStringFunction = Nothing
        '
        'Speed_Min
        '
        Me.Speed_Min.Location = New System.Drawing.Point(82, 105)
        Me.Speed_Min.Name = "Speed_Min"
        Me.Speed_Min.Size = New System.Drawing.Size(45, 20)
        Me.Speed_Min.TabIndex = 35
        Me.Speed_Min.Tag = "1_5"
        Me.Speed_Min.Text = "0"
        Me.Speed_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Speed_Min.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.Speed_Min.ValueToStringFunction = Nothing
        '
        'Speed_Max
        '
        Me.Speed_Max.Location = New System.Drawing.Point(127, 105)
        Me.Speed_Max.Name = "Speed_Max"
        Me.Speed_Max.Size = New System.Drawing.Size(45, 20)
        Me.Speed_Max.TabIndex = 40
        Me.Speed_Max.Tag = "2_5"
        Me.Speed_Max.Text = "0"
        Me.Speed_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Speed_Max.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.Speed_Max.ValueToStringFunction = Nothing
        '
        'SlipRatio_Max
        '
        Me.SlipRatio_Max.Location = New System.Drawing.Point(127, 85)
        Me.SlipRatio_Max.Name = "SlipRatio_Max"
        Me.SlipRatio_Max.Size = New System.Drawing.Size(45, 20)
        Me.SlipRatio_Max.TabIndex = 39
        Me.SlipRatio_Max.Tag = "2_4"
        Me.SlipRatio_Max.Text = "0"
        Me.SlipRatio_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SlipRatio_Max.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.SlipRatio_Max.ValueToStringFunction = Nothing
        '
        'SlipAngle_Max
        '
        Me.SlipAngle_Max.Location = New System.Drawing.Point(127, 65)
        Me.SlipAngle_Max.Name = "SlipAngle_Max"
        Me.SlipAngle_Max.Size = New System.Drawing.Size(45, 20)
        Me.SlipAngle_Max.TabIndex = 38
        Me.SlipAngle_Max.Tag = "2_3"
        Me.SlipAngle_Max.Text = "0"
        Me.SlipAngle_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SlipAngle_Max.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.SlipAngle_Max.ValueToStringFunction = Nothing
        '
        'Fz_Max
        '
        Me.Fz_Max.Location = New System.Drawing.Point(127, 45)
        Me.Fz_Max.Name = "Fz_Max"
        Me.Fz_Max.Size = New System.Drawing.Size(45, 20)
        Me.Fz_Max.TabIndex = 37
        Me.Fz_Max.Tag = "2_2"
        Me.Fz_Max.Text = "0"
        Me.Fz_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Fz_Max.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.Fz_Max.ValueToStringFunction = Nothing
        '
        'Camber_Max
        '
        Me.Camber_Max.Location = New System.Drawing.Point(127, 25)
        Me.Camber_Max.Name = "Camber_Max"
        Me.Camber_Max.Size = New System.Drawing.Size(45, 20)
        Me.Camber_Max.TabIndex = 36
        Me.Camber_Max.Tag = "2_1"
        Me.Camber_Max.Text = "0"
        Me.Camber_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Camber_Max.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.Camber_Max.ValueToStringFunction = Nothing
        '
        'Speed_Delta
        '
        Me.Speed_Delta.Location = New System.Drawing.Point(172, 105)
        Me.Speed_Delta.Name = "Speed_Delta"
        Me.Speed_Delta.Range_MinValue = 0.0R
        Me.Speed_Delta.Size = New System.Drawing.Size(45, 20)
        Me.Speed_Delta.TabIndex = 45
        Me.Speed_Delta.Tag = "3_5"
        Me.Speed_Delta.Text = "0"
        Me.Speed_Delta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Speed_Delta.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.Speed_Delta.ValueToStringFunction = Nothing
        '
        'SlipRatio_Delta
        '
        Me.SlipRatio_Delta.Location = New System.Drawing.Point(172, 85)
        Me.SlipRatio_Delta.Name = "SlipRatio_Delta"
        Me.SlipRatio_Delta.Range_MinValue = 0.0R
        Me.SlipRatio_Delta.Size = New System.Drawing.Size(45, 20)
        Me.SlipRatio_Delta.TabIndex = 44
        Me.SlipRatio_Delta.Tag = "3_4"
        Me.SlipRatio_Delta.Text = "0"
        Me.SlipRatio_Delta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SlipRatio_Delta.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.SlipRatio_Delta.ValueToStringFunction = Nothing
        '
        'SlipAngle_Delta
        '
        Me.SlipAngle_Delta.Location = New System.Drawing.Point(172, 65)
        Me.SlipAngle_Delta.Name = "SlipAngle_Delta"
        Me.SlipAngle_Delta.Range_MinValue = 0.0R
        Me.SlipAngle_Delta.Size = New System.Drawing.Size(45, 20)
        Me.SlipAngle_Delta.TabIndex = 43
        Me.SlipAngle_Delta.Tag = "3_3"
        Me.SlipAngle_Delta.Text = "0"
        Me.SlipAngle_Delta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SlipAngle_Delta.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.SlipAngle_Delta.ValueToStringFunction = Nothing
        '
        'Fz_Delta
        '
        Me.Fz_Delta.Location = New System.Drawing.Point(172, 45)
        Me.Fz_Delta.Name = "Fz_Delta"
        Me.Fz_Delta.Range_MinValue = 0.0R
        Me.Fz_Delta.Size = New System.Drawing.Size(45, 20)
        Me.Fz_Delta.TabIndex = 42
        Me.Fz_Delta.Tag = "3_2"
        Me.Fz_Delta.Text = "0"
        Me.Fz_Delta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Fz_Delta.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.Fz_Delta.ValueToStringFunction = Nothing
        '
        'Camber_Delta
        '
        Me.Camber_Delta.Location = New System.Drawing.Point(172, 25)
        Me.Camber_Delta.Name = "Camber_Delta"
        Me.Camber_Delta.Range_MinValue = 0.0R
        Me.Camber_Delta.Size = New System.Drawing.Size(45, 20)
        Me.Camber_Delta.TabIndex = 41
        Me.Camber_Delta.Tag = "3_1"
        Me.Camber_Delta.Text = "0"
        Me.Camber_Delta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Camber_Delta.ValidateType = NorleLor.QUASATOR_FilteredTextBox.ValidateFunc._Double
        Me.Camber_Delta.ValueToStringFunction = Nothing
        '
        'IndVariableRangesPane
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Speed_Delta)
        Me.Controls.Add(Me.SlipRatio_Delta)
        Me.Controls.Add(Me.SlipAngle_Delta)
        Me.Controls.Add(Me.Fz_Delta)
        Me.Controls.Add(Me.Camber_Delta)
        Me.Controls.Add(Me.Speed_Max)
        Me.Controls.Add(Me.SlipRatio_Max)
        Me.Controls.Add(Me.SlipAngle_Max)
        Me.Controls.Add(Me.Fz_Max)
        Me.Controls.Add(Me.Camber_Max)
        Me.Controls.Add(Me.Speed_Min)
        Me.Controls.Add(Me.SlipRatio_Min)
        Me.Controls.Add(Me.SlipAngle_Min)
        Me.Controls.Add(Me.Fz_Min)
        Me.Controls.Add(Me.Camber_Min)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "IndVariableRangesPane"
        Me.Size = New System.Drawing.Size(224, 128)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Camber_Min As NorleLor.QUASATOR_FilteredTextBox
    Friend WithEvents Fz_Min As NorleLor.QUASATOR_FilteredTextBox
    Friend WithEvents SlipAngle_Min As NorleLor.QUASATOR_FilteredTextBox
    Friend WithEvents SlipRatio_Min As NorleLor.QUASATOR_FilteredTextBox
    Friend WithEvents Speed_Min As NorleLor.QUASATOR_FilteredTextBox
    Friend WithEvents Speed_Max As NorleLor.QUASATOR_FilteredTextBox
    Friend WithEvents SlipRatio_Max As NorleLor.QUASATOR_FilteredTextBox
    Friend WithEvents SlipAngle_Max As NorleLor.QUASATOR_FilteredTextBox
    Friend WithEvents Fz_Max As NorleLor.QUASATOR_FilteredTextBox
    Friend WithEvents Camber_Max As NorleLor.QUASATOR_FilteredTextBox
    Friend WithEvents Speed_Delta As NorleLor.QUASATOR_FilteredTextBox
    Friend WithEvents SlipRatio_Delta As NorleLor.QUASATOR_FilteredTextBox
    Friend WithEvents SlipAngle_Delta As NorleLor.QUASATOR_FilteredTextBox
    Friend WithEvents Fz_Delta As NorleLor.QUASATOR_FilteredTextBox
    Friend WithEvents Camber_Delta As NorleLor.QUASATOR_FilteredTextBox

End Class
