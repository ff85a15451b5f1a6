''' <summary>
''' Previews a line style and marker by drawing them once into a cached bitmap through
''' Plot_XY.DrawLineMarkerDisplay, with a marker size of 8. Setting Marker or LineType marks the
''' cache dirty and calls Refresh, so the next paint rebuilds the bitmap; a change in control size
''' also forces a rebuild. When the cache is clean, a paint copies only the clip rectangle from the
''' bitmap. Setting Color neither marks the cache dirty nor refreshes, so a new color shows only on
''' the next rebuild. The constructor sets both Marker and LineType to 1, and each of those
''' assignments triggers a refresh.
''' </summary>
Public Class QUASATOR_TypeMarkerView
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Marker = 1
        LineType = 1
    End Sub



    Private _markerType As Integer
    Private _lineType As Integer
    Private _markerSize As Integer = 8 'for now.

    Private bmp As Bitmap
    Private dirty As Boolean = True
    Private _color As Color = Color.Black
    Public Property Color() As Color
        Get
            Return _color
        End Get
        Set(ByVal Value As Drawing.Color)
            _color = Value
        End Set
    End Property
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        e.Graphics.FillRectangle(Brushes.White, e.ClipRectangle)
        If bmp Is Nothing OrElse bmp.Width <> Width OrElse bmp.Height <> Height Then
            If bmp IsNot Nothing Then bmp.Dispose()
            bmp = New Bitmap(Width, Height, e.Graphics)
            dirty = True
        End If
        If dirty Then
            Dim g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            Plot_XY.DrawLineMarkerDisplay(g, New Rectangle(0, 0, Width, Height), _lineType, _markerType, _markerSize, _color, 2)
            dirty = False
            g.Dispose()
            e.Graphics.DrawImage(bmp, Point.Empty)
        Else
            e.Graphics.DrawImage(bmp, e.ClipRectangle, e.ClipRectangle, GraphicsUnit.Pixel)
        End If
    End Sub

    Public Property Marker() As Integer
        Get
            Return _markerType
        End Get
        Set(ByVal Value As Integer)
            _markerType = Value
            dirty = True
            Refresh()
        End Set
    End Property
    Public Property LineType() As Integer
        Get
            Return _lineType
        End Get
        Set(ByVal Value As Integer)
            _lineType = Value
            dirty = True
            Refresh()
        End Set
    End Property

End Class
