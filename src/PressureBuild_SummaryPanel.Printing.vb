' Prints Label and TextBox controls by drawing their text and any border onto the page Graphics,
' and passes every other control to the base class. Each control's rectangle is its location and
' size multiplied by the shared hScaler and vScaler, then offset by the page bounds, so both
' factors must be set before printing.
Imports System.Drawing.Printing

Partial Public Class PressureBuild_SummaryPanel
    Inherits QUASATOR_PrintableControl


    Protected Overrides Function CustomPrintDraw(g As Graphics, bounds As Rectangle, c As Control) As Boolean
        ' Example: bounds.X 50, Location.X 20, hScaler 1.5 and Width 100 give X 80 and width 150.
        ' A factor of zero collapses the rectangle to zero size.
        Dim r = New Rectangle(bounds.X + CInt(c.Location.X * hScaler),
                              bounds.Y + CInt(c.Location.Y * vScaler),
                              CInt(c.Width * hScaler),
                              CInt(c.Height * vScaler))

        If TypeOf c Is Label Then
            Dim l = CType(c, Label)
            Dim sf As New StringFormat()

            ' Only the horizontal part of TextAlign is used; vertical placement stays at the
            ' StringFormat default.
            Select Case l.TextAlign
                Case Drawing.ContentAlignment.TopLeft, Drawing.ContentAlignment.MiddleLeft, Drawing.ContentAlignment.BottomLeft
                    sf.Alignment = StringAlignment.Near
                Case Drawing.ContentAlignment.TopCenter, Drawing.ContentAlignment.MiddleCenter, Drawing.ContentAlignment.BottomCenter
                    sf.Alignment = StringAlignment.Center
                Case Drawing.ContentAlignment.TopRight, Drawing.ContentAlignment.MiddleRight, Drawing.ContentAlignment.BottomRight
                    sf.Alignment = StringAlignment.Far
            End Select
            If l.BorderStyle <> Windows.Forms.BorderStyle.None Then
                'make the rectangle + width of the border
                g.DrawRectangle(Pens.Black, r)
                ' Moves the text rectangle one pixel below the border line just drawn, keeping its
                ' size.
                r = New Rectangle(bounds.X + CInt(c.Location.X * hScaler),
                              1 + bounds.Y + CInt(c.Location.Y * vScaler),
                              CInt(c.Width * hScaler),
                              CInt(c.Height * vScaler))
            End If

            g.DrawString(c.Text, c.Font, Brushes.Black, r, sf)
            sf.Dispose()
            Return True
        ElseIf TypeOf c Is TextBox OrElse c.GetType().IsSubclassOf(GetType(TextBox)) Then
            Dim t As TextBox = CType(c, TextBox)
            If (t.BorderStyle <> Windows.Forms.BorderStyle.None) Then
                g.DrawRectangle(Pens.Black, r)
                r = New Rectangle(bounds.X + CInt(c.Location.X * hScaler),
                              1 + bounds.Y + CInt(c.Location.Y * vScaler),
                              CInt(c.Width * hScaler),
                              CInt(c.Height * vScaler))

            End If
            ' TextBox text is always centred and drawn in its own ForeColor, while labels always
            ' print in black.
            Dim sf As New StringFormat
            sf.Alignment = StringAlignment.Center
            Using br As New SolidBrush(t.ForeColor)
                g.DrawString(t.Text, t.Font, br, r, sf)
            End Using
            sf.Dispose()
            Return True
        End If
        Return MyBase.CustomPrintDraw(g, bounds, c)
    End Function

    ''' <summary>
    ''' These are Shared, so every panel instance prints with the same horizontal and vertical
    ''' factors.
    ''' </summary>
    Shared hScaler As Double
    Shared vScaler As Double

End Class
