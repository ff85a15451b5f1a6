' Draws a header above and a version-and-footer band at the bottom of the margin area of a printed
' page. It then replaces the caller's PrintPageEventArgs with a new one whose margin bounds leave
' out the space the band took, so the caller must pass ev ByRef and draw the page body using the
' returned object. The first overload centres the header and places everything from measured text
' sizes. The second left-aligns the text and places it by fixed offsets chosen by latOpt and wide,
' and in the wide case also by the primary screen width against lateralSummaryResize.
Imports System.Drawing.Printing
''' <summary>
''' This class contains custom drawing methods for printing and print previews.
''' </summary>
Public Class QUASATOR_Printing
    ''' <summary>
    ''' Draws the header and footer on the page. This is how you take away printire real estate.
    ''' </summary>
    Public Shared Sub PrintHeaderFooter(ByRef ev As Printing.PrintPageEventArgs)
        ' Working copy of the margin bounds; it is shrunk step by step and becomes the margin
        ' bounds of the args handed back.
        Dim marginRect As New Rectangle(ev.MarginBounds.X, ev.MarginBounds.Y, ev.MarginBounds.Width, ev.MarginBounds.Height)
        Dim headerFont As New Font(FontFamily.GenericSansSerif, 10, FontStyle.Bold)
        Dim footerFont As New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold)
        Dim versionFont As New Font(FontFamily.GenericSansSerif, 6, FontStyle.Regular)
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Near

        ' Measuring with the margin width lets a long header wrap, and the wrapped height is what
        ' moves the header up and the body down.
        Dim size As SizeF = ev.Graphics.MeasureString(HeaderString, headerFont, marginRect.Width)
        ' The header's top is set 10 units plus its own height above the margin top, so it sits in
        ' the top margin; e.g. margin Y 100 and header height 16 give a top of 74.
        ev.Graphics.DrawString(HeaderString, headerFont, Brushes.Black, New RectangleF(marginRect.X, marginRect.Y - 10 - CInt(size.Height), marginRect.Width, marginRect.Height), sf)
        marginRect.Y += CInt(size.Height)
        ' Y goes down and Height goes down by the same amount, so the body's bottom edge stays
        ' where it was.
        marginRect.Height -= CInt(size.Height)
        size = ev.Graphics.MeasureString(ProgramVersionString, versionFont)
        Dim versionRect As Rectangle = marginRect
        ' Insetting both sides by the version text width keeps the centred footer clear of the
        ' version text drawn at the left edge; e.g. width 40 on a 650 margin leaves a 570-wide
        ' band starting 40 in.
        versionRect.X += CInt(size.Width)
        versionRect.Width -= CInt(2 * size.Width)
        Dim sFooter As String = FooterString & " - " & Now.ToShortDateString
        size = ev.Graphics.MeasureString(sFooter, footerFont, versionRect.Width)
        ' The body gives up the footer's height at the bottom.
        marginRect.Height -= CInt(size.Height)
        sf.LineAlignment = StringAlignment.Far
        versionRect.Height = CInt(size.Height)
        ' The footer's bottom is placed 20 below the reduced body bottom; e.g. original bottom
        ' 1000 and footer height 13 give body bottom 987 and a footer spanning 994 to 1007.
        versionRect.Y = marginRect.Bottom + 20 - CInt(size.Height)
        ev.Graphics.DrawString(ProgramVersionString, versionFont, Brushes.Black, marginRect.X, versionRect.Y)

        ev.Graphics.DrawString(sFooter, footerFont, Brushes.Black, New RectangleF(versionRect.X, versionRect.Y, versionRect.Width, versionRect.Height), sf)
        headerFont.Dispose()
        footerFont.Dispose()
        versionFont.Dispose()
        sf.Dispose()
        ' Only the caller's variable changes to point at the new args; graphics, page bounds and
        ' settings carry over, and the margin bounds become the reduced rectangle.
        ev = New Printing.PrintPageEventArgs(ev.Graphics, marginRect, ev.PageBounds, ev.PageSettings)
    End Sub
    ''' <summary>
    ''' Draws the header and footer on the page. This is how you take away printire real estate.
    ''' </summary>
    Public Shared Sub PrintHeaderFooter(ByRef ev As Printing.PrintPageEventArgs, latOpt As Boolean, Optional wide As Boolean = False)
        Dim marginRect As New Rectangle(ev.MarginBounds.X, ev.MarginBounds.Y, ev.MarginBounds.Width, ev.MarginBounds.Height)
        Dim headerFont As New Font(FontFamily.GenericSansSerif, 10, FontStyle.Bold)
        Dim footerFont As New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold)
        Dim versionFont As New Font(FontFamily.GenericSansSerif, 6, FontStyle.Regular)
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Near
        sf.LineAlignment = StringAlignment.Near

        Dim size As SizeF = ev.Graphics.MeasureString(HeaderString, headerFont, marginRect.Width)
        If latOpt Then
            ' The header is centred on a point 375 units right of the margin's left edge; e.g.
            ' margin X 50 and header width 200 give X 325.
            Dim latHeadX As Integer = marginRect.X + 375 - CInt(size.Width / 2)
            ev.Graphics.DrawString(HeaderString, headerFont, Brushes.Black, New RectangleF(latHeadX, marginRect.Y - 44, marginRect.Width, marginRect.Height), sf)
        Else
            If wide = True Then
                ev.Graphics.DrawString(HeaderString, headerFont, Brushes.Black, New RectangleF(marginRect.X + 100, marginRect.Y - 60, marginRect.Width, marginRect.Height), sf)
            Else
                ev.Graphics.DrawString(HeaderString, headerFont, Brushes.Black, New RectangleF(marginRect.X, marginRect.Y - 40, marginRect.Width, marginRect.Height), sf)
            End If
        End If
        size = ev.Graphics.MeasureString(ProgramVersionString, versionFont)
        Dim versionRect As Rectangle = New Rectangle(marginRect.X, marginRect.Y, marginRect.Width, marginRect.Height)
        ' The footer starts 400 units in, plus the version width, plus 20; e.g. margin X 50 and
        ' version width 40 give fX 450 and a footer X of 510.
        Dim fX As Integer = versionRect.X + 400

        versionRect.X = fX + size.Width + 20
        versionRect.Width -= 2 * size.Width
        Dim sFooter As String = FooterString & " - " & Now.ToShortDateString
        size = ev.Graphics.MeasureString(sFooter, footerFont, versionRect.Width)
        ' Only the footer height is taken off; unlike the first overload, the body top is not
        ' moved down by the header.
        marginRect.Height -= size.Height
        sf.LineAlignment = StringAlignment.Far

        versionRect.Height = size.Height
        versionRect.Y = marginRect.Bottom + 20 - CInt(size.Height)
        If latOpt Then
            ' With latOpt the version and footer lines are pushed 62 and 74 below the computed
            ' band, 6 to the right; Far alignment puts each at the bottom of its rectangle.
            ev.Graphics.DrawString(ProgramVersionString, versionFont, Brushes.Black, New RectangleF(versionRect.X + 6, versionRect.Y + 62, versionRect.Width, versionRect.Height), sf)
            ev.Graphics.DrawString(sFooter, footerFont, Brushes.Black, New RectangleF(versionRect.X + 6, versionRect.Y + 74, versionRect.Width, versionRect.Height), sf)
        Else
            If wide = True Then
                ' Wide layout depends on the primary screen width: above lateralSummaryResize the
                ' version goes at fX, otherwise both lines shift 250 left and move up, with the
                ' footer above the version.
                If Screen.PrimaryScreen.Bounds.Width > lateralSummaryResize Then
                    ev.Graphics.DrawString(ProgramVersionString, versionFont, Brushes.Black, New RectangleF(fX, versionRect.Y, versionRect.Width, versionRect.Height), sf)
                    ev.Graphics.DrawString(sFooter, footerFont, Brushes.Black, New RectangleF(versionRect.X, versionRect.Y, versionRect.Width, versionRect.Height), sf)
                Else
                    ev.Graphics.DrawString(ProgramVersionString, versionFont, Brushes.Black, New RectangleF(versionRect.X - 250, versionRect.Y - 15, versionRect.Width, versionRect.Height), sf)
                    ev.Graphics.DrawString(sFooter, footerFont, Brushes.Black, New RectangleF(versionRect.X - 250, versionRect.Y - 30, versionRect.Width, versionRect.Height), sf)
                End If
            Else
                ' Default layout puts the version 300 left of the margin edge and the footer 15
                ' below the band.
                ev.Graphics.DrawString(ProgramVersionString, versionFont, Brushes.Black, New RectangleF(marginRect.X - 300, versionRect.Y, versionRect.Width, versionRect.Height), sf)
                ev.Graphics.DrawString(sFooter, footerFont, Brushes.Black, New RectangleF(versionRect.X, versionRect.Y + 15, versionRect.Width, versionRect.Height), sf)
            End If

        End If
        headerFont.Dispose()
        footerFont.Dispose()
        versionFont.Dispose()
        sf.Dispose()
        ev = New Printing.PrintPageEventArgs(ev.Graphics, marginRect, ev.PageBounds, ev.PageSettings)
    End Sub
End Class
