Imports System.Drawing
Imports System.Windows.Forms

''' <summary>list item that shows a line appearance next to its text</summary>
Public Class TORDENEX_LineAppear_ListItem
    Implements TORDENEX_ListBox_ItemI

    Public text As String
    ''' <summary>
    ''' the Font used to draw the text in DrawItem
    ''' </summary>
    Public mFont As Font
    ''' <summary>
    ''' the line appearance to be drawn
    ''' </summary>
    Public lineApp As Tireopt_LineAppearance

    ''' <param name="p_text">the text to be drawn for the line</param>
    ''' <param name="p_font">the Font used to draw the text in DrawItem</param>
    ''' <param name="app">the line appearance to be drawn in DrawItem</param>
    Sub New(ByVal p_text As String, _
            ByVal p_font As Font, _
        ByVal app As Tireopt_LineAppearance)
        text = p_text
        mFont = p_font

        lineApp = app
    End Sub

    ''' <returns>returns this.text</returns>
    Public Overrides Function ToString() As String
        Return text
    End Function

    ''' <summary>
    ''' Returns the size of the font drawn as the line + text with height +4
    ''' </summary>
    Public Function MeasureItem(ByVal g As Graphics) As Drawing.Size Implements TORDENEX_ListBox_ItemI.MeasureItem
        ' Example: text measuring 50×12 gives height 16 and width 50 + 32 = 82. The 2×height part
        ' reserves room for the line.
        Dim R As Drawing.SizeF
        R = g.MeasureString(ToString, mFont)

        Dim clr As New Drawing.Size
        clr.Height = CInt(R.Height + 4)
        clr.Width = CInt(R.Width + (clr.Height * 2))
        Return clr
    End Function

    ''' <summary>
    '''draws this.lineApp using the height of e.bounds - 4 
    ''' with a border of 2 pixels and a font for
    ''' this.text starting 2 pixels after the end of the line
    ''' </summary>
    Public Sub DrawItem(ByVal e As DrawItemEventArgs) Implements TORDENEX_ListBox_ItemI.DrawItem
        'line bounds
        Dim LinePoint As New Point(e.Bounds.Location.X + 2, e.Bounds.Location.Y + 2)

        ' The line box is twice as long as it is high and inset 2 pixels, so a bounds height of 16
        ' gives 28×12.
        Dim LineLength As Integer = e.Bounds.Height * 2 - 4
        Dim LineHeight As Integer = e.Bounds.Height - 4

        Dim DrawStart As New Drawing.Rectangle(LinePoint, New Drawing.Size(LineLength, LineHeight))

        'text position
        Dim TextPoint As New Drawing.Point
        ' Text starts at X + 2×height (X+32 for height 16), matching the width reserved in
        ' MeasureItem.
        TextPoint.X = DrawStart.Location.X + DrawStart.Width + 2
        ' Text sits 2 pixels below the top of the line box, 4 below the item top.
        TextPoint.Y = DrawStart.Location.Y + 2

        'draw line
        Plot_XY.DrawLineMarkerDisplay(e.Graphics, DrawStart, lineApp)

        ' Text is always drawn in black, whatever the item's state.
        e.Graphics.DrawString(ToString, mFont, Brushes.Black, TextPoint.X, TextPoint.Y)

    End Sub

    ''' <summary>nothing here</summary>
    Public Sub HandleDoubleClick() Implements TORDENEX_ListBox_ItemI.HandleDoubleClick

    End Sub
End Class
