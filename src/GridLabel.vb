''' <summary>
''' Label whose text is drawn centred horizontally, in black, both on screen and when printed.
''' </summary>
Public Class GridLabel
    Inherits UserControl
    Implements TORDENEX_Printable

    Sub New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' This only acts inside a TORDENEX_Grid2Slot. It raises the cell's minimum height to fit the
    ''' text wrapped at the current width, and leaves the minimum width unchanged.
    ''' </summary>
    Private Sub GridLabel_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        If TypeOf Me.Parent Is TORDENEX_Grid2Slot Then
            Dim g As Graphics = Me.CreateGraphics
            Dim d As SizeF = g.MeasureString(Me.Text, Me.Font, Me.Width)
            Dim parentCell As TORDENEX_Grid2Slot = DirectCast(Me.Parent, TORDENEX_Grid2Slot)
            parentCell.MinSize = New System.Drawing.Size(parentCell.MinSize.Width, d.Height)
            g.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Draws into the bounds given by the printer, not the control's own size.
    ''' </summary>
    Public Sub Print_Draw(g As Graphics, bounds As Rectangle) Implements TORDENEX_Printable.Print_Draw
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        g.DrawString(Me.Text, Me.Font, Brushes.Black, New RectangleF(bounds.X, bounds.Y, bounds.Width, bounds.Height), sf)
        sf.Dispose()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        e.Graphics.DrawString(Me.Text, Me.Font, Brushes.Black, New RectangleF(0, 0, Me.Width, Me.Height), sf)
        sf.Dispose()
    End Sub
End Class
