' Draws XY line graphs and colour-banded contour grids onto GDI+ Graphics surfaces. The full
' drawing routines share one sequence: frame the bounds, let DrawGraphLabels take titles and axis
' labels off the edges, let ScaleTheView fix extents and tick steps, reserve tick-label margins,
' derive units-per-pixel scales and the pixel position of model zero, then plot. Outside printing,
' DrawContourGraph stores its arguments in the numbered shared fields for the graph's tireIndex (0
' to 3) and starts the matching contourGraphThread method, which reads them back. XY graphs and
' printed contour graphs return their layout, including an autoPosition from the emptiest cell of
' a blurred weight grid.
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Globalization
Imports System.ComponentModel.Design
Imports System.Drawing.Design

''' <summary>
''' Every method and field of this class is Shared, so it keeps no per-instance state. The four
''' numbered argument slots below are therefore global to the process, and each slot is read by one
''' thread body.
''' </summary>
Public Class Plot_XY
    Inherits Plot
    ''' <summary>
    ''' graph1 to graph4, together with the renderView, gBack, gFore, bounds, weightX and weightY
    ''' fields of the same number, form four argument slots. DrawContourGraph writes slot N+1 for
    ''' tireIndex N, and contourGraphThreadN+1 copies that slot into its own locals as its first
    ''' step, so the fields only have to hold valid values at the moment the thread starts.
    ''' </summary>
    Public Shared graph1 As QUASATOR_ContourGraph
    Public Shared graph2 As QUASATOR_ContourGraph
    Public Shared graph3 As QUASATOR_ContourGraph
    Public Shared graph4 As QUASATOR_ContourGraph
    Public Shared renderView1 As QUASATOR_GraphViewSettings
    Public Shared renderView2 As QUASATOR_GraphViewSettings
    Public Shared renderView3 As QUASATOR_GraphViewSettings
    Public Shared renderView4 As QUASATOR_GraphViewSettings
    ''' <summary>
    ''' gBack receives the outer frame, titles, axis labels, tick marks, grid lines and the white
    ''' plot background. gFore receives the contour cell squares, the filled colour bands, their
    ''' black outlines and the current-state marker. The single-Graphics DrawGraphDirect overload
    ''' passes one Graphics as both.
    ''' </summary>
    Public Shared gBack1 As Graphics
    Public Shared gBack2 As Graphics
    Public Shared gBack3 As Graphics
    Public Shared gBack4 As Graphics
    Public Shared gFore1 As Graphics
    Public Shared gFore2 As Graphics
    Public Shared gFore3 As Graphics
    Public Shared gFore4 As Graphics
    ''' <summary>
    ''' The whole rectangle given to the graph, outer frame included. Each thread body shrinks its
    ''' own local copy while laying out labels and ticks, so the value stored here stays exactly as
    ''' the caller passed it.
    ''' </summary>
    Public Shared bounds1 As Rectangle
    Public Shared bounds2 As Rectangle
    Public Shared bounds3 As Rectangle
    Public Shared bounds4 As Rectangle
    ''' <summary>
    ''' Width and height of the weight grid that each thread body allocates, blurs and scans for its
    ''' least crowded cell. DrawContourGraph's optional defaults make the grid 7 by 7.
    ''' </summary>
    Public Shared weightX1 As Integer
    Public Shared weightX2 As Integer
    Public Shared weightX3 As Integer
    Public Shared weightX4 As Integer
    Public Shared weightY1 As Integer
    Public Shared weightY2 As Integer
    Public Shared weightY3 As Integer
    Public Shared weightY4 As Integer
    Public Shared axisFont1 As Font
    Public Shared axisFont2 As Font
    Public Shared axisFont3 As Font
    Public Shared axisFont4 As Font

    ''' <summary>
    ''' Appearance overload: takes the pen, marker type and marker size from a line's appearance, so
    ''' callers can draw a marker in that line's own style with one argument. The ByRef parameter is
    ''' only read here.
    ''' </summary>
    Private Shared Sub DrawPointAt(ByVal g As Graphics, ByVal X As Integer, ByVal Y As Integer, ByRef iLine As QUASATOR_LineAppearanceInterface)
        DrawPointAt(g, X, Y, iLine.Pen, iLine.MarkerType, iLine.MarkerSize)
    End Sub
    ''' <summary>
    ''' Draws one marker centred on pixel (X, Y). Only the colour of linePen is used; a new
    ''' one-pixel solid pen is built so dashed or thick line pens do not distort the marker. Circle,
    ''' Square, Diamond and the four triangles are filled through that pen's brush, while PlusSign,
    ''' Cross, Asterisk and OpenCircle are stroked. MarkerTypes.None, and any number outside the
    ''' enum, draws nothing.
    ''' </summary>
    Private Shared Sub DrawPointAt(ByVal g As Graphics, ByVal X As Integer, ByVal Y As Integer, ByVal linePen As Pen, ByVal markerType As MarkerTypes, ByVal markerSize As Integer)
        ' halfSize is the arm length from the centre. (markerSize - 1) / 2 is a Double and CInt
        ' rounds halves to even: size 8 gives 3.5 → 4, size 9 gives 4, size 10 gives 4.5 → 4.
        ' Circles and squares start halfSize left of and above the centre and span the full
        ' markerSize, so size 8 covers X - 4 to X + 4.
        Dim halfSize As Integer = CInt((markerSize - 1) / 2)
        ' diagSize is the x and y reach of each diagonal arm. 0.35355339 multiplied by √2 is 0.5,
        ' so each diagonal arm of Cross and Asterisk is half the marker size long, matching the
        ' straight arms. Size 10 gives CInt(3.5355) = 4.
        Dim diagSize As Integer = CInt(0.35355339 * markerSize)
        Dim P As New Pen(linePen.Color, 1)
        P.DashStyle = Drawing2D.DashStyle.Solid

        Select Case markerType
            Case MarkerTypes.None
            Case MarkerTypes.Circle
                g.FillEllipse(P.Brush, X - halfSize, Y - halfSize, markerSize, markerSize)
            Case MarkerTypes.PlusSign
                g.DrawLine(P, X - halfSize, Y, X + halfSize, Y)
                g.DrawLine(P, X, Y - halfSize, X, Y + halfSize)
            Case MarkerTypes.Square
                g.FillRectangle(P.Brush, X - halfSize, Y - halfSize, markerSize, markerSize)
            Case MarkerTypes.Diamond
                ' Diamond corners go left, bottom, right and top of the centre, each halfSize
                ' away. With size 9 the diamond is 8 pixels across, slightly narrower than the
                ' 9-pixel circle or square drawn for the same size.
                Dim Pts(3) As Point
                Pts(0).X = X - halfSize
                Pts(0).Y = Y
                Pts(1).X = X
                Pts(1).Y = Y + halfSize
                Pts(2).X = X + halfSize
                Pts(2).Y = Y
                Pts(3).X = X
                Pts(3).Y = Y - halfSize
                g.FillPolygon(P.Brush, Pts)
            Case MarkerTypes.Cross
                g.DrawLine(P, X - diagSize, Y - diagSize, X + diagSize, Y + diagSize)
                g.DrawLine(P, X - diagSize, Y + diagSize, X + diagSize, Y - diagSize)
            Case MarkerTypes.Asterisk
                g.DrawLine(P, X - halfSize, Y, X + halfSize, Y)
                g.DrawLine(P, X, Y - halfSize, X, Y + halfSize)
                g.DrawLine(P, X - diagSize, Y - diagSize, X + diagSize, Y + diagSize)
                g.DrawLine(P, X - diagSize, Y + diagSize, X + diagSize, Y - diagSize)
            ' Triangle points up: its base corners sit at Y + halfSize because screen y grows
            ' downward, and its apex at Y - halfSize. TriangleDown, TriangleLeft and TriangleRight
            ' rotate the same shape so that the apex points down, left or right.
            Case MarkerTypes.Triangle
                Dim Pts(2) As Point
                Pts(0) = New Point(X - halfSize, Y + halfSize)
                Pts(1).X = X
                Pts(1).Y = Y - halfSize
                Pts(2) = New Point(X + halfSize, Y + halfSize)
                g.FillPolygon(P.Brush, Pts)
            Case MarkerTypes.TriangleDown
                Dim Pts(2) As Point
                Pts(0) = New Point(X - halfSize, Y - halfSize)
                Pts(1).X = X
                Pts(1).Y = Y + halfSize
                Pts(2) = New Point(X + halfSize, Y - halfSize)
                g.FillPolygon(P.Brush, Pts)
            Case MarkerTypes.TriangleLeft
                Dim Pts(2) As Point
                Pts(0) = New Point(X + halfSize, Y + halfSize)
                Pts(1) = New Point(X + halfSize, Y - halfSize)
                Pts(2).X = X - halfSize
                Pts(2).Y = Y
                g.FillPolygon(P.Brush, Pts)
            Case MarkerTypes.TriangleRight
                Dim Pts(2) As Point
                Pts(0) = New Point(X - halfSize, Y + halfSize)
                Pts(1) = New Point(X - halfSize, Y - halfSize)
                Pts(2).X = X + halfSize
                Pts(2).Y = Y
                g.FillPolygon(P.Brush, Pts)
            Case MarkerTypes.OpenCircle
                g.DrawEllipse(P, X - halfSize, Y - halfSize, markerSize, markerSize)
        End Select
    End Sub
    ''' <summary>
    ''' Marker routine used by the contour painters for cell squares and the current-state circle.
    ''' halfSize and diagSize are computed like DrawPointAt's but through implicit Integer
    ''' conversion, which rounds halves to even as CInt does. Circle, Diamond, Asterisk, OpenCircle
    ''' and the other triangles match DrawPointAt; Square, Cross and Triangle draw different shapes.
    ''' </summary>
    Private Shared Sub DrawContourPointAt(ByVal g As Graphics, ByVal X As Integer, ByVal Y As Integer, ByVal linePen As Pen, ByVal markerType As MarkerTypes, ByVal markerSize As Integer)
        Dim halfSize As Integer = (markerSize - 1) / 2
        Dim diagSize As Integer = (0.35355339 * markerSize)
        Dim P As New Pen(linePen.Color, 1)
        P.DashStyle = Drawing2D.DashStyle.Solid

        Select Case markerType
            Case MarkerTypes.None
            Case MarkerTypes.Circle
                g.FillEllipse(P.Brush, X - halfSize, Y - halfSize, markerSize, markerSize)
            Case MarkerTypes.PlusSign
                g.DrawLine(P, X - halfSize, Y, X + halfSize, Y)
                g.DrawLine(P, X, Y - halfSize, X, Y + halfSize)
            Case MarkerTypes.Square
                ' Square here is markerSize tall but (markerSize * 3) + 5 wide, starting halfSize
                ' left of X, so it reaches far to the right of its anchor. Size 10 gives halfSize
                ' 4 and a 35 × 10 block from X - 4 to X + 31; size 20 gives halfSize 10 (9.5
                ' rounded to even) and a 65 × 20 block. Columns are painted in increasing slip
                ' order, so each later column covers the right-hand overhang of the one before it.
                g.FillRectangle(P.Brush, X - halfSize, Y - halfSize, (markerSize * 3) + 5, markerSize)
            Case MarkerTypes.Diamond
                Dim Pts(3) As Point
                Pts(0).X = X - halfSize
                Pts(0).Y = Y
                Pts(1).X = X
                Pts(1).Y = Y + halfSize
                Pts(2).X = X + halfSize
                Pts(2).Y = Y
                Pts(3).X = X
                Pts(3).Y = Y - halfSize
                g.FillPolygon(P.Brush, Pts)
            Case MarkerTypes.Cross
                g.DrawLine(P, X, Y - halfSize, X, Y + halfSize)
                g.DrawLine(P, X - diagSize, Y + diagSize, X + diagSize, Y + diagSize)
            Case MarkerTypes.Asterisk
                g.DrawLine(P, X - halfSize, Y, X + halfSize, Y)
                g.DrawLine(P, X, Y - halfSize, X, Y + halfSize)
                g.DrawLine(P, X - diagSize, Y - diagSize, X + diagSize, Y + diagSize)
                g.DrawLine(P, X - diagSize, Y + diagSize, X + diagSize, Y - diagSize)
            Case MarkerTypes.Triangle
                Dim Pts(2) As Point
                Pts(0) = New Point(X - halfSize, Y - halfSize)
                Pts(1) = New Point(X - halfSize, Y + halfSize)
                Pts(2) = New Point(X + halfSize, Y - halfSize)
                g.FillPolygon(P.Brush, Pts)
            Case MarkerTypes.TriangleDown
                Dim Pts(2) As Point
                Pts(0) = New Point(X - halfSize, Y - halfSize)
                Pts(1).X = X
                Pts(1).Y = Y + halfSize
                Pts(2) = New Point(X + halfSize, Y - halfSize)
                g.FillPolygon(P.Brush, Pts)
            Case MarkerTypes.TriangleLeft
                Dim Pts(2) As Point
                Pts(0) = New Point(X + halfSize, Y + halfSize)
                Pts(1) = New Point(X + halfSize, Y - halfSize)
                Pts(2).X = X - halfSize
                Pts(2).Y = Y
                g.FillPolygon(P.Brush, Pts)
            Case MarkerTypes.TriangleRight
                Dim Pts(2) As Point
                Pts(0) = New Point(X - halfSize, Y + halfSize)
                Pts(1) = New Point(X - halfSize, Y - halfSize)
                Pts(2).X = X + halfSize
                Pts(2).Y = Y
                g.FillPolygon(P.Brush, Pts)
            Case MarkerTypes.OpenCircle
                g.DrawEllipse(P, X - halfSize, Y - halfSize, markerSize, markerSize)
        End Select
    End Sub
    ''' <summary>
    ''' Result of ScaleTheView: the final extents of both axes after rounding, the tick step per
    ''' axis and the tick values. The painters copy it field by field into GraphDisplayInfo and base
    ''' every model-to-pixel conversion on its xmin, xmax, ymin and ymax.
    ''' </summary>
    Private Structure ScaledView
        Dim xmin As Double
        Dim xmax As Double
        Dim ymin As Double
        Dim ymax As Double
        Dim xInc As Double
        Dim yInc As Double
        Dim xticks() As Double
        Dim yticks() As Double
    End Structure
    ''' <summary>
    ''' Every member except None has the same number as the matching DashStyle, so a LineTypes value
    ''' can be cast straight to DashStyle, as DrawLineMarkerDisplay does. None is 5, the number
    ''' DashStyle uses for Custom, and callers test for it before casting.
    ''' </summary>
    Public Enum LineTypes As Integer
        Solid = DashStyle.Solid
        Dash = DashStyle.Dash
        Dot = DashStyle.Dot
        DashDot = DashStyle.DashDot
        DashDotDot = DashStyle.DashDotDot
        None = 5
    End Enum
    ''' <summary>
    ''' Values run 0 to 11 in declaration order, matching the positions in MarkerTypeNames and
    ''' MarkerType, so an index into either array is also a valid MarkerTypes value.
    ''' </summary>
    Public Enum MarkerTypes As Integer
        None
        Circle
        PlusSign
        Square
        Diamond
        Cross
        Asterisk
        Triangle
        TriangleDown
        TriangleLeft
        TriangleRight
        OpenCircle
    End Enum
    ''' <summary>
    ''' Layout returned by the public draw methods. graphArea is the plot rectangle after titles,
    ''' labels and tick margins are removed; xPerPixel and yPerPixel are model units per pixel;
    ''' weightMap is the blurred weightX by weightY grid indexed [column][row], with row 0 at the
    ''' top; autoPosition is the emptiest cell mapped onto -1 to 1 on each axis.
    ''' </summary>
    Public Structure GraphDisplayInfo
        Dim graphArea As Rectangle
        Dim xPerPixel As Double
        Dim yPerPixel As Double
        Dim xmin As Double
        Dim xmax As Double
        Dim ymin As Double
        Dim ymax As Double
        Dim xInc As Double
        Dim yInc As Double
        Dim xticks As Double()
        Dim yticks As Double()
        Dim weightMap As Double()()
        Dim autoPosition As PointF
    End Structure

    ''' <summary>
    ''' LineTypeNames has six entries, one per LineTypes member including None, while LineType lists
    ''' only the five dash styles, so NumLineTypes reports 5. DashStyles holds six entries aligned
    ''' with LineTypeNames, with Custom in the position of None.
    ''' </summary>
    Public Shared ReadOnly LineTypeNames() As String = New String() {"Solid", "Dash", "Dot", "DashDot", "DashDotDot", "None"}
    Public Shared ReadOnly MarkerTypeNames() As String = New String() {"None", "Circle", "Plus Sign", "Square", "Diamond", "Cross", "Asterisk", "Triangle", "Triangle Down", "Triangle Left", "Triangle Right", "Open Circle"}
    Public Shared ReadOnly LineType() As Integer = New Integer() {LineTypes.Solid, LineTypes.Dash, LineTypes.Dot, LineTypes.DashDot, LineTypes.DashDotDot}
    ''' <summary>
    ''' MarkerType and MarkerTypeNames both hold all twelve MarkerTypes members in value order, so
    ''' NumMarkerTypes returns 12.
    ''' </summary>
    Public Shared ReadOnly MarkerType() As Integer = New Integer() {MarkerTypes.None, MarkerTypes.Circle, MarkerTypes.PlusSign, MarkerTypes.Square, MarkerTypes.Diamond, MarkerTypes.Cross, MarkerTypes.Asterisk, MarkerTypes.Triangle, MarkerTypes.TriangleDown, MarkerTypes.TriangleLeft, MarkerTypes.TriangleRight, MarkerTypes.OpenCircle}
    Public Shared ReadOnly DashStyles() As DashStyle = New DashStyle() {Drawing2D.DashStyle.Solid, Drawing2D.DashStyle.Dash, Drawing2D.DashStyle.Dot, Drawing2D.DashStyle.DashDot, Drawing2D.DashStyle.DashDotDot, Drawing2D.DashStyle.Custom}

    ''' <summary>
    ''' Chooses axis ranges and tick steps: collects extents from active lines, pads Y by 1%, swaps
    ''' in the view's fixed values where an end is not automatic, widens zero-width ranges, rounds
    ''' through CalculateAxis, then picks a tick step by the view's tick mode. The two tick limits
    ''' bound how many ticks Autoticking aims for and are clamped to 13 first.
    ''' </summary>
    Private Shared Function ScaleTheView(ByVal graph As QUASATOR_GraphInterface, ByVal renderView As QUASATOR_GraphViewSettings, Optional ByVal yTickLimit As Integer = 13, Optional ByVal xTickLimit As Integer = 10) As ScaledView
        With renderView
            Dim result As ScaledView
            ' A graph with no lines gets a fixed -1 to 1 square with ticks every 0.25 on both
            ' axes, and the view's range and tick settings are not read at all.
            If graph.LineCount = 0 Then
                result.xmin = -1
                result.xmax = 1
                result.ymin = -1
                result.ymax = 1
                result.xInc = 0.25
                result.yInc = 0.25
                result.xticks = CalculateTickArray(-1, 1, 0.25, False)
                result.yticks = CalculateTickArray(-1, 1, 0.25, False)
                Return result
            End If

            ' Find the extents of all active lines
            Dim firstActive As Integer = 0
            ' Finds the first active line to seed the extents. The loop stops at the last index
            ' even when that line is inactive, so a graph whose lines are all inactive still takes
            ' its extents from the last line.
            While firstActive < graph.LineCount - 1 AndAlso Not graph.Line(firstActive).IsActive
                firstActive += 1
            End While
            Dim curLine As QUASATOR_DataProviderInterface = graph.Line(firstActive)
            Dim maxX As Double = curLine.XMax
            Dim maxY As Double = curLine.YMax
            Dim minX As Double = curLine.XMin
            Dim minY As Double = curLine.YMin
            ' Only active lines after the seed widen the extents. Infinite YMax or YMin values on
            ' these lines are skipped, but the seed line's Y extents are taken as they are, and X
            ' extents are never filtered.
            For lineNo As Integer = firstActive + 1 To graph.LineCount - 1
                curLine = graph.Line(lineNo)
                If curLine.IsActive Then
                    If curLine.XMax > maxX Then maxX = curLine.XMax
                    If Not Double.IsInfinity(curLine.YMax) AndAlso curLine.YMax > maxY Then maxY = curLine.YMax
                    If curLine.XMin < minX Then minX = curLine.XMin
                    If Not Double.IsInfinity(curLine.YMin) AndAlso curLine.YMin < minY Then minY = curLine.YMin
                End If
            Next

            ' Pads the Y range by 1% of its span on each side so data at the extremes does not sit
            ' on the frame; MinDiff is the lower bound for the margin when the data is flat.
            ' Example: Y data from 0 to 50 gives margin 0.5 and a range of -0.5 to 50.5.
            Dim margin As Double = (maxY - minY) / 100
            If margin < MinDiff Then margin = MinDiff
            minY -= margin
            maxY += margin

            ' X axis range
            Dim rangeMin As Double
            Dim rangeMax As Double
            ' Each axis end comes from the data when that end is automatic and from the view's
            ' fixed value otherwise; the padded Y extents are therefore used only for automatic
            ' ends.
            If .XRange.Min_Automatic Then
                rangeMin = minX
            Else
                rangeMin = .XRange.Min_Double
            End If
            If .XRange.Max_Automatic Then
                rangeMax = maxX
            Else
                rangeMax = .XRange.Max_Double
            End If
            ' A zero-width range is widened to reach zero: both ends 5 give 0 to 5, both 0 give 0
            ' to 1, and both -3 give -3 to 0. Without it, CalculateAxis and the later per-pixel
            ' scale would both see a span of zero.
            If rangeMax - rangeMin = 0 Then
                If rangeMax > 0 Then
                    rangeMin = 0
                ElseIf rangeMax = 0 Then
                    rangeMax = 1
                Else
                    rangeMax = 0
                End If
            End If
            ' CalculateAxis receives the range plus one flag per end that is true when the view
            ' fixes that end; its first two results become the axis extents used from here on.
            Dim xAxis As Double() = CalculateAxis(rangeMin, rangeMax, Not .XRange.Min_Automatic, Not .XRange.Max_Automatic)
            minX = xAxis(0)
            maxX = xAxis(1)

            ' Y axis range
            If .YRange.Min_Automatic Then
                rangeMin = minY
            Else
                rangeMin = .YRange.Min_Double
            End If
            If .YRange.Max_Automatic Then
                rangeMax = maxY
            Else
                rangeMax = .YRange.Max_Double
            End If
            If rangeMax - rangeMin = 0 Then
                If rangeMax > 0 Then
                    rangeMin = 0
                ElseIf rangeMax = 0 Then
                    rangeMax = 1
                Else
                    rangeMax = 0
                End If
            End If
            ' Y gets the same treatment as X: fixed ends from the view, the zero-width widening,
            ' then CalculateAxis with the two fixed-end flags.
            Dim yAxis As Double() = CalculateAxis(rangeMin, rangeMax, Not .YRange.Min_Automatic, Not .YRange.Max_Automatic)
            minY = yAxis(0)
            maxY = yAxis(1)

            ' Tick limits are clamped before use. The Y limit passed in by the painters is plot
            ' height divided by tick-font height, e.g. 300 / 15 = 20, so tall plots are held at
            ' 13.
            If xTickLimit > 13 Then xTickLimit = 13
            If yTickLimit > 13 Then yTickLimit = 13

            ' Tick increments
            Dim xIncrement As Double
            Dim yIncrement As Double
            ' Tick step per mode. SpecifiedCount divides the span into Tick_Count - 1 gaps so both
            ' ends get a tick: 0 to 10 with count 6 gives 2. SpecifiedSize takes Tick_Value
            ' directly. Autoticking asks FindIntegerTicks with limit - 3, so the default X limit
            ' of 10 asks for 7; a zero result falls back to span / Tick_Count, or span / 10 when
            ' the count is not positive. Any other mode leaves the step 0.
            Select Case .XRange.Tick_Automatic
                Case QUASATOR_GraphViewSettings.TickMode.SpecifiedCount
                    xIncrement = (maxX - minX) / (.XRange.Tick_Count - 1)
                Case QUASATOR_GraphViewSettings.TickMode.SpecifiedSize
                    xIncrement = .XRange.Tick_Value
                Case QUASATOR_GraphViewSettings.TickMode.Autoticking
                    xIncrement = FindIntegerTicks(minX, maxX, xTickLimit - 3, 3, True)
                    If xIncrement = 0 Then
                        If .XRange.Tick_Count > 0 Then
                            xIncrement = (maxX - minX) / .XRange.Tick_Count
                        Else
                            xIncrement = (maxX - minX) / 10
                        End If
                    End If
            End Select
            Select Case .YRange.Tick_Automatic
                Case QUASATOR_GraphViewSettings.TickMode.SpecifiedCount
                    yIncrement = (maxY - minY) / (.YRange.Tick_Count - 1)
                Case QUASATOR_GraphViewSettings.TickMode.SpecifiedSize
                    yIncrement = .YRange.Tick_Value
                Case QUASATOR_GraphViewSettings.TickMode.Autoticking
                    yIncrement = FindIntegerTicks(minY, maxY, yTickLimit - 3, 3, True)
                    If yIncrement = 0 Then
                        If .YRange.Tick_Count > 0 Then
                            yIncrement = (maxY - minY) / .YRange.Tick_Count
                        Else
                            yIncrement = (maxY - minY) / 10
                        End If
                    End If
            End Select

            ' Tick arrays are built from the final extents and steps; the last argument is true
            ' when the view fixes that axis's minimum.
            Dim xTicks As Double() = CalculateTickArray(minX, maxX, xIncrement, Not .XRange.Min_Automatic)
            Dim yTicks As Double() = CalculateTickArray(minY, maxY, yIncrement, Not .YRange.Min_Automatic)
            result.xmin = minX
            result.xmax = maxX
            result.ymin = minY
            result.ymax = maxY
            result.xInc = xIncrement
            result.yInc = yIncrement
            result.xticks = xTicks
            result.yticks = yTicks
            Return result
        End With
    End Function

    ''' <summary>
    ''' Integer-rectangle wrapper: runs the RectangleF version and converts the remaining area back
    ''' with CInt on each field, so fractional text heights are rounded to whole pixels.
    ''' </summary>
    Private Shared Function DrawGraphLabels(ByVal graph As QUASATOR_GraphInterface, ByVal rc As Rectangle, ByVal g As Graphics) As Rectangle
        Dim rcf As RectangleF = DrawGraphLabels(graph, New RectangleF(rc.X, rc.Y, rc.Width, rc.Height), g)
        Dim result As New Rectangle(CInt(rcf.X), CInt(rcf.Y), CInt(rcf.Width), CInt(rcf.Height))
        Return result
    End Function

    ''' <summary>
    ''' Draws the title lines, the rotated Y-axis label and the X-axis label into rc and returns
    ''' what is left for the axes and plot. Titles are taken from the top, the Y label from the left
    ''' and the X label from the bottom, each removing its measured text height. Anti-aliasing is
    ''' switched on for the text and the caller's smoothing mode restored before returning.
    ''' </summary>
    Private Shared Function DrawGraphLabels(ByVal graph As QUASATOR_GraphInterface, ByVal rc As RectangleF, ByVal g As Graphics) As RectangleF
        Dim format As New StringFormat
        format.Alignment = StringAlignment.Center
        Dim textSize As SizeF
        Dim xLabel As String = graph.XAxisLabel
        Dim yLabel As String = graph.YAxisLabel
        Dim yValue As String = graph.YAxisValue
        Dim xValue As String = graph.XAxisValue
        Dim smoothing As SmoothingMode = g.SmoothingMode
        g.SmoothingMode = SmoothingMode.AntiAlias
        Dim xLabelSize As SizeF
        Dim labelFont As Font
        Dim labelBrush As SolidBrush

        ' Draw the title lines
        For titleNo As Integer = 0 To graph.TitleLineCount - 1
            ' Each title line is wrapped to the area's width, drawn centred at the current top in
            ' black, and the top then moves down by the wrapped text's measured height. A line
            ' without a font or with empty text takes no space.
            Dim title As String = graph(titleNo)
            Dim titleFont As Font = graph.GetTitleFont(titleNo)
            If titleFont IsNot Nothing And title IsNot Nothing AndAlso title.Length > 0 Then
                title = QUASATOR_WrapString(g, title, titleFont, CInt(rc.Width))
                Dim titleBrush As New SolidBrush(Color.Black)
                g.DrawString(title, titleFont, titleBrush, rc, format)
                titleBrush.Dispose()
                textSize = g.MeasureString(title, titleFont, New SizeF(rc.Width, rc.Height))
                rc.Y = rc.Y + textSize.Height
                rc.Height = rc.Height - textSize.Height
            End If
        Next

        ' A clone of the axis label font is used so it can be disposed at the end of this method
        ' while the graph keeps its own font object.
        labelFont = CType(graph.GetAxisLabelFont().Clone, Font)
        ' xLabelSize is measured from xLabel alone, before xValue is appended, and is the height
        ' the Y label leaves free at the bottom of the area. It stays zero when there is no X
        ' label.
        If Len(xLabel) > 0 Then xLabelSize = g.MeasureString(xLabel, labelFont, New SizeF(rc.Width, rc.Height))
        labelBrush = New SolidBrush(Color.Black)

        ' Draw the rotated Y axis label
        If Len(yLabel) > 0 Then
            ' The Y label is drawn rotated: the origin moves to the bottom-left of the area above
            ' the X label, and after rotating -90 degrees the drawing x axis runs up the screen,
            ' so yRect's width is the available height. The rotation and translation are undone in
            ' reverse order so later drawing on g is unaffected.
            g.TranslateTransform(rc.X, rc.Height + rc.Y - xLabelSize.Height)
            g.RotateTransform(-90)
            Dim yRect As New RectangleF(0, 0, rc.Height - xLabelSize.Height, rc.Width)
            yLabel = QUASATOR_WrapString(g, yLabel & yValue, labelFont, CInt(yRect.Width))
            g.DrawString(yLabel, labelFont, labelBrush, yRect, format)
            textSize = g.MeasureString(yLabel, labelFont, New SizeF(yRect.Width, yRect.Height))
            g.RotateTransform(90)
            g.TranslateTransform(-rc.X, -rc.Height - rc.Y + xLabelSize.Height)
            ' The left edge moves right by the wrapped label's measured height, which in rotated
            ' space is its thickness across the screen.
            rc.X = rc.X + textSize.Height
            rc.Width = rc.Width - textSize.Height
        End If

        ' Draw the X axis label
        If Len(xLabel) > 0 Then
            ' The X label and its value are measured together at the area's width, drawn centred
            ' in a strip of that height along the bottom, and the strip is then removed from the
            ' area's height.
            textSize = g.MeasureString(xLabel & xValue, labelFont, New SizeF(rc.Width, rc.Height))
            Dim xRect As New RectangleF(rc.X, rc.Height + rc.Y - textSize.Height, rc.Width, textSize.Height)
            xLabel = QUASATOR_WrapString(g, xLabel & xValue, labelFont, CInt(rc.Width))
            g.DrawString(xLabel, labelFont, labelBrush, xRect, format)
            rc.Height = rc.Height - textSize.Height
        End If
        g.SmoothingMode = smoothing
        labelBrush.Dispose()
        labelFont.Dispose()
        format.Dispose()
        Return rc
    End Function

    ''' <summary>
    ''' Default X tick labelling: one AxisMarker per tick value, keeping the value and naming it
    ''' with AxisNum under the axis tag "x". An empty input array gives an empty result.
    ''' </summary>
    Public Shared Function DefaultXTickConverter(ByVal values As Double()) As Plot.AxisMarker()
        Dim ret(values.Length - 1) As Plot.AxisMarker
        For i As Integer = 0 To values.Length - 1
            ret(i).value = values(i)
            ret(i).name = AxisNum(values(i), "x")
        Next
        Return ret
    End Function
    ''' <summary>
    ''' Same as the X converter with the "y" tag. The painters in this file always use it for the Y
    ''' axis, because their Y converter variable starts as Nothing.
    ''' </summary>
    Public Shared Function DefaultYTickConverter(ByVal values As Double()) As Plot.AxisMarker()
        Dim ret(values.Length - 1) As Plot.AxisMarker
        For i As Integer = 0 To values.Length - 1
            ret(i).value = values(i)
            ret(i).name = AxisNum(values(i), "y")
        Next
        Return ret
    End Function

    ''' <summary>
    ''' Single-Graphics entry point: contour graphs go to DrawContourGraph and any other graph to
    ''' the full DrawGraphDirect, each with the same Graphics as background and foreground and a 7
    ''' by 7 weight grid. For a contour graph outside printing the returned GraphDisplayInfo is
    ''' empty, since the drawing happens on a thread.
    ''' </summary>
    Public Shared Function DrawGraphDirect(ByVal graph As QUASATOR_GraphInterface, ByVal renderView As QUASATOR_GraphViewSettings, ByVal g As Graphics, ByVal bounds As Rectangle) As GraphDisplayInfo
        If TypeOf graph Is QUASATOR_ContourGraph Then
            Return (DrawContourGraph(CType(graph, QUASATOR_ContourGraph), renderView, g, g, bounds, 7, 7, True))
        End If
        Return DrawGraphDirect(graph, renderView, g, g, bounds, 7, 7)
    End Function
    ''' <summary>
    ''' Thread body for tireIndex 3. It copies slot 4 into locals, lays out frame, labels and tick
    ''' margins on gBack, paints the contour cells and traced colour bands on gFore, then draws tick
    ''' marks, grid and the current-state marker. The GraphDisplayInfo it fills stays local to this
    ''' method.
    ''' </summary>
    Public Shared Sub contourGraphThread4()
        ' The pen named red is black; it strokes the outer frame and the tick marks.
        Dim red As Pen = New Pen(Color.Black)
        ' The slot is read once here, so DrawContourGraph overwriting slot 4 while this thread
        ' runs does not change what this drawing uses.
        Dim graph As QUASATOR_ContourGraph = graph4
        Dim renderview As QUASATOR_GraphViewSettings = renderView4
        Dim gBack As Graphics = gBack4
        Dim gFore As Graphics = gFore4
        Dim bounds As Rectangle = bounds4
        Dim weightX As Integer = weightX4
        Dim weightY As Integer = weightY4
        Dim result As Plot_XY.GraphDisplayInfo
        Dim fullscaling As Plot_XY.ScaledView
        Dim outerBounds As Rectangle = bounds
        ' YTickConversion starts as Nothing, so the Y axis always uses DefaultYTickConverter,
        ' while the X axis uses the graph's own converter when it has one.
        Dim XTickConversion As Plot.TickConverter = graph.XTickConverter
        Dim YTickConversion As Plot.TickConverter = Nothing
        If XTickConversion Is Nothing Then XTickConversion = AddressOf DefaultXTickConverter
        If YTickConversion Is Nothing Then YTickConversion = AddressOf DefaultYTickConverter
        ' rightMid and centerTop are StringFormat objects set up on every draw: rightMid
        ' right-aligns Y tick labels and centres them vertically on their tick, centerTop centres
        ' X tick labels horizontally below their tick.
        rightMid.Alignment = StringAlignment.Far
        rightMid.LineAlignment = StringAlignment.Center
        centerTop.Alignment = StringAlignment.Center
        centerTop.LineAlignment = StringAlignment.Near
        ' Draw the graph's surrounding rectangle
        If gBack IsNot Nothing Then
            ' The frame is drawn one pixel smaller in width and height so its right and bottom
            ' edges fall inside bounds.
            gBack.DrawRectangle(red, New Rectangle(bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1))
        End If
        ' Layout margins: Inflate(-4, -8) trims 4 pixels from each side and 8 from top and bottom,
        ' then 4 more come off the right. A 400 × 300 frame at (0, 0) becomes (4, 8) at 388 × 284
        ' before labels are taken, and loses 2 more on every side after DrawGraphLabels.
        bounds.Inflate(-4, -8)
        bounds.Width -= 4
        bounds = DrawGraphLabels(CType(graph, QUASATOR_GraphInterface), bounds, gBack)
        bounds.Inflate(-2, -2)

        ' Scale the graph view to plot within the bounds
        Dim tickFont As Font = graph.GetTickFont
        ' The Y tick limit is plot height over tick-font height, converted to Integer, so roughly
        ' one tick per line of text fits; ScaleTheView caps it at 13.
        fullscaling = ScaleTheView(graph, renderview, bounds.Height / tickFont.Height, 10)
        Dim gTextFont As Font = CType(graph.GetTickFont().Clone, Font)
        Dim xTickList As AxisMarker() = XTickConversion(fullscaling.xticks)
        Dim yTickList As AxisMarker() = YTickConversion(fullscaling.yticks)

        ' Compute the dimensions of the tick labels 
        Dim tickXOffset As Integer = 0
        ' The widest Y tick label plus 2 pixels is taken off the plot's left side so the
        ' right-aligned labels have room.
        If yTickList IsNot Nothing Then
            For Each yTick As AxisMarker In yTickList
                Dim dimension As SizeF = gBack.MeasureString(yTick.name, gTextFont)
                tickXOffset = Math.Max(tickXOffset, CInt(dimension.Width))
            Next
        End If
        tickXOffset += 2

        bounds.X += tickXOffset
        bounds.Width -= tickXOffset

        Dim tickYOffset As Integer = 0
        ' X tick labels set the bottom margin to their tallest height. Each visible tick's label
        ' is centred on its pixel position; if half its width would pass the frame's right edge,
        ' the plot narrows by the overflow plus 2. Example: left 50, width 300, a tick at xmax
        ' lands at 350; a 40-pixel label reaches 370, the frame's right is 360, so width drops by
        ' 12 to 288.
        If xTickList IsNot Nothing Then
            For Each xTick As AxisMarker In xTickList
                Dim dimension As SizeF = gBack.MeasureString(xTick.name, gTextFont)
                tickYOffset = Math.Max(tickYOffset, CInt(dimension.Height))

                ' Make sure the last X tick label will be on the screen
                If xTick.value >= fullscaling.xmin AndAlso xTick.value <= fullscaling.xmax Then
                    Dim x1OBounds As Integer = CInt(bounds.Left + (bounds.Width * (xTick.value - fullscaling.xmin) / (fullscaling.xmax - fullscaling.xmin)))
                    If x1OBounds + dimension.Width / 2 > outerBounds.Right Then
                        bounds.Width -= CInt(x1OBounds + dimension.Width / 2 - outerBounds.Right + 2)
                    End If
                End If
            Next
        End If

        ' Bottom margin: the tallest X label plus 4 pixels.
        bounds.Height -= tickYOffset + 4

        ' Calculate the pixel to model scaling factor
        Dim xPerPixel As Double = (fullscaling.xmax - fullscaling.xmin) / bounds.Width
        Dim yPerPixel As Double = (fullscaling.ymax - fullscaling.ymin) / bounds.Height

        ' Calculate the offset in pixels from the top-left of the bounds
        Dim xOffset As Integer = CInt(bounds.X - fullscaling.xmin / xPerPixel)
        Dim yOffset As Integer = CInt(bounds.Y + bounds.Height + (fullscaling.ymin) / yPerPixel)

        result.xPerPixel = xPerPixel
        result.yPerPixel = yPerPixel
        result.xmin = fullscaling.xmin
        result.xmax = fullscaling.xmax
        result.ymin = fullscaling.ymin
        result.ymax = fullscaling.ymax
        result.xInc = fullscaling.xInc
        result.yInc = fullscaling.yInc
        result.xticks = fullscaling.xticks
        result.yticks = fullscaling.yticks

        'Draw a graph here
        Dim maxStringWidth As Integer = 200
        result.graphArea = bounds
        ' The weight grid is allocated as weightX columns of weightY cells, all starting at zero.
        result.weightMap = New Double(weightX - 1)() {}
        For i As Integer = 0 To weightX - 1
            result.weightMap(i) = New Double(weightY - 1) {}
        Next

        Dim xIncrement As Double = (result.xmax - result.xmin) / weightX
        Dim yIncrement As Double = (result.ymin - result.ymax) / weightY
        If gFore IsNot Nothing Then
            ' Set the clip rectangle to the clipped area
            Dim clipRegion As Region = gFore.Clip
            Dim smoothing As SmoothingMode = gFore.SmoothingMode
            gFore.SetClip(bounds)
            gFore.SmoothingMode = SmoothingMode.AntiAlias
            gBack.FillRectangle(Brushes.White, bounds)


            ' The plot area gets no cells or bands when the shared data has no tire object for
            ' this graph's tireIndex; the axes, frame and current-state marker are still drawn
            ' afterwards.
            If Not graph.CommonDataObject.GetTireObject(graph.tireIndex) Is Nothing Then
                Dim num As Integer = 0
                Dim xM As Integer = 0
                Dim xC As Integer = 0
                Dim yC As Integer = 0
                ' One square per grid cell in its allResults colour. Column i sits at xOffset + i
                ' * slipAngInterval / xPerPixel, since the two slipAngOffset terms cancel; row j
                ' sits camberOffset + j * camberAngInterval above model zero. Row 0 is not painted
                ' by this loop.
                For i = 0 To graph.slipAngLength - 1
                    For j = 1 To graph.camberAngLength - 1
                        xC = CInt((xOffset + (i * graph.slipAngInterval + graph.slipAngOffset - graph.slipAngOffset) / xPerPixel))
                        yC = CInt((yOffset - (j * graph.camberAngInterval + graph.camberOffset) / yPerPixel))
                        Dim P As New Pen(graph.allResults(i, j))
                        ' Square size: 20 pixels when the parent view is in full screen, or, with
                        ' no parent, when the primary screen is wider than lateralSummaryResize;
                        ' 10 pixels otherwise.
                        If Not graph.parent Is Nothing Then
                            If graph.parent.inFullScreen Then
                                Plot_XY.DrawContourPointAt(gFore, xC, yC, P, MarkerTypes.Square, 20)
                            Else
                                Plot_XY.DrawContourPointAt(gFore, xC, yC, P, MarkerTypes.Square, 10)
                            End If
                        Else
                            If (Screen.PrimaryScreen.Bounds.Width > lateralSummaryResize) Then
                                Plot_XY.DrawContourPointAt(gFore, xC, yC, P, MarkerTypes.Square, 20)
                            Else
                                Plot_XY.DrawContourPointAt(gFore, xC, yC, P, MarkerTypes.Square, 10)
                            End If
                        End If

                    Next
                Next
                ' Band tracing state. ptFirst, ptSecond and ptTempHolder grow by writing into
                ' their last slot and then adding an empty one, so each carries one unused
                ' trailing Point and Length > 2 means at least two real points. Points are grid
                ' indices (slip column, camber row), turned into pixels only when drawn.
                Dim ptFirst(0) As Point
                Dim ptSecond(0) As Point
                Dim ptTempHolder(0) As Point
                Dim currentColor As Color = graph.allResults(0, 0)
                Dim letsKeepGoing As Boolean = True
                Dim secondCam As Integer = 0
                Dim threadOneContinue As Boolean = True
                Dim ptNadir() As Point = Nothing
                Dim isFirstRow1 As Boolean = False
                Dim firstP1 As Integer = -1
                ' Each pass traces one boundary: the first follows the colour of cell (0,0), each
                ' later pass the next colour above the previous boundary. The band between the
                ' previous and new boundary is filled with that colour and the new boundary
                ' outlined in black. Tracing ends after a pass that finds fewer than two points.
                Do While letsKeepGoing
                    ' DoEvents processes pending window messages once per pass of the band loop;
                    ' of the contour painters, only this tireIndex 3 body does so.
                    Application.DoEvents()
                    Dim currentPoint As New Point(0, 0)
                    Dim j As Integer = 0
                    Dim stopLoop As Boolean = False
                    Dim searchingColumn As Boolean = True
                    If (threadOneContinue) Then
                        ' First pass: the colour of cell (0,0) is followed up each column from row
                        ' 0. A column starts once a cell of that colour is seen; the next cell of
                        ' another colour is recorded and Exit For leaves the column, so each
                        ' column yields at most one point. A column that never shows the colour
                        ' yields none, and one whose colour runs to the top yields its top row.
                        currentColor = graph.allResults(0, 0)
                        Dim selectBeginningCam As Integer = -1
                        Dim selectBeginningSlip As Integer = -1
                        Dim selectStartSet As Boolean = False
                        If (selectBeginningCam = -1) Then
                            selectBeginningCam = 0
                        End If
                        If (selectBeginningSlip = -1) Then
                            selectBeginningSlip = 0
                        End If
                        For outerVal As Integer = j To graph.slipAngLength - 1
                            Dim stopWhile As Boolean = False
                            For innerVal As Integer = selectBeginningCam To graph.camberAngLength - 1
                                Try
                                    currentPoint = New Point(selectBeginningSlip, innerVal)
                                    'if the current color has never been instantiated, needs to be
                                    If (Not stopWhile) Then
                                        If currentColor.ToArgb = graph.allResults(outerVal, innerVal).ToArgb Then
                                            stopWhile = True
                                        End If
                                    End If
                                    'IF WE'VE STARTED THE CGDHUS IS HWEN EVERYTHING IS STARTED
                                    If stopWhile Then
                                        'IF THE FIRST HOLDER SIDES SECOND CAMBER ARE DIFFERENT
                                        If searchingColumn Then
                                            ' With at least two points already recorded, a
                                            ' differing cell counts only if the cell in column 0
                                            ' of the same row also differs, because currentPoint.X
                                            ' is 0 throughout this pass.
                                            If currentColor.ToArgb <> graph.allResults(outerVal, innerVal).ToArgb Then
                                                If ptFirst.Length > 2 Then
                                                    If currentColor.ToArgb <> graph.allResults(currentPoint.X, innerVal).ToArgb Then
                                                        ptFirst(ptFirst.Length - 1) = New Point(outerVal, innerVal)
                                                        ReDim Preserve ptFirst(ptFirst.Length)
                                                        searchingColumn = False
                                                        Exit For
                                                    End If
                                                Else
                                                    ptFirst(ptFirst.Length - 1) = New Point(outerVal, innerVal)
                                                    ReDim Preserve ptFirst(ptFirst.Length)
                                                    searchingColumn = False
                                                    Exit For
                                                End If
                                                If (innerVal = 0) And (firstP1 = -1) Then
                                                    firstP1 = (outerVal)
                                                End If
                                            End If
                                        End If
                                        If searchingColumn And innerVal = (graph.camberAngLength - 1) Then
                                            ptFirst(ptFirst.Length - 1) = New Point(outerVal, innerVal)
                                            ReDim Preserve ptFirst(ptFirst.Length)
                                            searchingColumn = False
                                            Exit For

                                        End If
                                    End If
                                Catch ex As Exception
                                    Util.ShowError("Plot_XY.DrawGraphDirect_1", ex)
                                End Try
                            Next
                            searchingColumn = True
                        Next
                        ' threadOneContinue decides whether the next loop pass repeats this
                        ' first-pass scan or traces the next band, and it is true only when
                        ' firstP1 was set.
                        If (firstP1 = -1) Then
                            threadOneContinue = False
                        Else
                            threadOneContinue = True
                        End If
                    Else
                        ' Later passes follow the colour found just above the first point of the
                        ' previous boundary. For each previous boundary point a column is scanned
                        ' upward, normally starting one row above that point, for the first cell
                        ' of another colour.
                        currentColor = graph.allResults(ptFirst(0).X, ptFirst(0).Y + 1)
                        For camBeginning As Integer = 0 To graph.camberAngLength - 1
                            Dim selectBeginningCam As Integer = -1
                            Dim selectBeginningSlip As Integer = -1
                            Dim selectStartSet As Boolean
                            ' Once the new boundary has two points, scanning moves to the column
                            ' after its last point, starting at the lowest row whose colour
                            ' matches that point's cell; if no row matches, the start row falls
                            ' back to one above the previous boundary point. Example: last point
                            ' at column 4, row 6 → column 5 is scanned from its lowest row with
                            ' the colour of (4, 6).
                            If ptSecond.Length > 2 Then
                                Dim uncheckedColor As Color = graph.allResults(ptSecond(ptSecond.Length - 2).X, ptSecond(ptSecond.Length - 2).Y)
                                selectBeginningSlip = ptSecond(ptSecond.Length - 2).X + 1
                                selectStartSet = True
                                For lookBack As Integer = 0 To graph.camberAngLength - 1
                                    If selectStartSet Then
                                        If uncheckedColor.ToArgb = graph.allResults(selectBeginningSlip, lookBack).ToArgb Then
                                            selectBeginningCam = lookBack
                                            selectStartSet = False
                                        End If
                                    End If
                                Next
                            End If
                            ' camBeginning indexes the previous boundary; once it runs past the
                            ' end of ptFirst, this pass stops scanning columns.
                            If selectBeginningSlip = -1 Then
                                If camBeginning > ptFirst.Length - 1 Then
                                    Exit For
                                End If
                                selectBeginningSlip = ptFirst(camBeginning).X
                            End If
                            If selectBeginningCam = -1 Then
                                If camBeginning > ptFirst.Length - 1 Then
                                    Exit For
                                End If
                                selectBeginningCam = ptFirst(camBeginning).Y + 1
                            End If
                            For camberIdx As Integer = selectBeginningCam To graph.camberAngLength - 1
                                currentPoint = New Point(selectBeginningSlip, camberIdx)
                                ' The last grid column is never scanned for a new boundary point.
                                If currentPoint.X < graph.slipAngLength - 1 Then
                                    If searchingColumn Then
                                        If currentColor.ToArgb <> graph.allResults(currentPoint.X, camberIdx).ToArgb Then
                                            If ptSecond.Length > 2 Then
                                                ' A differing cell joins the boundary only if it
                                                ' lies strictly within 5 grid cells of the last
                                                ' recorded point, which keeps a jump to a distant
                                                ' patch of the same colour out of one boundary; the
                                                ' first point of a pass is taken without this test.
                                                If Plot_XY.distanceFormula(currentPoint.X, camberIdx, ptSecond(ptSecond.Length - 2).X, ptSecond(ptSecond.Length - 2).Y) < 5 Then

                                                    ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                    ReDim Preserve ptSecond(ptSecond.Length)
                                                    searchingColumn = False
                                                    Exit For
                                                End If
                                            Else
                                                ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                ReDim Preserve ptSecond(ptSecond.Length)
                                                searchingColumn = False
                                                Exit For
                                            End If
                                        End If
                                        ' At the top row, a cell that still matches can end the
                                        ' boundary too: away from column 0 it is recorded when the
                                        ' cell to its left differs and it is close enough to the
                                        ' last point; in column 0 it is recorded when exactly one
                                        ' point exists and it is within 5 cells of that one.
                                        If searchingColumn And camberIdx = graph.camberAngLength - 1 Then
                                            If currentColor.ToArgb <> graph.allResults(currentPoint.X, camberIdx).ToArgb Then
                                                If Plot_XY.distanceFormula(currentPoint.X, camberIdx, ptSecond(ptSecond.Length - 2).X, ptSecond(ptSecond.Length - 2).Y) < 5 Then
                                                    ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                    ReDim Preserve ptSecond(ptSecond.Length)
                                                    searchingColumn = False
                                                    Exit For
                                                End If
                                            Else
                                                If Not currentPoint.X = graph.slipAngLength - 1 Then
                                                    Try


                                                        If currentPoint.X <> 0 Then
                                                            If currentColor.ToArgb <> graph.allResults(currentPoint.X - 1, camberIdx).ToArgb Then
                                                                If ptSecond.Length > 2 Then
                                                                    If Plot_XY.distanceFormula(currentPoint.X, camberIdx, ptSecond(ptSecond.Length - 2).X, ptSecond(ptSecond.Length - 2).Y) < 5 Then
                                                                        ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                                        ReDim Preserve ptSecond(ptSecond.Length)
                                                                        searchingColumn = False
                                                                        Exit For
                                                                    End If

                                                                End If
                                                            End If
                                                        Else
                                                            If ptSecond.Length = 2 Then
                                                                If Plot_XY.distanceFormula(currentPoint.X, camberIdx, ptSecond(0).X, ptSecond(0).Y) < 5 Then
                                                                    ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                                    ReDim Preserve ptSecond(ptSecond.Length)
                                                                    searchingColumn = False
                                                                    Exit For
                                                                End If
                                                            End If
                                                        End If
                                                    Catch ex As Exception
                                                        Util.ShowError("Plot_XY.DrawGraphDirect_2", ex)
                                                    End Try
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                            searchingColumn = True
                        Next
                        ' The previous boundary moves to ptTempHolder and the new one becomes
                        ' ptFirst for the next pass; ptSecond restarts as a single empty slot.
                        ReDim ptTempHolder(0)
                        ptTempHolder = ptFirst.Clone
                        ReDim ptFirst(0)
                        ptFirst = ptSecond.Clone
                        ReDim ptSecond(0)
                    End If
                    ' Fewer than two real points on the newest boundary stops the loop after this
                    ' pass has drawn its closing polygon.
                    If ptFirst.Length < 3 Then
                        letsKeepGoing = False
                    End If
                    If ptFirst.Length > 2 Then
                        ' Drops the unused trailing slot before the boundary is trimmed and drawn.
                        ReDim Preserve ptFirst(ptFirst.Length - 2)

                        ' Both boundaries lose their interior horizontal runs through
                        ' trimPointArray. The band polygon is the new boundary left to right
                        ' followed by the old boundary reversed, so its outline runs out along one
                        ' edge and back along the other. After the first pass the old boundary is
                        ' still the initial single Point (0, 0), so that first band fans out from
                        ' the grid origin.
                        Dim newPolygonHolder2() As Point = trimPointArray(ptTempHolder)
                        Dim newPolygonHolder1() As Point = trimPointArray(ptFirst)
                        ' Plot the virtual line end-to-end
                        Dim lines(newPolygonHolder1.Length - 1) As Point
                        ' Grid points become pixels with the same mapping as the cell squares, so
                        ' outline vertices fall on the anchor points the squares were placed from.
                        For i = 0 To newPolygonHolder1.Length - 1
                            lines(i).Y = CInt(yOffset - (newPolygonHolder1(i).Y * graph.camberAngInterval + graph.camberOffset) / yPerPixel)
                            lines(i).X = CInt((xOffset + (newPolygonHolder1(i).X * graph.slipAngInterval + graph.slipAngOffset - graph.slipAngOffset) / xPerPixel))
                        Next

                        Dim newPolygon(newPolygonHolder1.Length + newPolygonHolder2.Length - 1) As Point
                        Array.Reverse(newPolygonHolder2)

                        ' Plot the virtual line end-to-end
                        For i = 0 To newPolygonHolder1.Length - 1
                            newPolygon(i) = newPolygonHolder1(i)
                        Next i
                        For i = 0 To newPolygonHolder2.Length - 1
                            newPolygon(newPolygonHolder1.Length + i) = newPolygonHolder2(i)
                        Next i
                        Dim linesIP(newPolygon.Length - 1) As Point
                        For i = 0 To linesIP.Length - 1
                            linesIP(i).Y = CInt(yOffset - (newPolygon(i).Y * graph.camberAngInterval + graph.camberOffset) / yPerPixel)
                            linesIP(i).X = CInt((xOffset + (newPolygon(i).X * graph.slipAngInterval + graph.slipAngOffset - graph.slipAngOffset) / xPerPixel))
                        Next
                        ' The band is filled in this pass's colour, then the new boundary is
                        ' stroked in black on top. A new brush and pen are created on each pass.
                        gFore.FillPolygon(New SolidBrush(currentColor), linesIP)
                        gFore.DrawLines(New Pen(Color.Black), lines)
                    Else
                        ' The final pass closes the region between the last boundary and the
                        ' grid's right side: two corners at column slipAngLength, one past the
                        ' last column, at rows 0 and camberAngLength - 1, then the trimmed last
                        ' boundary in its own order, filled with the colour this last pass
                        ' searched for. ptNadir keeps these pixel points.
                        If letsKeepGoing = False Then
                            Dim newPolygonHolder1() As Point = trimPointArray(ptTempHolder)
                            Dim newPolygon(1 + newPolygonHolder1.Length) As Point
                            newPolygon(0) = New Point(graph.slipAngLength, 0)
                            newPolygon(1) = New Point(graph.slipAngLength, graph.camberAngLength - 1)
                            For i As Integer = 0 To newPolygonHolder1.Length - 1
                                newPolygon(2 + i) = newPolygonHolder1(i)
                            Next
                            Dim linesIP(newPolygon.Length - 1) As Point
                            For i = 0 To linesIP.Length - 1
                                linesIP(i).Y = CInt(yOffset - (newPolygon(i).Y * graph.camberAngInterval + graph.camberOffset) / yPerPixel)
                                linesIP(i).X = CInt((xOffset + (newPolygon(i).X * graph.slipAngInterval + graph.slipAngOffset - graph.slipAngOffset) / xPerPixel))
                            Next

                            gFore.FillPolygon(New SolidBrush(currentColor), linesIP)
                            ptNadir = linesIP

                        End If
                    End If

                Loop



                Dim blackPen As Pen = New Pen(Color.Black)
                blackPen.Width = 10

                Array.Reverse(ptNadir)
                ReDim Preserve ptNadir(ptNadir.Length - 2)


                ' Restores the foreground smoothing mode and clip saved before the cells were
                ' painted.
                gFore.SmoothingMode = smoothing
                gFore.SetClip(clipRegion, CombineMode.Replace)

            End If
        End If

        ' Plot the axis marks
        If gBack IsNot Nothing Then
            ' X Axis
            If xTickList IsNot Nothing Then
                ' Tick marks, labels and grid lines are drawn on gBack only for ticks inside the
                ' axis range. X ticks hang tickSize + 1 pixels below the plot with labels centred
                ' in a 200-pixel box beneath them; grid lines are light grey and stop one pixel
                ' inside the frame.
                For Each xTick As Plot.AxisMarker In xTickList
                    If xTick.value >= fullscaling.xmin AndAlso xTick.value <= fullscaling.xmax Then
                        Dim position As Integer = CInt((xTick.value - fullscaling.xmin) / xPerPixel)
                        gBack.DrawLine(red, bounds.X + position, bounds.Bottom, bounds.X + position, bounds.Bottom + tickSize + 1)
                        gBack.DrawString(xTick.name, gTextFont, New SolidBrush(Color.Black), New RectangleF(bounds.X + position + 1 - (maxStringWidth / 2), bounds.Bottom + tickSize + 1, maxStringWidth, tickYOffset), centerTop)

                        If renderview.ShowGrid Then
                            gBack.DrawLine(New Pen(Color.FromArgb(200, 200, 200)), bounds.X + position, bounds.Bottom - 1, bounds.X + position, bounds.Y + 1)
                        End If
                    End If
                Next xTick
            End If
            ' Y axis
            If yTickList IsNot Nothing Then
                ' Y ticks point left from the plot edge, and each label is right-aligned in a box
                ' tickXOffset wide that ends 4 pixels left of the plot, vertically centred on its
                ' tick.
                For Each yTick As Plot.AxisMarker In yTickList
                    If yTick.value >= fullscaling.ymin AndAlso yTick.value <= fullscaling.ymax Then
                        Dim position As Integer = CInt((yTick.value - fullscaling.ymin) / yPerPixel)
                        gBack.DrawLine(red, bounds.X - tickSize, bounds.Bottom - position, bounds.X, bounds.Bottom - position)
                        gBack.DrawString(yTick.name, gTextFont, New SolidBrush(Color.Black), New RectangleF(bounds.Left - tickXOffset - 4, bounds.Bottom - position - CInt(gTextFont.Height / 2), tickXOffset, gTextFont.Height), rightMid)

                        If renderview.ShowGrid Then

                            gBack.DrawLine(New Pen(Color.FromArgb(200, 200, 200)), bounds.X + 1, bounds.Bottom - position, bounds.Right - 1, bounds.Bottom - position)
                        End If
                    End If
                Next yTick
            End If
            ' Draw the bounds
            gBack.DrawRectangle(Pens.Black, New Rectangle(bounds.X, bounds.Y, bounds.Width, bounds.Height))
        End If

        ' Blur the weightmap
        result.weightMap = BlurWeightMap(result.weightMap, weightX, weightY)
        ' Scans the blurred grid column by column for its smallest value; the strict < keeps the
        ' first of equal minima. The winning cell maps onto -1 to 1: with weightX 7, column 6
        ' gives 2 * 6 / 6 - 1 = 1 and column 3 gives 0.
        Dim minValue As Double = Double.PositiveInfinity
        Dim xMin As Integer
        Dim yMin As Integer
        For i As Integer = 0 To weightX - 1
            For j As Integer = 0 To weightY - 1
                If result.weightMap(i)(j) < minValue Then
                    xMin = i
                    yMin = j
                    minValue = result.weightMap(i)(j)
                End If
            Next
        Next
        result.autoPosition = New PointF(CSng(2 * xMin / CInt(weightX - 1) - 1), CSng(2 * yMin / CInt(weightY - 1) - 1))
        Dim modelMarker As Pen = New Pen(Color.Black)
        ' camb flips the camber sign for tireIndex 0 and 2 before the current state is marked.
        Dim camb As Integer = 1
        If ((graph.tireIndex = 0) Or (graph.tireIndex = 2)) Then
            camb = -1
        End If
        ' The current state's camber and slip angle are placed with the plot's zero offsets and
        ' scales, without camberOffset or the grid intervals, and marked by an 8-pixel filled
        ' black circle whose halfSize of 4 puts it 4 pixels either side of the point.
        Dim yModel As Double = CInt((yOffset - ((camb * graph.common.GetCurrentState().camber(graph.tireIndex)) / yPerPixel)))
        Dim xModel2 As Double = CInt((xOffset + graph.common.GetCurrentState().slipAngle(graph.tireIndex) / xPerPixel))
        DrawContourPointAt(gFore, CInt(xModel2), CInt(yModel), modelMarker, MarkerTypes.Circle, 8)

    End Sub
    ''' <summary>
    ''' Euclidean distance between two grid points, used by the band tracer against a strict
    ''' threshold of 5: points (0, 0) and (3, 4) are exactly 5 apart and fail the test. A failure
    ''' inside the calculation returns 0.
    ''' </summary>
    Public Shared Function distanceFormula(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer) As Double
        Dim distance As Double = 0
        Try
            distance = Math.Sqrt(CInt(x2 - x1) ^ 2 + CInt(y2 - y1) ^ 2)
        Catch ex As Exception

            Return 0
        End Try
        Return distance
    End Function
    ''' <summary>
    ''' Removes interior points reached by a horizontal step (same y, different x). The first and
    ''' last points always stay, and Nothing or arrays of two or fewer points come back unchanged.
    ''' Example: (0,3),(1,3),(2,3),(3,5),(4,5) becomes (0,3),(3,5),(4,5): (1,3) and (2,3) follow
    ''' zero slopes, (3,5) follows slope 2, and (4,5) stays as the last point.
    ''' </summary>
    Public Shared Function trimPointArray(ByRef pArray As Point()) As Point()
        If pArray Is Nothing Then
            Return pArray
        End If
        ' newHolder grows by the same last-slot pattern as the tracer arrays, but the final
        ' assignment fills its spare slot with the last input point, so the result carries no
        ' empty trailing Point.
        Dim newHolder(1) As Point
        If pArray.Length > 2 Then
            newHolder(0) = pArray(0)
            For i As Integer = 0 To pArray.Length - 3
                If slopeFormula(pArray(i).X, pArray(i).Y, pArray(i + 1).X, pArray(i + 1).Y) = 0 Then

                Else
                    newHolder(newHolder.Length - 1) = pArray(i + 1)
                    ReDim Preserve newHolder(newHolder.Length)
                End If
            Next
            newHolder(newHolder.Length - 1) = pArray(pArray.Length - 1)
            Return newHolder
        Else
            Return pArray
        End If
    End Function
    ''' <summary>
    ''' Slope between two points as a Double. Equal x values return 0.001 instead of dividing by
    ''' zero, so trimPointArray never treats a vertical step as horizontal. Example: (1, 2) to (3,
    ''' 6) gives 2.
    ''' </summary>
    Public Shared Function slopeFormula(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer) As Double
        Dim slope As Double = 0
        If x1 - x2 = 0 Then
            Return 0.001
        End If
        Try
            slope = (y2 - y1) / (x2 - x1)
        Catch ex As Exception

            Return 0
        End Try
        Return slope
    End Function


    ''' <summary>
    ''' Thread body for tireIndex 2, reading slot 3. It follows the same steps as
    ''' contourGraphThread4, layout, cell squares, band tracing, axis marks and current-state
    ''' marker, without the per-pass DoEvents and with its own error tags.
    ''' </summary>
    Public Shared Sub contourGraphThread3()
        Dim red As Pen = New Pen(Color.Black)

        ' Slot 3 is copied once at start; values DrawContourGraph stores for tireIndex 2
        ' afterwards are read only by the next thread started for that slot.
        Dim graph As QUASATOR_ContourGraph = graph3
        Dim renderView As QUASATOR_GraphViewSettings = renderView3
        Dim gBack As Graphics = gBack3
        Dim gFore As Graphics = gFore3
        Dim bounds As Rectangle = bounds3
        Dim weightX As Integer = weightX3
        Dim weightY As Integer = weightY3


        Dim result As Plot_XY.GraphDisplayInfo
        Dim fullscaling As Plot_XY.ScaledView
        Dim outerBounds As Rectangle = bounds
        Dim XTickConversion As Plot.TickConverter = graph.XTickConverter
        Dim YTickConversion As Plot.TickConverter = Nothing
        If XTickConversion Is Nothing Then XTickConversion = AddressOf DefaultXTickConverter
        If YTickConversion Is Nothing Then YTickConversion = AddressOf DefaultYTickConverter
        rightMid.Alignment = StringAlignment.Far
        rightMid.LineAlignment = StringAlignment.Center
        centerTop.Alignment = StringAlignment.Center
        centerTop.LineAlignment = StringAlignment.Near
        ' Draw the graph's surrounding rectangle
        If gBack IsNot Nothing Then
            gBack.DrawRectangle(red, New Rectangle(bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1))
        End If
        ' Same margins as the other painters: a 600 × 400 frame at (10, 10) becomes (14, 18) at
        ' 588 × 384 before DrawGraphLabels removes title and label space.
        bounds.Inflate(-4, -8)
        bounds.Width -= 4
        bounds = DrawGraphLabels(CType(graph, QUASATOR_GraphInterface), bounds, gBack)
        bounds.Inflate(-2, -2)

        ' Scale the graph view to plot within the bounds
        Dim tickFont As Font = graph.GetTickFont
        ' Y tick limit from height over font height: a 384-pixel area and a 16-pixel font give 24,
        ' which ScaleTheView clamps to 13.
        fullscaling = ScaleTheView(graph, renderView, bounds.Height / tickFont.Height, 10)
        Dim gTextFont As Font = CType(graph.GetTickFont().Clone, Font)
        Dim xTickList As AxisMarker() = XTickConversion(fullscaling.xticks)
        Dim yTickList As AxisMarker() = YTickConversion(fullscaling.yticks)

        ' Compute the dimensions of the tick labels 
        Dim tickXOffset As Integer = 0
        If yTickList IsNot Nothing Then
            For Each yTick As AxisMarker In yTickList
                Dim dimension As SizeF = gBack.MeasureString(yTick.name, gTextFont)
                tickXOffset = Math.Max(tickXOffset, CInt(dimension.Width))
            Next
        End If
        tickXOffset += 2

        bounds.X += tickXOffset
        bounds.Width -= tickXOffset

        Dim tickYOffset As Integer = 0
        If xTickList IsNot Nothing Then
            For Each xTick As AxisMarker In xTickList
                Dim dimension As SizeF = gBack.MeasureString(xTick.name, gTextFont)
                tickYOffset = Math.Max(tickYOffset, CInt(dimension.Height))

                ' Make sure the last X tick label will be on the screen
                If xTick.value >= fullscaling.xmin AndAlso xTick.value <= fullscaling.xmax Then
                    ' Here half the label width is rounded on its own before the overflow is
                    ' subtracted: a 41-pixel label gives CInt(20.5) = 20, since halves round to
                    ' even.
                    Dim x1OBounds As Integer = CInt(bounds.Left + (bounds.Width * (xTick.value - fullscaling.xmin) / (fullscaling.xmax - fullscaling.xmin)))
                    If x1OBounds + dimension.Width / 2 > outerBounds.Right Then
                        bounds.Width -= x1OBounds + CInt(dimension.Width / 2) - outerBounds.Right + 2
                    End If
                End If
            Next
        End If

        bounds.Height -= tickYOffset + 4

        ' Calculate the pixel to model scaling factor
        Dim xPerPixel As Double = (fullscaling.xmax - fullscaling.xmin) / bounds.Width
        Dim yPerPixel As Double = (fullscaling.ymax - fullscaling.ymin) / bounds.Height

        ' Calculate the offset in pixels from the top-left of the bounds
        Dim xOffset As Integer = CInt(bounds.X - fullscaling.xmin / xPerPixel)
        Dim yOffset As Integer = CInt(bounds.Y + bounds.Height + (fullscaling.ymin) / yPerPixel)

        result.xPerPixel = xPerPixel
        result.yPerPixel = yPerPixel
        result.xmin = fullscaling.xmin
        result.xmax = fullscaling.xmax
        result.ymin = fullscaling.ymin
        result.ymax = fullscaling.ymax
        result.xInc = fullscaling.xInc
        result.yInc = fullscaling.yInc
        result.xticks = fullscaling.xticks
        result.yticks = fullscaling.yticks

        'Draw a graph here
        Dim maxStringWidth As Integer = 200
        result.graphArea = bounds
        result.weightMap = New Double(weightX - 1)() {}
        For i As Integer = 0 To weightX - 1
            result.weightMap(i) = New Double(weightY - 1) {}
        Next

        Dim xIncrement As Double = (result.xmax - result.xmin) / weightX
        Dim yIncrement As Double = (result.ymin - result.ymax) / weightY
        If gFore IsNot Nothing Then
            ' Set the clip rectangle to the clipped area
            Dim clipRegion As Region = gFore.Clip
            Dim smoothing As SmoothingMode = gFore.SmoothingMode
            gFore.SetClip(bounds)
            gFore.SmoothingMode = SmoothingMode.AntiAlias
            gBack.FillRectangle(Brushes.White, bounds)


            If Not graph.CommonDataObject.GetTireObject(graph.tireIndex) Is Nothing Then
                Dim num As Integer = 0
                Dim xM As Integer = 0
                Dim xC As Integer = 0
                Dim yC As Integer = 0
                ' Columns are painted left to right and rows from 1 upward, each as a wide block
                ' from DrawContourPointAt; the clip set above keeps the overhang of the rightmost
                ' column inside the plot.
                For i = 0 To graph.slipAngLength - 1
                    For j = 1 To graph.camberAngLength - 1
                        xC = CInt((xOffset + (i * graph.slipAngInterval + graph.slipAngOffset - graph.slipAngOffset) / xPerPixel))
                        yC = CInt((yOffset - (j * graph.camberAngInterval + graph.camberOffset) / yPerPixel))
                        Dim P As New Pen(graph.allResults(i, j))
                        If Not graph.parent Is Nothing Then
                            If graph.parent.inFullScreen Then
                                Plot_XY.DrawContourPointAt(gFore, xC, yC, P, MarkerTypes.Square, 20)
                            Else
                                Plot_XY.DrawContourPointAt(gFore, xC, yC, P, MarkerTypes.Square, 10)
                            End If
                        Else
                            If (Screen.PrimaryScreen.Bounds.Width > lateralSummaryResize) Then
                                Plot_XY.DrawContourPointAt(gFore, xC, yC, P, MarkerTypes.Square, 20)
                            Else
                                Plot_XY.DrawContourPointAt(gFore, xC, yC, P, MarkerTypes.Square, 10)
                            End If
                        End If

                    Next
                Next
                Dim ptFirst(0) As Point
                Dim ptSecond(0) As Point
                Dim ptTempHolder(0) As Point
                Dim currentColor As Color = graph.allResults(0, 0)
                Dim letsKeepGoing As Boolean = True
                Dim secondCam As Integer = 0
                Dim threadOneContinue As Boolean = True
                Dim ptNadir() As Point = Nothing
                Dim isFirstRow1 As Boolean = False
                Dim firstP1 As Integer = -1
                ' Same band tracing as in contourGraphThread4. Each pass that repeats the
                ' first-pass scan resets currentColor to cell (0,0), so that scan always follows
                ' the origin's colour.
                Do While letsKeepGoing
                    Dim currentPoint As New Point(0, 0)
                    Dim j As Integer = 0
                    Dim stopLoop As Boolean = False
                    Dim searchingColumn As Boolean = True
                    If (threadOneContinue) Then
                        currentColor = graph.allResults(0, 0)
                        Dim selectBeginningCam As Integer = -1
                        Dim selectBeginningSlip As Integer = -1
                        Dim selectStartSet As Boolean = False
                        If (selectBeginningCam = -1) Then
                            selectBeginningCam = 0
                        End If
                        If (selectBeginningSlip = -1) Then
                            selectBeginningSlip = 0
                        End If
                        For outerVal As Integer = j To graph.slipAngLength - 1
                            Dim stopWhile As Boolean = False
                            For innerVal As Integer = selectBeginningCam To graph.camberAngLength - 1
                                Try
                                    currentPoint = New Point(selectBeginningSlip, innerVal)
                                    'if the current color has never been instantiated, needs to be
                                    If (Not stopWhile) Then
                                        If currentColor.ToArgb = graph.allResults(outerVal, innerVal).ToArgb Then
                                            stopWhile = True
                                        End If
                                    End If
                                    'IF WE'VE STARTED THE CGDHUS IS HWEN EVERYTHING IS STARTED
                                    If stopWhile Then
                                        'IF THE FIRST HOLDER SIDES SECOND CAMBER ARE DIFFERENT
                                        If searchingColumn Then
                                            If currentColor.ToArgb <> graph.allResults(outerVal, innerVal).ToArgb Then
                                                If ptFirst.Length > 2 Then
                                                    If currentColor.ToArgb <> graph.allResults(currentPoint.X, innerVal).ToArgb Then
                                                        ptFirst(ptFirst.Length - 1) = New Point(outerVal, innerVal)
                                                        ReDim Preserve ptFirst(ptFirst.Length)
                                                        searchingColumn = False
                                                        Exit For
                                                    End If
                                                Else
                                                    ptFirst(ptFirst.Length - 1) = New Point(outerVal, innerVal)
                                                    ReDim Preserve ptFirst(ptFirst.Length)
                                                    searchingColumn = False
                                                    Exit For
                                                End If
                                                If (innerVal = 0) And (firstP1 = -1) Then
                                                    firstP1 = (outerVal)
                                                End If
                                            End If
                                        End If
                                        If searchingColumn And innerVal = (graph.camberAngLength - 1) Then
                                            ptFirst(ptFirst.Length - 1) = New Point(outerVal, innerVal)
                                            ReDim Preserve ptFirst(ptFirst.Length)
                                            searchingColumn = False
                                            Exit For

                                        End If
                                    End If
                                Catch ex As Exception
                                    Util.ShowError("Plot_XY.contourGraphThread3_1", ex)
                                End Try
                            Next
                            searchingColumn = True
                        Next
                        If (firstP1 = -1) Then
                            threadOneContinue = False
                        Else
                            threadOneContinue = True
                        End If
                    Else
                        ' currentColor is read from the cell directly above ptFirst(0). At this
                        ' point ptFirst holds the previous boundary with its trailing slot already
                        ' removed at the end of the last pass.
                        currentColor = graph.allResults(ptFirst(0).X, ptFirst(0).Y + 1)
                        For camBeginning As Integer = 0 To graph.camberAngLength - 1
                            Dim selectBeginningCam As Integer = -1
                            Dim selectBeginningSlip As Integer = -1
                            Dim selectStartSet As Boolean
                            If ptSecond.Length > 2 Then
                                Dim uncheckedColor As Color = graph.allResults(ptSecond(ptSecond.Length - 2).X, ptSecond(ptSecond.Length - 2).Y)
                                selectBeginningSlip = ptSecond(ptSecond.Length - 2).X + 1
                                selectStartSet = True
                                For lookBack As Integer = 0 To graph.camberAngLength - 1
                                    If selectStartSet Then
                                        If uncheckedColor.ToArgb = graph.allResults(selectBeginningSlip, lookBack).ToArgb Then
                                            selectBeginningCam = lookBack
                                            selectStartSet = False
                                        End If
                                    End If
                                Next
                            End If
                            If selectBeginningSlip = -1 Then
                                If camBeginning > ptFirst.Length - 1 Then
                                    Exit For
                                End If
                                selectBeginningSlip = ptFirst(camBeginning).X
                            End If
                            If selectBeginningCam = -1 Then
                                If camBeginning > ptFirst.Length - 1 Then
                                    Exit For
                                End If
                                selectBeginningCam = ptFirst(camBeginning).Y + 1
                            End If
                            For camberIdx As Integer = selectBeginningCam To graph.camberAngLength - 1
                                currentPoint = New Point(selectBeginningSlip, camberIdx)
                                If currentPoint.X < graph.slipAngLength - 1 Then
                                    If searchingColumn Then
                                        If currentColor.ToArgb <> graph.allResults(currentPoint.X, camberIdx).ToArgb Then
                                            If ptSecond.Length > 2 Then
                                                If Plot_XY.distanceFormula(currentPoint.X, camberIdx, ptSecond(ptSecond.Length - 2).X, ptSecond(ptSecond.Length - 2).Y) < 5 Then

                                                    ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                    ReDim Preserve ptSecond(ptSecond.Length)
                                                    searchingColumn = False
                                                    Exit For
                                                End If
                                            Else
                                                ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                ReDim Preserve ptSecond(ptSecond.Length)
                                                searchingColumn = False
                                                Exit For
                                            End If
                                        End If
                                        If searchingColumn And camberIdx = graph.camberAngLength - 1 Then
                                            If currentColor.ToArgb <> graph.allResults(currentPoint.X, camberIdx).ToArgb Then
                                                If Plot_XY.distanceFormula(currentPoint.X, camberIdx, ptSecond(ptSecond.Length - 2).X, ptSecond(ptSecond.Length - 2).Y) < 5 Then
                                                    ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                    ReDim Preserve ptSecond(ptSecond.Length)
                                                    searchingColumn = False
                                                    Exit For
                                                End If
                                            Else
                                                If Not currentPoint.X = graph.slipAngLength - 1 Then
                                                    Try


                                                        If currentPoint.X <> 0 Then
                                                            If currentColor.ToArgb <> graph.allResults(currentPoint.X - 1, camberIdx).ToArgb Then
                                                                If ptSecond.Length > 2 Then
                                                                    If Plot_XY.distanceFormula(currentPoint.X, camberIdx, ptSecond(ptSecond.Length - 2).X, ptSecond(ptSecond.Length - 2).Y) < 5 Then
                                                                        ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                                        ReDim Preserve ptSecond(ptSecond.Length)
                                                                        searchingColumn = False
                                                                        Exit For
                                                                    End If

                                                                End If
                                                            End If
                                                        Else
                                                            If ptSecond.Length = 2 Then
                                                                If Plot_XY.distanceFormula(currentPoint.X, camberIdx, ptSecond(0).X, ptSecond(0).Y) < 5 Then
                                                                    ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                                    ReDim Preserve ptSecond(ptSecond.Length)
                                                                    searchingColumn = False
                                                                    Exit For
                                                                End If
                                                            End If
                                                        End If
                                                    Catch ex As Exception
                                                        Util.ShowError("Plot_XY.contourGraphThread3_2", ex)
                                                    End Try
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                            searchingColumn = True
                        Next
                        ReDim ptTempHolder(0)
                        ptTempHolder = ptFirst.Clone
                        ReDim ptFirst(0)
                        ptFirst = ptSecond.Clone
                        ReDim ptSecond(0)
                    End If
                    If ptFirst.Length < 3 Then
                        letsKeepGoing = False
                    End If
                    ' Example: a new boundary (0,4),(1,4),(2,6) and an old one (0,2),(1,2),(2,3)
                    ' trim to (0,4),(2,6) and (0,2),(2,3); the polygon is then
                    ' (0,4),(2,6),(2,3),(0,2), the band lying between them.
                    If ptFirst.Length > 2 Then
                        ReDim Preserve ptFirst(ptFirst.Length - 2)

                        Dim newPolygonHolder2() As Point = trimPointArray(ptTempHolder)
                        Dim newPolygonHolder1() As Point = trimPointArray(ptFirst)
                        ' Plot the virtual line end-to-end
                        Dim lines(newPolygonHolder1.Length - 1) As Point
                        For i = 0 To newPolygonHolder1.Length - 1
                            lines(i).Y = CInt(yOffset - (newPolygonHolder1(i).Y * graph.camberAngInterval + graph.camberOffset) / yPerPixel)
                            lines(i).X = CInt((xOffset + (newPolygonHolder1(i).X * graph.slipAngInterval + graph.slipAngOffset - graph.slipAngOffset) / xPerPixel))
                        Next

                        Dim newPolygon(newPolygonHolder1.Length + newPolygonHolder2.Length - 1) As Point
                        Array.Reverse(newPolygonHolder2)

                        ' Plot the virtual line end-to-end
                        For i = 0 To newPolygonHolder1.Length - 1
                            newPolygon(i) = newPolygonHolder1(i)
                        Next i
                        For i = 0 To newPolygonHolder2.Length - 1
                            newPolygon(newPolygonHolder1.Length + i) = newPolygonHolder2(i)
                        Next i
                        Dim linesIP(newPolygon.Length - 1) As Point
                        For i = 0 To linesIP.Length - 1
                            linesIP(i).Y = CInt(yOffset - (newPolygon(i).Y * graph.camberAngInterval + graph.camberOffset) / yPerPixel)
                            linesIP(i).X = CInt((xOffset + (newPolygon(i).X * graph.slipAngInterval + graph.slipAngOffset - graph.slipAngOffset) / xPerPixel))
                        Next
                        gFore.FillPolygon(New SolidBrush(currentColor), linesIP)
                        gFore.DrawLines(New Pen(Color.Black), lines)
                    Else

                        ' Example: with slipAngLength 10 and camberAngLength 8, the closing
                        ' polygon starts at grid corners (10, 0) and (10, 7) and returns along the
                        ' last boundary.
                        If letsKeepGoing = False Then
                            Dim newPolygonHolder1() As Point = trimPointArray(ptTempHolder)
                            Dim newPolygon(1 + newPolygonHolder1.Length) As Point
                            newPolygon(0) = New Point(graph.slipAngLength, 0)
                            newPolygon(1) = New Point(graph.slipAngLength, graph.camberAngLength - 1)
                            For i As Integer = 0 To newPolygonHolder1.Length - 1
                                newPolygon(2 + i) = newPolygonHolder1(i)
                            Next
                            Dim linesIP(newPolygon.Length - 1) As Point
                            For i = 0 To linesIP.Length - 1
                                linesIP(i).Y = CInt(yOffset - (newPolygon(i).Y * graph.camberAngInterval + graph.camberOffset) / yPerPixel)
                                linesIP(i).X = CInt((xOffset + (newPolygon(i).X * graph.slipAngInterval + graph.slipAngOffset - graph.slipAngOffset) / xPerPixel))
                            Next

                            gFore.FillPolygon(New SolidBrush(currentColor), linesIP)
                            ptNadir = linesIP

                        End If
                    End If

                Loop

                Dim blackPen As Pen = New Pen(Color.Black)
                blackPen.Width = 10

                Array.Reverse(ptNadir)
                ReDim Preserve ptNadir(ptNadir.Length - 2)


                gFore.SmoothingMode = smoothing
                gFore.SetClip(clipRegion, CombineMode.Replace)

            End If
        End If

        ' Plot the axis marks
        If gBack IsNot Nothing Then
            ' X Axis
            If xTickList IsNot Nothing Then
                ' Example: xmin 0, xPerPixel 0.05 and a tick at 5 give position 100, so the tick
                ' sits 100 pixels right of the plot's left edge and its 200-pixel label box is
                ' centred one pixel right of it.
                For Each xTick As Plot.AxisMarker In xTickList
                    If xTick.value >= fullscaling.xmin AndAlso xTick.value <= fullscaling.xmax Then
                        Dim position As Integer = CInt((xTick.value - fullscaling.xmin) / xPerPixel)
                        gBack.DrawLine(red, bounds.X + position, bounds.Bottom, bounds.X + position, bounds.Bottom + tickSize + 1)
                        gBack.DrawString(xTick.name, gTextFont, New SolidBrush(Color.Black), New RectangleF(bounds.X + position + 1 - (CInt(maxStringWidth / 2)), bounds.Bottom + tickSize + 1, maxStringWidth, tickYOffset), centerTop)

                        If renderView.ShowGrid Then
                            gBack.DrawLine(New Pen(Color.FromArgb(200, 200, 200)), bounds.X + position, bounds.Bottom - 1, bounds.X + position, bounds.Y + 1)
                        End If
                    End If
                Next xTick
            End If
            ' Y axis
            If yTickList IsNot Nothing Then
                For Each yTick As Plot.AxisMarker In yTickList
                    If yTick.value >= fullscaling.ymin AndAlso yTick.value <= fullscaling.ymax Then
                        Dim position As Integer = CInt((yTick.value - fullscaling.ymin) / yPerPixel)
                        gBack.DrawLine(red, bounds.X - tickSize, bounds.Bottom - position, bounds.X, bounds.Bottom - position)
                        gBack.DrawString(yTick.name, gTextFont, New SolidBrush(Color.Black), New RectangleF(bounds.Left - tickXOffset - 4, bounds.Bottom - position - CInt(gTextFont.Height / 2), tickXOffset, gTextFont.Height), rightMid)

                        If renderView.ShowGrid Then

                            gBack.DrawLine(New Pen(Color.FromArgb(200, 200, 200)), bounds.X + 1, bounds.Bottom - position, bounds.Right - 1, bounds.Bottom - position)
                        End If
                    End If
                Next yTick
            End If
            ' Draw the bounds
            gBack.DrawRectangle(Pens.Black, New Rectangle(bounds.X, bounds.Y, bounds.Width, bounds.Height))
        End If

        ' Blur the weightmap
        result.weightMap = BlurWeightMap(result.weightMap, weightX, weightY)
        ' The weight grid here received no counts, so after blurring its cells are all zero and
        ' the scan keeps cell (0, 0).
        Dim minValue As Double = Double.PositiveInfinity
        Dim xMin As Integer
        Dim yMin As Integer
        For i As Integer = 0 To weightX - 1
            For j As Integer = 0 To weightY - 1
                If result.weightMap(i)(j) < minValue Then
                    xMin = i
                    yMin = j
                    minValue = result.weightMap(i)(j)
                End If
            Next
        Next
        result.autoPosition = New PointF(CSng(2 * xMin / CInt(weightX - 1) - 1), CSng(2 * yMin / CInt(weightY - 1) - 1))
        Dim modelMarker As Pen = New Pen(Color.Black)
        Dim camb As Integer = 1
        If ((graph.tireIndex = 0) Or (graph.tireIndex = 2)) Then
            camb = -1
        End If
        ' Example: yOffset 220, yPerPixel 0.5 and camber 2 with tireIndex 2: camb is -1, so yModel
        ' = 220 + 4 = 224, four pixels below model zero.
        Dim yModel As Double = CInt((yOffset - ((camb * graph.common.GetCurrentState().camber(graph.tireIndex)) / yPerPixel)))
        Dim xModel2 As Double = CInt((xOffset + graph.common.GetCurrentState().slipAngle(graph.tireIndex) / xPerPixel))
        DrawContourPointAt(gFore, CInt(xModel2), CInt(yModel), modelMarker, MarkerTypes.Circle, 8)
    End Sub

    ''' <summary>
    ''' Thread body for tireIndex 1, reading slot 2; its steps match contourGraphThread3, so changes
    ''' to layout or band tracing need repeating in each thread body and in DrawContourGraph.
    ''' </summary>
    Public Shared Sub contourGraphThread2()
        Dim graph As QUASATOR_ContourGraph = graph2
        Dim renderView As QUASATOR_GraphViewSettings = renderView2
        Dim gBack As Graphics = gBack2
        Dim gFore As Graphics = gFore2
        Dim bounds As Rectangle = bounds2
        Dim weightX As Integer = weightX2
        Dim weightY As Integer = weightY2


        Dim result As Plot_XY.GraphDisplayInfo
        Dim fullscaling As Plot_XY.ScaledView
        Dim outerBounds As Rectangle = bounds
        ' The pen named red is black here too; it draws the frame and tick marks of this body.
        Dim red As Pen = New Pen(Color.Black)
        Dim XTickConversion As Plot.TickConverter = graph.XTickConverter
        Dim YTickConversion As Plot.TickConverter = Nothing
        If XTickConversion Is Nothing Then XTickConversion = AddressOf DefaultXTickConverter
        If YTickConversion Is Nothing Then YTickConversion = AddressOf DefaultYTickConverter
        rightMid.Alignment = StringAlignment.Far
        rightMid.LineAlignment = StringAlignment.Center
        centerTop.Alignment = StringAlignment.Center
        centerTop.LineAlignment = StringAlignment.Near
        ' Draw the graph's surrounding rectangle
        If gBack IsNot Nothing Then
            gBack.DrawRectangle(red, New Rectangle(bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1))
        End If
        ' Example margins: a 500 × 350 frame at (0, 20) becomes (4, 28) at 488 × 334 before the
        ' labels are removed.
        bounds.Inflate(-4, -8)
        bounds.Width -= 4
        bounds = DrawGraphLabels(CType(graph, QUASATOR_GraphInterface), bounds, gBack)
        bounds.Inflate(-2, -2)

        ' Scale the graph view to plot within the bounds
        Dim tickFont As Font = graph.GetTickFont
        fullscaling = ScaleTheView(graph, renderView, bounds.Height / tickFont.Height, 10)
        Dim gTextFont As Font = CType(graph.GetTickFont().Clone, Font)
        Dim xTickList As AxisMarker() = XTickConversion(fullscaling.xticks)
        Dim yTickList As AxisMarker() = YTickConversion(fullscaling.yticks)

        ' Compute the dimensions of the tick labels 
        Dim tickXOffset As Integer = 0
        If yTickList IsNot Nothing Then
            For Each yTick As AxisMarker In yTickList
                Dim dimension As SizeF = gBack.MeasureString(yTick.name, gTextFont)
                tickXOffset = Math.Max(tickXOffset, CInt(dimension.Width))
            Next
        End If
        tickXOffset += 2

        bounds.X += tickXOffset
        bounds.Width -= tickXOffset

        Dim tickYOffset As Integer = 0
        If xTickList IsNot Nothing Then
            For Each xTick As AxisMarker In xTickList
                Dim dimension As SizeF = gBack.MeasureString(xTick.name, gTextFont)
                tickYOffset = Math.Max(tickYOffset, CInt(dimension.Height))

                ' Make sure the last X tick label will be on the screen
                If xTick.value >= fullscaling.xmin AndAlso xTick.value <= fullscaling.xmax Then
                    ' Tick positions use the current width, so once one label narrows the plot,
                    ' later ticks are placed within the narrower area.
                    Dim x1OBounds As Integer = CInt(bounds.Left + (bounds.Width * (xTick.value - fullscaling.xmin) / (fullscaling.xmax - fullscaling.xmin)))
                    If x1OBounds + dimension.Width / 2 > outerBounds.Right Then
                        bounds.Width -= x1OBounds + CInt(dimension.Width / 2) - outerBounds.Right + 2
                    End If
                End If
            Next
        End If

        bounds.Height -= tickYOffset + 4

        ' Calculate the pixel to model scaling factor
        Dim xPerPixel As Double = (fullscaling.xmax - fullscaling.xmin) / bounds.Width
        Dim yPerPixel As Double = (fullscaling.ymax - fullscaling.ymin) / bounds.Height

        ' Calculate the offset in pixels from the top-left of the bounds
        Dim xOffset As Integer = CInt(bounds.X - fullscaling.xmin / xPerPixel)
        ' yOffset adds ymin / yPerPixel to the bottom edge: with ymin -20 and yPerPixel 0.1 model
        ' zero sits 200 pixels above the bottom.
        Dim yOffset As Integer = CInt(bounds.Y + bounds.Height + (fullscaling.ymin) / yPerPixel)

        result.xPerPixel = xPerPixel
        result.yPerPixel = yPerPixel
        result.xmin = fullscaling.xmin
        result.xmax = fullscaling.xmax
        result.ymin = fullscaling.ymin
        result.ymax = fullscaling.ymax
        result.xInc = fullscaling.xInc
        result.yInc = fullscaling.yInc
        result.xticks = fullscaling.xticks
        result.yticks = fullscaling.yticks

        'Draw a graph here
        Dim maxStringWidth As Integer = 200
        result.graphArea = bounds
        result.weightMap = New Double(weightX - 1)() {}
        For i As Integer = 0 To weightX - 1
            result.weightMap(i) = New Double(weightY - 1) {}
        Next

        Dim xIncrement As Double = (result.xmax - result.xmin) / weightX
        Dim yIncrement As Double = (result.ymin - result.ymax) / weightY
        If gFore IsNot Nothing Then
            ' Set the clip rectangle to the clipped area
            Dim clipRegion As Region = gFore.Clip
            Dim smoothing As SmoothingMode = gFore.SmoothingMode
            gFore.SetClip(bounds)
            gFore.SmoothingMode = SmoothingMode.AntiAlias
            gBack.FillRectangle(Brushes.White, bounds)


            If Not graph.CommonDataObject.GetTireObject(graph.tireIndex) Is Nothing Then
                Dim num As Integer = 0
                Dim xM As Integer = 0
                Dim xC As Integer = 0
                Dim yC As Integer = 0
                ' Example: slipAngInterval 1, xPerPixel 0.05 and xOffset 150 put column 3 at 150 +
                ' 60 = 210; camberAngInterval 0.5, camberOffset -2, yPerPixel 0.025 and yOffset
                ' 300 put row 2 at 300 - (1 - 2) / 0.025 = 340.
                For i = 0 To graph.slipAngLength - 1
                    For j = 1 To graph.camberAngLength - 1
                        xC = CInt((xOffset + (i * graph.slipAngInterval + graph.slipAngOffset - graph.slipAngOffset) / xPerPixel))
                        yC = CInt((yOffset - (j * graph.camberAngInterval + graph.camberOffset) / yPerPixel))
                        Dim P As New Pen(graph.allResults(i, j))
                        If Not graph.parent Is Nothing Then
                            If graph.parent.inFullScreen Then
                                Plot_XY.DrawContourPointAt(gFore, xC, yC, P, MarkerTypes.Square, 20)
                            Else
                                Plot_XY.DrawContourPointAt(gFore, xC, yC, P, MarkerTypes.Square, 10)
                            End If
                        Else
                            If (Screen.PrimaryScreen.Bounds.Width > lateralSummaryResize) Then
                                Plot_XY.DrawContourPointAt(gFore, xC, yC, P, MarkerTypes.Square, 20)
                            Else
                                Plot_XY.DrawContourPointAt(gFore, xC, yC, P, MarkerTypes.Square, 10)
                            End If
                        End If

                    Next
                Next
                Dim ptFirst(0) As Point
                Dim ptSecond(0) As Point
                Dim ptTempHolder(0) As Point
                Dim currentColor As Color = graph.allResults(0, 0)
                Dim letsKeepGoing As Boolean = True
                Dim secondCam As Integer = 0
                Dim threadOneContinue As Boolean = True
                Dim ptNadir() As Point = Nothing
                Dim isFirstRow1 As Boolean = False
                Dim firstP1 As Integer = -1
                ' Band loop: one boundary per pass; each filled band uses the colour found above
                ' the previous boundary, so bands stack upward through the grid in the order their
                ' colours appear.
                Do While letsKeepGoing
                    Dim currentPoint As New Point(0, 0)
                    Dim j As Integer = 0
                    Dim stopLoop As Boolean = False
                    Dim searchingColumn As Boolean = True
                    If (threadOneContinue) Then
                        currentColor = graph.allResults(0, 0)
                        Dim selectBeginningCam As Integer = -1
                        Dim selectBeginningSlip As Integer = -1
                        Dim selectStartSet As Boolean = False
                        If (selectBeginningCam = -1) Then
                            selectBeginningCam = 0
                        End If
                        If (selectBeginningSlip = -1) Then
                            selectBeginningSlip = 0
                        End If
                        For outerVal As Integer = j To graph.slipAngLength - 1
                            Dim stopWhile As Boolean = False
                            For innerVal As Integer = selectBeginningCam To graph.camberAngLength - 1
                                Try
                                    currentPoint = New Point(selectBeginningSlip, innerVal)
                                    'if the current color has never been instantiated, needs to be
                                    If (Not stopWhile) Then
                                        If currentColor.ToArgb = graph.allResults(outerVal, innerVal).ToArgb Then
                                            stopWhile = True
                                        End If
                                    End If
                                    'IF WE'VE STARTED THE CGDHUS IS HWEN EVERYTHING IS STARTED
                                    If stopWhile Then
                                        'IF THE FIRST HOLDER SIDES SECOND CAMBER ARE DIFFERENT
                                        If searchingColumn Then
                                            If currentColor.ToArgb <> graph.allResults(outerVal, innerVal).ToArgb Then
                                                If ptFirst.Length > 2 Then
                                                    If currentColor.ToArgb <> graph.allResults(currentPoint.X, innerVal).ToArgb Then
                                                        ptFirst(ptFirst.Length - 1) = New Point(outerVal, innerVal)
                                                        ReDim Preserve ptFirst(ptFirst.Length)
                                                        searchingColumn = False
                                                        Exit For
                                                    End If
                                                Else
                                                    ptFirst(ptFirst.Length - 1) = New Point(outerVal, innerVal)
                                                    ReDim Preserve ptFirst(ptFirst.Length)
                                                    searchingColumn = False
                                                    Exit For
                                                End If
                                                If (innerVal = 0) And (firstP1 = -1) Then
                                                    firstP1 = (outerVal)
                                                End If
                                            End If
                                        End If
                                        If searchingColumn And innerVal = (graph.camberAngLength - 1) Then
                                            ptFirst(ptFirst.Length - 1) = New Point(outerVal, innerVal)
                                            ReDim Preserve ptFirst(ptFirst.Length)
                                            searchingColumn = False
                                            Exit For

                                        End If
                                    End If
                                Catch ex As Exception
                                    Util.ShowError("Plot_XY.contourGraphThread2_1", ex)
                                End Try
                            Next
                            searchingColumn = True
                        Next
                        If (firstP1 = -1) Then
                            threadOneContinue = False
                        Else
                            threadOneContinue = True
                        End If
                    Else
                        ' A later pass starts from the cell above the previous boundary's first
                        ' point, so the band colour is whatever lies just past the last traced
                        ' edge in column ptFirst(0).X.
                        currentColor = graph.allResults(ptFirst(0).X, ptFirst(0).Y + 1)
                        For camBeginning As Integer = 0 To graph.camberAngLength - 1
                            Dim selectBeginningCam As Integer = -1
                            Dim selectBeginningSlip As Integer = -1
                            Dim selectStartSet As Boolean
                            If ptSecond.Length > 2 Then
                                Dim uncheckedColor As Color = graph.allResults(ptSecond(ptSecond.Length - 2).X, ptSecond(ptSecond.Length - 2).Y)
                                selectBeginningSlip = ptSecond(ptSecond.Length - 2).X + 1
                                selectStartSet = True
                                For lookBack As Integer = 0 To graph.camberAngLength - 1
                                    If selectStartSet Then
                                        If uncheckedColor.ToArgb = graph.allResults(selectBeginningSlip, lookBack).ToArgb Then
                                            selectBeginningCam = lookBack
                                            selectStartSet = False
                                        End If
                                    End If
                                Next
                            End If
                            If selectBeginningSlip = -1 Then
                                If camBeginning > ptFirst.Length - 1 Then
                                    Exit For
                                End If
                                selectBeginningSlip = ptFirst(camBeginning).X
                            End If
                            If selectBeginningCam = -1 Then
                                If camBeginning > ptFirst.Length - 1 Then
                                    Exit For
                                End If
                                selectBeginningCam = ptFirst(camBeginning).Y + 1
                            End If
                            For camberIdx As Integer = selectBeginningCam To graph.camberAngLength - 1
                                currentPoint = New Point(selectBeginningSlip, camberIdx)
                                If currentPoint.X < graph.slipAngLength - 1 Then
                                    If searchingColumn Then
                                        If currentColor.ToArgb <> graph.allResults(currentPoint.X, camberIdx).ToArgb Then
                                            If ptSecond.Length > 2 Then
                                                If Plot_XY.distanceFormula(currentPoint.X, camberIdx, ptSecond(ptSecond.Length - 2).X, ptSecond(ptSecond.Length - 2).Y) < 5 Then

                                                    ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                    ReDim Preserve ptSecond(ptSecond.Length)
                                                    searchingColumn = False
                                                    Exit For
                                                End If
                                            Else
                                                ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                ReDim Preserve ptSecond(ptSecond.Length)
                                                searchingColumn = False
                                                Exit For
                                            End If
                                        End If
                                        If searchingColumn And camberIdx = graph.camberAngLength - 1 Then
                                            If currentColor.ToArgb <> graph.allResults(currentPoint.X, camberIdx).ToArgb Then
                                                If Plot_XY.distanceFormula(currentPoint.X, camberIdx, ptSecond(ptSecond.Length - 2).X, ptSecond(ptSecond.Length - 2).Y) < 5 Then
                                                    ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                    ReDim Preserve ptSecond(ptSecond.Length)
                                                    searchingColumn = False
                                                    Exit For
                                                End If
                                            Else
                                                If Not currentPoint.X = graph.slipAngLength - 1 Then
                                                    Try


                                                        If currentPoint.X <> 0 Then
                                                            If currentColor.ToArgb <> graph.allResults(currentPoint.X - 1, camberIdx).ToArgb Then
                                                                If ptSecond.Length > 2 Then
                                                                    If Plot_XY.distanceFormula(currentPoint.X, camberIdx, ptSecond(ptSecond.Length - 2).X, ptSecond(ptSecond.Length - 2).Y) < 5 Then
                                                                        ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                                        ReDim Preserve ptSecond(ptSecond.Length)
                                                                        searchingColumn = False
                                                                        Exit For
                                                                    End If

                                                                End If
                                                            End If
                                                        Else
                                                            If ptSecond.Length = 2 Then
                                                                If Plot_XY.distanceFormula(currentPoint.X, camberIdx, ptSecond(0).X, ptSecond(0).Y) < 5 Then
                                                                    ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                                    ReDim Preserve ptSecond(ptSecond.Length)
                                                                    searchingColumn = False
                                                                    Exit For
                                                                End If
                                                            End If
                                                        End If
                                                    Catch ex As Exception
                                                        Util.ShowError("Plot_XY.contourGraphThread2_2", ex)
                                                    End Try
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                            searchingColumn = True
                        Next
                        ReDim ptTempHolder(0)
                        ptTempHolder = ptFirst.Clone
                        ReDim ptFirst(0)
                        ptFirst = ptSecond.Clone
                        ReDim ptSecond(0)
                    End If
                    If ptFirst.Length < 3 Then
                        letsKeepGoing = False
                    End If
                    ' Only a boundary with at least two real points is drawn as a band; a shorter
                    ' one ends tracing and leads to the closing polygon instead.
                    If ptFirst.Length > 2 Then
                        ReDim Preserve ptFirst(ptFirst.Length - 2)

                        Dim newPolygonHolder2() As Point = trimPointArray(ptTempHolder)
                        Dim newPolygonHolder1() As Point = trimPointArray(ptFirst)
                        ' Plot the virtual line end-to-end
                        Dim lines(newPolygonHolder1.Length - 1) As Point
                        For i = 0 To newPolygonHolder1.Length - 1
                            lines(i).Y = CInt(yOffset - (newPolygonHolder1(i).Y * graph.camberAngInterval + graph.camberOffset) / yPerPixel)
                            lines(i).X = CInt((xOffset + (newPolygonHolder1(i).X * graph.slipAngInterval + graph.slipAngOffset - graph.slipAngOffset) / xPerPixel))
                        Next

                        Dim newPolygon(newPolygonHolder1.Length + newPolygonHolder2.Length - 1) As Point
                        Array.Reverse(newPolygonHolder2)

                        ' Plot the virtual line end-to-end
                        For i = 0 To newPolygonHolder1.Length - 1
                            newPolygon(i) = newPolygonHolder1(i)
                        Next i
                        For i = 0 To newPolygonHolder2.Length - 1
                            newPolygon(newPolygonHolder1.Length + i) = newPolygonHolder2(i)
                        Next i
                        Dim linesIP(newPolygon.Length - 1) As Point
                        For i = 0 To linesIP.Length - 1
                            linesIP(i).Y = CInt(yOffset - (newPolygon(i).Y * graph.camberAngInterval + graph.camberOffset) / yPerPixel)
                            linesIP(i).X = CInt((xOffset + (newPolygon(i).X * graph.slipAngInterval + graph.slipAngOffset - graph.slipAngOffset) / xPerPixel))
                        Next
                        gFore.FillPolygon(New SolidBrush(currentColor), linesIP)
                        gFore.DrawLines(New Pen(Color.Black), lines)
                    Else

                        ' The closing polygon is filled but not outlined, unlike the bands before
                        ' it.
                        If letsKeepGoing = False Then
                            Dim newPolygonHolder1() As Point = trimPointArray(ptTempHolder)
                            Dim newPolygon(1 + newPolygonHolder1.Length) As Point
                            newPolygon(0) = New Point(graph.slipAngLength, 0)
                            newPolygon(1) = New Point(graph.slipAngLength, graph.camberAngLength - 1)
                            For i As Integer = 0 To newPolygonHolder1.Length - 1
                                newPolygon(2 + i) = newPolygonHolder1(i)
                            Next
                            Dim linesIP(newPolygon.Length - 1) As Point
                            For i = 0 To linesIP.Length - 1
                                linesIP(i).Y = CInt(yOffset - (newPolygon(i).Y * graph.camberAngInterval + graph.camberOffset) / yPerPixel)
                                linesIP(i).X = CInt((xOffset + (newPolygon(i).X * graph.slipAngInterval + graph.slipAngOffset - graph.slipAngOffset) / xPerPixel))
                            Next

                            gFore.FillPolygon(New SolidBrush(currentColor), linesIP)
                            ptNadir = linesIP

                        End If
                    End If

                Loop

                Dim blackPen As Pen = New Pen(Color.Black)
                blackPen.Width = 10

                Array.Reverse(ptNadir)
                ReDim Preserve ptNadir(ptNadir.Length - 2)


                gFore.SmoothingMode = smoothing
                gFore.SetClip(clipRegion, CombineMode.Replace)

            End If
        End If

        ' Plot the axis marks
        If gBack IsNot Nothing Then
            ' X Axis
            If xTickList IsNot Nothing Then
                ' X ticks outside the axis range get no mark, label or grid line, though they
                ' still counted toward the bottom margin.
                For Each xTick As Plot.AxisMarker In xTickList
                    If xTick.value >= fullscaling.xmin AndAlso xTick.value <= fullscaling.xmax Then
                        Dim position As Integer = CInt((xTick.value - fullscaling.xmin) / xPerPixel)
                        gBack.DrawLine(red, bounds.X + position, bounds.Bottom, bounds.X + position, bounds.Bottom + tickSize + 1)
                        gBack.DrawString(xTick.name, gTextFont, New SolidBrush(Color.Black), New RectangleF(CInt(bounds.X + position + 1 - (maxStringWidth / 2)), bounds.Bottom + tickSize + 1, maxStringWidth, tickYOffset), centerTop)

                        If renderView.ShowGrid Then
                            gBack.DrawLine(New Pen(Color.FromArgb(200, 200, 200)), bounds.X + position, bounds.Bottom - 1, bounds.X + position, bounds.Y + 1)
                        End If
                    End If
                Next xTick
            End If
            ' Y axis
            If yTickList IsNot Nothing Then
                For Each yTick As Plot.AxisMarker In yTickList
                    If yTick.value >= fullscaling.ymin AndAlso yTick.value <= fullscaling.ymax Then
                        Dim position As Integer = CInt((yTick.value - fullscaling.ymin) / yPerPixel)
                        gBack.DrawLine(red, bounds.X - tickSize, bounds.Bottom - position, bounds.X, bounds.Bottom - position)
                        gBack.DrawString(yTick.name, gTextFont, New SolidBrush(Color.Black), New RectangleF(bounds.Left - tickXOffset - 4, CInt(bounds.Bottom - position - gTextFont.Height / 2), tickXOffset, gTextFont.Height), rightMid)

                        If renderView.ShowGrid Then

                            gBack.DrawLine(New Pen(Color.FromArgb(200, 200, 200)), bounds.X + 1, bounds.Bottom - position, bounds.Right - 1, bounds.Bottom - position)
                        End If
                    End If
                Next yTick
            End If
            ' Draw the bounds
            gBack.DrawRectangle(Pens.Black, New Rectangle(bounds.X, bounds.Y, bounds.Width, bounds.Height))
        End If

        ' Blur the weightmap
        result.weightMap = BlurWeightMap(result.weightMap, weightX, weightY)
        ' Weight-grid scan as in the other painters: smallest blurred value wins, ties keep the
        ' first cell in column-then-row order.
        Dim minValue As Double = Double.PositiveInfinity
        Dim xMin As Integer
        Dim yMin As Integer
        For i As Integer = 0 To weightX - 1
            For j As Integer = 0 To weightY - 1
                If result.weightMap(i)(j) < minValue Then
                    xMin = i
                    yMin = j
                    minValue = result.weightMap(i)(j)
                End If
            Next
        Next
        result.autoPosition = New PointF(CSng(2 * xMin / CInt(weightX - 1) - 1), CSng(2 * yMin / CInt(weightY - 1) - 1))
        Dim modelMarker As Pen = New Pen(Color.Black)
        Dim camb As Integer = 1
        If ((graph.tireIndex = 0) Or (graph.tireIndex = 2)) Then
            camb = -1
        End If
        ' The marker is placed from the current state with no slip or camber grid interval, so it
        ' is in the same model units as the axes.
        Dim yModel As Double = CInt((yOffset - (camb * graph.common.GetCurrentState().camber(graph.tireIndex)) / yPerPixel))
        Dim xModel2 As Double = CInt((xOffset + graph.common.GetCurrentState().slipAngle(graph.tireIndex) / xPerPixel))
        DrawContourPointAt(gFore, CInt(xModel2), CInt(yModel), modelMarker, MarkerTypes.Circle, 8)
    End Sub

    ''' <summary>
    ''' Thread body for tireIndex 0, reading slot 1. Unlike the other thread bodies it draws the
    ''' frame and tick marks with outlinePen and paints every row of each column including row 0,
    ''' starting from the top row.
    ''' </summary>
    Public Shared Sub contourGraphThread1()
        Dim graph As QUASATOR_ContourGraph = graph1
        Dim renderView As QUASATOR_GraphViewSettings = renderView1
        Dim gBack As Graphics = gBack1
        Dim gFore As Graphics = gFore1
        Dim bounds As Rectangle = bounds1
        Dim weightX As Integer = weightX1
        Dim weightY As Integer = weightY1

        Dim result As Plot_XY.GraphDisplayInfo
        Dim fullscaling As Plot_XY.ScaledView
        Dim outerBounds As Rectangle = bounds
        Dim XTickConversion As Plot.TickConverter = graph.XTickConverter
        Dim YTickConversion As Plot.TickConverter = Nothing
        If XTickConversion Is Nothing Then XTickConversion = AddressOf DefaultXTickConverter
        If YTickConversion Is Nothing Then YTickConversion = AddressOf DefaultYTickConverter
        rightMid.Alignment = StringAlignment.Far
        rightMid.LineAlignment = StringAlignment.Center
        centerTop.Alignment = StringAlignment.Center
        centerTop.LineAlignment = StringAlignment.Near

        ' Draw the graph's surrounding rectangle
        If gBack IsNot Nothing Then
            ' outlinePen strokes the outer frame here, one pixel inside bounds on the right and
            ' bottom.
            gBack.DrawRectangle(outlinePen, New Rectangle(bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1))
        End If
        bounds.Inflate(-4, -8)
        bounds.Width -= 4
        bounds = DrawGraphLabels(CType(graph, QUASATOR_GraphInterface), bounds, gBack)
        bounds.Inflate(-2, -2)

        ' Scale the graph view to plot within the bounds
        Dim tickFont As Font = graph.GetTickFont
        fullscaling = ScaleTheView(graph, renderView, bounds.Height / tickFont.Height, 10)
        Dim gTextFont As Font = CType(graph.GetTickFont().Clone, Font)
        Dim xTickList As AxisMarker() = XTickConversion(fullscaling.xticks)
        Dim yTickList As AxisMarker() = YTickConversion(fullscaling.yticks)

        ' Compute the dimensions of the tick labels 
        Dim tickXOffset As Integer = 0
        If yTickList IsNot Nothing Then
            For Each yTick As AxisMarker In yTickList
                Dim dimension As SizeF = gBack.MeasureString(yTick.name, gTextFont)
                tickXOffset = Math.Max(tickXOffset, CInt(dimension.Width))
            Next
        End If
        tickXOffset += 2

        bounds.X += tickXOffset
        bounds.Width -= tickXOffset

        Dim tickYOffset As Integer = 0
        If xTickList IsNot Nothing Then
            For Each xTick As AxisMarker In xTickList
                Dim dimension As SizeF = gBack.MeasureString(xTick.name, gTextFont)
                tickYOffset = Math.Max(tickYOffset, CInt(dimension.Height))

                ' Make sure the last X tick label will be on the screen
                If xTick.value >= fullscaling.xmin AndAlso xTick.value <= fullscaling.xmax Then
                    Dim x1OBounds As Integer = CInt(bounds.Left + (bounds.Width * (xTick.value - fullscaling.xmin) / (fullscaling.xmax - fullscaling.xmin)))
                    If x1OBounds + dimension.Width / 2 > outerBounds.Right Then
                        ' The whole overflow sum is rounded at once here: a tick at 350 with a
                        ' 41-pixel label against a frame right of 360 gives CInt(350 + 20.5 - 360
                        ' + 2) = 12, narrowing the plot by 12.
                        bounds.Width -= CInt(x1OBounds + dimension.Width / 2 - outerBounds.Right + 2)
                    End If
                End If
            Next
        End If

        bounds.Height -= tickYOffset + 4

        ' Calculate the pixel to model scaling factor
        Dim xPerPixel As Double = (fullscaling.xmax - fullscaling.xmin) / bounds.Width
        Dim yPerPixel As Double = (fullscaling.ymax - fullscaling.ymin) / bounds.Height

        ' Calculate the offset in pixels from the top-left of the bounds
        Dim xOffset As Integer = CInt(bounds.X - fullscaling.xmin / xPerPixel)
        Dim yOffset As Integer = CInt(bounds.Y + bounds.Height + (fullscaling.ymin) / yPerPixel)

        result.xPerPixel = xPerPixel
        result.yPerPixel = yPerPixel
        result.xmin = fullscaling.xmin
        result.xmax = fullscaling.xmax
        result.ymin = fullscaling.ymin
        result.ymax = fullscaling.ymax
        result.xInc = fullscaling.xInc
        result.yInc = fullscaling.yInc
        result.xticks = fullscaling.xticks
        result.yticks = fullscaling.yticks

        'Draw a graph here
        Dim maxStringWidth As Integer = 200
        result.graphArea = bounds
        result.weightMap = New Double(weightX - 1)() {}
        For i As Integer = 0 To weightX - 1
            result.weightMap(i) = New Double(weightY - 1) {}
        Next

        Dim xIncrement As Double = (result.xmax - result.xmin) / weightX
        Dim yIncrement As Double = (result.ymin - result.ymax) / weightY
        If gFore IsNot Nothing Then
            ' Set the clip rectangle to the clipped area
            Dim clipRegion As Region = gFore.Clip
            Dim smoothing As SmoothingMode = gFore.SmoothingMode
            gFore.SetClip(bounds)

            gFore.SmoothingMode = SmoothingMode.AntiAlias
            gBack.FillRectangle(Brushes.White, bounds)


            If Not graph.CommonDataObject.GetTireObject(graph.tireIndex) Is Nothing Then
                Dim num As Integer = 0
                Dim xM As Integer = 0
                Dim xC As Integer = 0
                Dim yC As Integer = 0
                For i = 0 To graph.slipAngLength - 1
                    ' Rows run from the top down to row 0 in each column, so a lower row's block
                    ' is painted after the rows above it, and the whole of column i is done before
                    ' column i + 1 begins.
                    For j = graph.camberAngLength - 1 To 0 Step -1
                        xC = CInt((xOffset + (i * graph.slipAngInterval + graph.slipAngOffset - graph.slipAngOffset) / xPerPixel))
                        yC = CInt((yOffset - (j * graph.camberAngInterval + graph.camberOffset) / yPerPixel))
                        Dim P As New Pen(graph.allResults(i, j))
                        If Not graph.parent Is Nothing Then
                            If graph.parent.inFullScreen Then
                                Plot_XY.DrawContourPointAt(gFore, xC, yC, P, MarkerTypes.Square, 20)
                            Else
                                Plot_XY.DrawContourPointAt(gFore, xC, yC, P, MarkerTypes.Square, 10)
                            End If
                        Else
                            If (Screen.PrimaryScreen.Bounds.Width > lateralSummaryResize) Then
                                Plot_XY.DrawContourPointAt(gFore, xC, yC, P, MarkerTypes.Square, 20)
                            Else
                                Plot_XY.DrawContourPointAt(gFore, xC, yC, P, MarkerTypes.Square, 10)
                            End If
                        End If

                    Next
                Next
                Dim ptFirst(0) As Point
                Dim ptSecond(0) As Point
                Dim ptTempHolder(0) As Point
                Dim currentColor As Color = graph.allResults(0, 0)
                Dim letsKeepGoing As Boolean = True
                Dim secondCam As Integer = 0
                Dim threadOneContinue As Boolean = True
                Dim ptNadir() As Point = Nothing
                Dim isFirstRow1 As Boolean = False
                Dim firstP1 As Integer = -1
                ' Same tracing loop as the other painters; ptNadir is set only by the final
                ' closing polygon.
                Do While letsKeepGoing
                    Dim currentPoint As New Point(0, 0)
                    Dim j As Integer = 0
                    Dim stopLoop As Boolean = False
                    Dim searchingColumn As Boolean = True
                    If (threadOneContinue) Then
                        currentColor = graph.allResults(0, 0)
                        Dim selectBeginningCam As Integer = -1
                        Dim selectBeginningSlip As Integer = -1
                        Dim selectStartSet As Boolean = False
                        If (selectBeginningCam = -1) Then
                            selectBeginningCam = 0
                        End If
                        If (selectBeginningSlip = -1) Then
                            selectBeginningSlip = 0
                        End If
                        For outerVal As Integer = j To graph.slipAngLength - 1
                            Dim stopWhile As Boolean = False
                            For innerVal As Integer = selectBeginningCam To graph.camberAngLength - 1
                                Try
                                    currentPoint = New Point(selectBeginningSlip, innerVal)
                                    'if the current color has never been instantiated, needs to be
                                    If (Not stopWhile) Then
                                        If currentColor.ToArgb = graph.allResults(outerVal, innerVal).ToArgb Then
                                            stopWhile = True
                                        End If
                                    End If
                                    'IF WE'VE STARTED THE CGDHUS IS HWEN EVERYTHING IS STARTED
                                    If stopWhile Then
                                        'IF THE FIRST HOLDER SIDES SECOND CAMBER ARE DIFFERENT
                                        If searchingColumn Then
                                            If currentColor.ToArgb <> graph.allResults(outerVal, innerVal).ToArgb Then
                                                If ptFirst.Length > 2 Then
                                                    If currentColor.ToArgb <> graph.allResults(currentPoint.X, innerVal).ToArgb Then
                                                        ptFirst(ptFirst.Length - 1) = New Point(outerVal, innerVal)
                                                        ReDim Preserve ptFirst(ptFirst.Length)
                                                        searchingColumn = False
                                                        Exit For
                                                    End If
                                                Else
                                                    ptFirst(ptFirst.Length - 1) = New Point(outerVal, innerVal)
                                                    ReDim Preserve ptFirst(ptFirst.Length)
                                                    searchingColumn = False
                                                    Exit For
                                                End If
                                                If (innerVal = 0) And (firstP1 = -1) Then
                                                    firstP1 = (outerVal)
                                                End If
                                            End If
                                        End If
                                        If searchingColumn And innerVal = (graph.camberAngLength - 1) Then
                                            ptFirst(ptFirst.Length - 1) = New Point(outerVal, innerVal)
                                            ReDim Preserve ptFirst(ptFirst.Length)
                                            searchingColumn = False
                                            Exit For

                                        End If
                                    End If
                                Catch ex As Exception
                                    Util.ShowError("Plot_XY.contourGraphThread1_1", ex)
                                End Try
                            Next
                            searchingColumn = True
                        Next
                        If (firstP1 = -1) Then
                            threadOneContinue = False
                        Else
                            threadOneContinue = True
                        End If
                    Else
                        ' Each later pass reads its colour one row above ptFirst(0), so the traced
                        ' bands follow the colour order of the grid's first boundary column.
                        currentColor = graph.allResults(ptFirst(0).X, ptFirst(0).Y + 1)
                        For camBeginning As Integer = 0 To graph.camberAngLength - 1
                            Dim selectBeginningCam As Integer = -1
                            Dim selectBeginningSlip As Integer = -1
                            Dim selectStartSet As Boolean
                            If ptSecond.Length > 2 Then
                                Dim uncheckedColor As Color = graph.allResults(ptSecond(ptSecond.Length - 2).X, ptSecond(ptSecond.Length - 2).Y)
                                selectBeginningSlip = ptSecond(ptSecond.Length - 2).X + 1
                                selectStartSet = True
                                For lookBack As Integer = 0 To graph.camberAngLength - 1
                                    If selectStartSet Then
                                        If uncheckedColor.ToArgb = graph.allResults(selectBeginningSlip, lookBack).ToArgb Then
                                            selectBeginningCam = lookBack
                                            selectStartSet = False
                                        End If
                                    End If
                                Next
                            End If
                            If selectBeginningSlip = -1 Then
                                If camBeginning > ptFirst.Length - 1 Then
                                    Exit For
                                End If
                                selectBeginningSlip = ptFirst(camBeginning).X

                            End If
                            If selectBeginningCam = -1 Then
                                If camBeginning > ptFirst.Length - 1 Then
                                    Exit For
                                End If
                                selectBeginningCam = ptFirst(camBeginning).Y + 1
                            End If
                            For camberIdx As Integer = selectBeginningCam To graph.camberAngLength - 1
                                currentPoint = New Point(selectBeginningSlip, camberIdx)
                                If currentPoint.X < graph.slipAngLength - 1 Then
                                    If searchingColumn Then

                                        If currentColor.ToArgb <> graph.allResults(currentPoint.X, camberIdx).ToArgb Then
                                            If ptSecond.Length > 2 Then
                                                If Plot_XY.distanceFormula(currentPoint.X, camberIdx, ptSecond(ptSecond.Length - 2).X, ptSecond(ptSecond.Length - 2).Y) < 5 Then

                                                    ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                    ReDim Preserve ptSecond(ptSecond.Length)
                                                    searchingColumn = False
                                                    Exit For
                                                End If
                                            Else
                                                ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                ReDim Preserve ptSecond(ptSecond.Length)
                                                searchingColumn = False
                                                Exit For
                                            End If
                                        End If
                                        If searchingColumn And camberIdx = graph.camberAngLength - 1 Then
                                            If currentColor.ToArgb <> graph.allResults(currentPoint.X, camberIdx).ToArgb Then
                                                If Plot_XY.distanceFormula(currentPoint.X, camberIdx, ptSecond(ptSecond.Length - 2).X, ptSecond(ptSecond.Length - 2).Y) < 5 Then
                                                    ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                    ReDim Preserve ptSecond(ptSecond.Length)
                                                    searchingColumn = False
                                                    Exit For
                                                End If
                                            Else
                                                If Not currentPoint.X = graph.slipAngLength - 1 Then
                                                    Try


                                                        If currentPoint.X <> 0 Then
                                                            If currentColor.ToArgb <> graph.allResults(currentPoint.X - 1, camberIdx).ToArgb Then
                                                                If ptSecond.Length > 2 Then
                                                                    If Plot_XY.distanceFormula(currentPoint.X, camberIdx, ptSecond(ptSecond.Length - 2).X, ptSecond(ptSecond.Length - 2).Y) < 5 Then
                                                                        ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                                        ReDim Preserve ptSecond(ptSecond.Length)
                                                                        searchingColumn = False
                                                                        Exit For
                                                                    End If

                                                                End If
                                                            End If
                                                        Else
                                                            If ptSecond.Length = 2 Then
                                                                If Plot_XY.distanceFormula(currentPoint.X, camberIdx, ptSecond(0).X, ptSecond(0).Y) < 5 Then
                                                                    ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                                    ReDim Preserve ptSecond(ptSecond.Length)
                                                                    searchingColumn = False
                                                                    Exit For
                                                                End If
                                                            End If
                                                        End If
                                                    Catch ex As Exception
                                                        Util.ShowError("Plot_XY.contourGraphThread1_2", ex)
                                                    End Try
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                            searchingColumn = True
                        Next
                        ReDim ptTempHolder(0)
                        ptTempHolder = ptFirst.Clone
                        ReDim ptFirst(0)
                        ptFirst = ptSecond.Clone
                        ReDim ptSecond(0)
                    End If
                    If ptFirst.Length < 3 Then
                        letsKeepGoing = False
                    End If
                    ' Bands need two real boundary points; with fewer, the branch below draws the
                    ' closing polygon towards the grid's right side.
                    If ptFirst.Length > 2 Then
                        ReDim Preserve ptFirst(ptFirst.Length - 2)

                        Dim newPolygonHolder2() As Point = trimPointArray(ptTempHolder)
                        Dim newPolygonHolder1() As Point = trimPointArray(ptFirst)
                        ' Plot the virtual line end-to-end
                        Dim lines(newPolygonHolder1.Length - 1) As Point
                        For i = 0 To newPolygonHolder1.Length - 1
                            lines(i).Y = CInt(yOffset - (newPolygonHolder1(i).Y * graph.camberAngInterval + graph.camberOffset) / yPerPixel)
                            lines(i).X = CInt((xOffset + (newPolygonHolder1(i).X * graph.slipAngInterval + graph.slipAngOffset - graph.slipAngOffset) / xPerPixel))
                        Next

                        Dim newPolygon(newPolygonHolder1.Length + newPolygonHolder2.Length - 1) As Point
                        Array.Reverse(newPolygonHolder2)

                        ' Plot the virtual line end-to-end
                        For i = 0 To newPolygonHolder1.Length - 1
                            newPolygon(i) = newPolygonHolder1(i)
                        Next i
                        For i = 0 To newPolygonHolder2.Length - 1
                            newPolygon(newPolygonHolder1.Length + i) = newPolygonHolder2(i)
                        Next i
                        Dim linesIP(newPolygon.Length - 1) As Point
                        For i = 0 To linesIP.Length - 1
                            linesIP(i).Y = CInt(yOffset - (newPolygon(i).Y * graph.camberAngInterval + graph.camberOffset) / yPerPixel)
                            linesIP(i).X = CInt((xOffset + (newPolygon(i).X * graph.slipAngInterval + graph.slipAngOffset - graph.slipAngOffset) / xPerPixel))
                        Next
                        gFore.FillPolygon(New SolidBrush(currentColor), linesIP)
                        gFore.DrawLines(New Pen(Color.Black), lines)
                    Else

                        If letsKeepGoing = False Then
                            Dim newPolygonHolder1() As Point = trimPointArray(ptTempHolder)
                            Dim newPolygon(1 + newPolygonHolder1.Length) As Point
                            newPolygon(0) = New Point(graph.slipAngLength, 0)
                            newPolygon(1) = New Point(graph.slipAngLength, graph.camberAngLength - 1)
                            For i As Integer = 0 To newPolygonHolder1.Length - 1
                                newPolygon(2 + i) = newPolygonHolder1(i)
                            Next
                            Dim linesIP(newPolygon.Length - 1) As Point
                            For i = 0 To linesIP.Length - 1
                                linesIP(i).Y = CInt(yOffset - (newPolygon(i).Y * graph.camberAngInterval + graph.camberOffset) / yPerPixel)
                                linesIP(i).X = CInt((xOffset + (newPolygon(i).X * graph.slipAngInterval + graph.slipAngOffset - graph.slipAngOffset) / xPerPixel))
                            Next

                            gFore.FillPolygon(New SolidBrush(currentColor), linesIP)
                            ptNadir = linesIP

                        End If
                    End If

                Loop

                Dim blackPen As Pen = New Pen(Color.Black)
                blackPen.Width = 10

                Array.Reverse(ptNadir)
                ReDim Preserve ptNadir(ptNadir.Length - 2)


                gFore.SmoothingMode = smoothing
                gFore.SetClip(clipRegion, CombineMode.Replace)
            End If
        End If

        ' Plot the axis marks
        If gBack IsNot Nothing Then
            ' X Axis
            If xTickList IsNot Nothing Then
                For Each xTick As Plot.AxisMarker In xTickList
                    If xTick.value >= fullscaling.xmin AndAlso xTick.value <= fullscaling.xmax Then
                        Dim position As Integer = CInt((xTick.value - fullscaling.xmin) / xPerPixel)
                        ' X and Y tick marks use outlinePen in this body, and grid lines a new
                        ' light-grey pen per tick.
                        gBack.DrawLine(outlinePen, bounds.X + position, bounds.Bottom, bounds.X + position, bounds.Bottom + tickSize + 1)
                        gBack.DrawString(xTick.name, gTextFont, New SolidBrush(Color.Black), New RectangleF(bounds.X + position + 1 - (maxStringWidth / 2), bounds.Bottom + tickSize + 1, maxStringWidth, tickYOffset), centerTop)

                        If renderView.ShowGrid Then
                            gBack.DrawLine(New Pen(Color.FromArgb(200, 200, 200)), bounds.X + position, bounds.Bottom - 1, bounds.X + position, bounds.Y + 1)
                        End If
                    End If
                Next xTick
            End If
            ' Y axis
            If yTickList IsNot Nothing Then
                For Each yTick As Plot.AxisMarker In yTickList
                    If yTick.value >= fullscaling.ymin AndAlso yTick.value <= fullscaling.ymax Then
                        Dim position As Integer = CInt((yTick.value - fullscaling.ymin) / yPerPixel)
                        gBack.DrawLine(outlinePen, bounds.X - tickSize, bounds.Bottom - position, bounds.X, bounds.Bottom - position)
                        gBack.DrawString(yTick.name, gTextFont, New SolidBrush(Color.Black), New RectangleF(bounds.Left - tickXOffset - 4, CInt(bounds.Bottom - position - gTextFont.Height / 2), tickXOffset, gTextFont.Height), rightMid)

                        If renderView.ShowGrid Then

                            gBack.DrawLine(New Pen(Color.FromArgb(200, 200, 200)), bounds.X + 1, bounds.Bottom - position, bounds.Right - 1, bounds.Bottom - position)
                        End If
                    End If
                Next yTick
            End If
            ' Draw the bounds
            gBack.DrawRectangle(Pens.Black, New Rectangle(bounds.X, bounds.Y, bounds.Width, bounds.Height))
        End If

        ' Blur the weightmap
        result.weightMap = BlurWeightMap(result.weightMap, weightX, weightY)
        ' With no counts added, every blurred cell is zero, the scan stops on cell (0, 0), and
        ' autoPosition would be (-1, -1).
        Dim minValue As Double = Double.PositiveInfinity
        Dim xMin As Integer
        Dim yMin As Integer
        For i As Integer = 0 To weightX - 1
            For j As Integer = 0 To weightY - 1
                If result.weightMap(i)(j) < minValue Then
                    xMin = i
                    yMin = j
                    minValue = result.weightMap(i)(j)
                End If
            Next
        Next
        result.autoPosition = New PointF(CSng(2 * xMin / CInt(weightX - 1) - 1), CSng(2 * yMin / CInt(weightY - 1) - 1))
        Dim modelMarker As Pen = New Pen(Color.Black)
        Dim camb As Integer = 1
        If ((graph.tireIndex = 0) Or (graph.tireIndex = 2)) Then
            camb = -1
        End If
        ' Example: yOffset 300, yPerPixel 0.025 and camber 1 for tireIndex 0: camb is -1, so
        ' yModel = 300 + 40 = 340.
        Dim yModel As Double = CInt((yOffset - (camb * graph.common.GetCurrentState().camber(graph.tireIndex)) / yPerPixel))
        Dim xModel2 As Double = CInt((xOffset + graph.common.GetCurrentState().slipAngle(graph.tireIndex) / xPerPixel))
        DrawContourPointAt(gFore, CInt(xModel2), CInt(yModel), modelMarker, MarkerTypes.Circle, 8)
    End Sub
    ''' <summary>
    ''' When not printing, this stores the arguments in the slot for tireIndex 0-3 and starts
    ''' that tire's thread unless one is still alive, then returns an empty GraphDisplayInfo at
    ''' once. Any other tireIndex does nothing. When printing, it draws synchronously on the
    ''' given Graphics and returns the layout. isContour is not read.
    ''' </summary>
    Public Shared Function DrawContourGraph(ByVal graph As QUASATOR_ContourGraph, ByVal renderView As QUASATOR_GraphViewSettings, ByVal gBack As Graphics, ByVal gFore As Graphics, ByVal bounds As Rectangle, Optional ByVal weightX As Integer = 7, Optional ByVal weightY As Integer = 7, Optional ByVal isContour As Boolean = True) As Plot_XY.GraphDisplayInfo
        If Not inPrinting Then
            Select Case graph.tireIndex
                Case 0
                    ' All seven arguments are stored in the slot before any thread starts, because
                    ' the thread body reads its slot as its very first step.
                    graph1 = graph
                    renderView1 = renderView
                    gBack1 = gBack
                    gFore1 = gFore
                    bounds1 = bounds
                    weightX1 = weightX
                    weightY1 = weightY
                    ' When the slot's thread is still alive, the slot is still overwritten but no
                    ' thread is started; the running thread copied its slot when it began, so
                    ' these values are read only by the next thread started for this tireIndex.
                    If contourThread1 Is Nothing Then
                        contourThread1 = New System.Threading.Thread(AddressOf contourGraphThread1)
                        contourThread1.Start()
                    ElseIf Not contourThread1.IsAlive Then
                        contourThread1 = New System.Threading.Thread(AddressOf contourGraphThread1)
                        contourThread1.Start()
                    End If
                    ' DoEvents lets the calling UI thread process pending messages straight after
                    ' the hand-off.
                    System.Windows.Forms.Application.DoEvents()

                Case 1
                    graph2 = graph
                    renderView2 = renderView
                    gBack2 = gBack
                    gFore2 = gFore
                    bounds2 = bounds
                    weightX2 = weightX
                    weightY2 = weightY
                    If contourThread2 Is Nothing Then
                        contourThread2 = New System.Threading.Thread(AddressOf contourGraphThread2)
                        contourThread2.Start()
                    ElseIf Not contourThread2.IsAlive Then
                        contourThread2 = New System.Threading.Thread(AddressOf contourGraphThread2)
                        contourThread2.Start()
                    End If
                    System.Windows.Forms.Application.DoEvents()

                Case 2
                    graph3 = graph
                    renderView3 = renderView
                    gBack3 = gBack
                    gFore3 = gFore
                    bounds3 = bounds
                    weightX3 = weightX
                    weightY3 = weightY
                    If contourThread3 Is Nothing Then
                        contourThread3 = New System.Threading.Thread(AddressOf contourGraphThread3)
                        contourThread3.Start()
                    ElseIf Not contourThread3.IsAlive Then
                        contourThread3 = New System.Threading.Thread(AddressOf contourGraphThread3)
                        contourThread3.Start()
                    End If
                    System.Windows.Forms.Application.DoEvents()
                Case 3
                    graph4 = graph
                    renderView4 = renderView
                    gBack4 = gBack
                    gFore4 = gFore
                    bounds4 = bounds
                    weightX4 = weightX
                    weightY4 = weightY
                    If contourThread4 Is Nothing Then
                        contourThread4 = New System.Threading.Thread(AddressOf contourGraphThread4)
                        contourThread4.Start()
                    ElseIf Not contourThread4.IsAlive Then
                        contourThread4 = New System.Threading.Thread(AddressOf contourGraphThread4)
                        contourThread4.Start()
                    End If
                    System.Windows.Forms.Application.DoEvents()
            End Select
            Return Nothing
        End If

        ' Printing path: the same layout and contour painting as the thread bodies, run on the
        ' caller's thread and Graphics, returning the layout it built.
        Dim result As Plot_XY.GraphDisplayInfo
        Dim fullscaling As Plot_XY.ScaledView
        Dim outerBounds As Rectangle = bounds
        Dim XTickConversion As Plot.TickConverter = graph.XTickConverter
        Dim YTickConversion As Plot.TickConverter = Nothing
        If XTickConversion Is Nothing Then XTickConversion = AddressOf DefaultXTickConverter
        If YTickConversion Is Nothing Then YTickConversion = AddressOf DefaultYTickConverter
        rightMid.Alignment = StringAlignment.Far
        rightMid.LineAlignment = StringAlignment.Center
        centerTop.Alignment = StringAlignment.Center
        centerTop.LineAlignment = StringAlignment.Near

        ' Draw the graph's surrounding rectangle
        If gBack IsNot Nothing Then
            ' outlinePen strokes the frame and tick marks in this path, as in contourGraphThread1.
            gBack.DrawRectangle(outlinePen, New Rectangle(bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1))
        End If
        bounds.Inflate(-4, -8)
        bounds.Width -= 4
        bounds = DrawGraphLabels(CType(graph, QUASATOR_GraphInterface), bounds, gBack)
        bounds.Inflate(-2, -2)

        ' Scale the graph view to plot within the bounds
        Dim tickFont As Font = graph.GetTickFont
        fullscaling = ScaleTheView(graph, renderView, bounds.Height / tickFont.Height, 10)
        ' The graph's tick font is used directly here rather than a clone.
        Dim gTextFont As Font = graph.GetTickFont()
        Dim xTickList As AxisMarker() = XTickConversion(fullscaling.xticks)
        Dim yTickList As AxisMarker() = YTickConversion(fullscaling.yticks)

        ' Compute the dimensions of the tick labels 
        Dim tickXOffset As Integer = 0
        If yTickList IsNot Nothing Then
            For Each yTick As AxisMarker In yTickList
                Dim dimension As SizeF = gBack.MeasureString(yTick.name, gTextFont)
                tickXOffset = Math.Max(tickXOffset, CInt(dimension.Width))
            Next
        End If
        tickXOffset += 2

        bounds.X += tickXOffset
        bounds.Width -= tickXOffset

        Dim tickYOffset As Integer = 0
        If xTickList IsNot Nothing Then
            For Each xTick As AxisMarker In xTickList
                Dim dimension As SizeF = gBack.MeasureString(xTick.name, gTextFont)
                tickYOffset = Math.Max(tickYOffset, CInt(dimension.Height))

                ' Make sure the last X tick label will be on the screen
                If xTick.value >= fullscaling.xmin AndAlso xTick.value <= fullscaling.xmax Then
                    Dim x1OBounds As Integer = CInt(bounds.Left + (bounds.Width * (xTick.value - fullscaling.xmin) / (fullscaling.xmax - fullscaling.xmin)))
                    If x1OBounds + dimension.Width / 2 > outerBounds.Right Then
                        bounds.Width -= CInt(x1OBounds + dimension.Width / 2 - outerBounds.Right + 2)
                    End If
                End If
            Next
        End If

        bounds.Height -= tickYOffset + 4

        ' Calculate the pixel to model scaling factor
        Dim xPerPixel As Double = (fullscaling.xmax - fullscaling.xmin) / bounds.Width
        Dim yPerPixel As Double = (fullscaling.ymax - fullscaling.ymin) / bounds.Height

        ' Calculate the offset in pixels from the top-left of the bounds
        Dim xOffset As Integer = CInt(bounds.X - fullscaling.xmin / xPerPixel)
        Dim yOffset As Integer = CInt(bounds.Y + bounds.Height + (fullscaling.ymin) / yPerPixel)

        result.xPerPixel = xPerPixel
        result.yPerPixel = yPerPixel
        result.xmin = fullscaling.xmin
        result.xmax = fullscaling.xmax
        result.ymin = fullscaling.ymin
        result.ymax = fullscaling.ymax
        result.xInc = fullscaling.xInc
        result.yInc = fullscaling.yInc
        result.xticks = fullscaling.xticks
        result.yticks = fullscaling.yticks

        'Draw a graph here
        Dim maxStringWidth As Integer = 200
        result.graphArea = bounds
        result.weightMap = New Double(weightX - 1)() {}
        For i As Integer = 0 To weightX - 1
            result.weightMap(i) = New Double(weightY - 1) {}
        Next

        Dim xIncrement As Double = (result.xmax - result.xmin) / weightX
        Dim yIncrement As Double = (result.ymin - result.ymax) / weightY
        If gFore IsNot Nothing Then
            ' Set the clip rectangle to the clipped area
            Dim clipRegion As Region = gFore.Clip
            Dim smoothing As SmoothingMode = gFore.SmoothingMode
            gFore.SetClip(bounds)

            gFore.SmoothingMode = SmoothingMode.AntiAlias
            gBack.FillRectangle(Brushes.White, bounds)


            If Not graph.CommonDataObject.GetTireObject(graph.tireIndex) Is Nothing Then
                Dim num As Integer = 0
                Dim xM As Integer = 0
                Dim xC As Integer = 0
                Dim yC As Integer = 0
                ' Rows from 1 upward are painted per column, as in threads 2 to 4.
                For i = 0 To graph.slipAngLength - 1
                    For j = 1 To graph.camberAngLength - 1
                        xC = CInt((xOffset + (i * graph.slipAngInterval + graph.slipAngOffset - graph.slipAngOffset) / xPerPixel))
                        yC = CInt((yOffset - (j * graph.camberAngInterval + graph.camberOffset) / yPerPixel))
                        Dim P As New Pen(graph.allResults(i, j))
                        ' When printing, the parent's full-screen state is not consulted; only the
                        ' primary screen's width picks 20- or 10-pixel cells.
                        If (Screen.PrimaryScreen.Bounds.Width > lateralSummaryResize) Then
                            Plot_XY.DrawContourPointAt(gFore, xC, yC, P, MarkerTypes.Square, 20)
                        Else
                            Plot_XY.DrawContourPointAt(gFore, xC, yC, P, MarkerTypes.Square, 10)
                        End If

                    Next
                Next
                Dim ptFirst(0) As Point
                Dim ptSecond(0) As Point
                Dim ptTempHolder(0) As Point
                Dim currentColor As Color = graph.allResults(0, 0)
                Dim letsKeepGoing As Boolean = True
                Dim secondCam As Integer = 0
                Dim threadOneContinue As Boolean = True
                Dim ptNadir() As Point = Nothing
                Dim isFirstRow1 As Boolean = False
                Dim firstP1 As Integer = -1
                Do While letsKeepGoing
                    Dim currentPoint As New Point(0, 0)
                    Dim j As Integer = 0
                    Dim stopLoop As Boolean = False
                    Dim searchingColumn As Boolean = True
                    If (threadOneContinue) Then
                        ' The first pass uses the colour of cell (0,0). In each column, after
                        ' the first cell of that colour, the first cell of another colour
                        ' becomes the column's boundary point; if no such cell is found, the
                        ' top row is used. searchingColumn blocks further points in the
                        ' same column.
                        currentColor = graph.allResults(0, 0)
                        Dim selectBeginningCam As Integer = -1
                        Dim selectBeginningSlip As Integer = -1
                        Dim selectStartSet As Boolean = False
                        If (selectBeginningCam = -1) Then
                            selectBeginningCam = 0
                        End If
                        If (selectBeginningSlip = -1) Then
                            selectBeginningSlip = 0
                        End If
                        For outerVal As Integer = j To graph.slipAngLength - 1
                            Dim stopWhile As Boolean = False
                            For innerVal As Integer = selectBeginningCam To graph.camberAngLength - 1
                                Try
                                    currentPoint = New Point(selectBeginningSlip, innerVal)
                                    'if the current color has never been instantiated, needs to be
                                    If (Not stopWhile) Then
                                        If currentColor.ToArgb = graph.allResults(outerVal, innerVal).ToArgb Then
                                            stopWhile = True
                                        End If
                                    End If
                                    'IF WE'VE STARTED THE CGDHUS IS HWEN EVERYTHING IS STARTED
                                    If stopWhile Then
                                        'IF THE FIRST HOLDER SIDES SECOND CAMBER ARE DIFFERENT
                                        If searchingColumn Then
                                            If currentColor.ToArgb <> graph.allResults(outerVal, innerVal).ToArgb Then
                                                If ptFirst.Length > 2 Then
                                                    If currentColor.ToArgb <> graph.allResults(currentPoint.X, innerVal).ToArgb Then
                                                        ptFirst(ptFirst.Length - 1) = New Point(outerVal, innerVal)
                                                        ReDim Preserve ptFirst(ptFirst.Length)
                                                        searchingColumn = False
                                                    End If
                                                Else
                                                    ptFirst(ptFirst.Length - 1) = New Point(outerVal, innerVal)
                                                    ReDim Preserve ptFirst(ptFirst.Length)
                                                    searchingColumn = False
                                                End If
                                                If (innerVal = 0) And (firstP1 = -1) Then
                                                    firstP1 = (outerVal)
                                                End If
                                            End If
                                        End If
                                        If searchingColumn And innerVal = (graph.camberAngLength - 1) Then
                                            ptFirst(ptFirst.Length - 1) = New Point(outerVal, innerVal)
                                            ReDim Preserve ptFirst(ptFirst.Length)
                                            searchingColumn = False
                                        End If
                                    End If
                                Catch ex As Exception
                                    Util.ShowError("Plot_XY.DrawGraphDirect_1", ex)
                                End Try
                            Next
                            searchingColumn = True
                        Next
                        If (firstP1 = -1) Then
                            threadOneContinue = False
                        Else
                            threadOneContinue = True
                        End If
                    Else
                        ' In later passes here, a recorded point sets searchingColumn false
                        ' instead of leaving the column, so no further point is recorded until the
                        ' next previous-boundary point resets it.
                        currentColor = graph.allResults(ptFirst(0).X, ptFirst(0).Y + 1)
                        For camBeginning As Integer = 0 To graph.camberAngLength - 1
                            Dim selectBeginningCam As Integer = -1
                            Dim selectBeginningSlip As Integer = -1
                            Dim selectStartSet As Boolean
                            If ptSecond.Length > 2 Then
                                Dim uncheckedColor As Color = graph.allResults(ptSecond(ptSecond.Length - 2).X, ptSecond(ptSecond.Length - 2).Y)
                                selectBeginningSlip = ptSecond(ptSecond.Length - 2).X + 1
                                selectStartSet = True
                                For lookBack As Integer = 0 To graph.camberAngLength - 1
                                    If selectStartSet Then
                                        If uncheckedColor.ToArgb = graph.allResults(selectBeginningSlip, lookBack).ToArgb Then
                                            selectBeginningCam = lookBack
                                            selectStartSet = False
                                        End If
                                    End If
                                Next
                            End If
                            If selectBeginningSlip = -1 Then
                                If camBeginning > ptFirst.Length - 1 Then
                                    Exit For
                                End If
                                selectBeginningSlip = ptFirst(camBeginning).X
                            End If
                            If selectBeginningCam = -1 Then
                                If camBeginning > ptFirst.Length - 1 Then
                                    Exit For
                                End If
                                selectBeginningCam = ptFirst(camBeginning).Y + 1
                            End If
                            For camberIdx As Integer = selectBeginningCam To graph.camberAngLength - 1
                                currentPoint = New Point(selectBeginningSlip, camberIdx)
                                If currentPoint.X < graph.slipAngLength - 1 Then
                                    If searchingColumn Then
                                        If currentColor.ToArgb <> graph.allResults(currentPoint.X, camberIdx).ToArgb Then
                                            If ptSecond.Length > 2 Then
                                                If Plot_XY.distanceFormula(currentPoint.X, camberIdx, ptSecond(ptSecond.Length - 2).X, ptSecond(ptSecond.Length - 2).Y) < 5 Then

                                                    ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                    ReDim Preserve ptSecond(ptSecond.Length)
                                                    searchingColumn = False
                                                End If
                                            Else
                                                ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                ReDim Preserve ptSecond(ptSecond.Length)
                                                searchingColumn = False
                                            End If
                                        End If
                                        If searchingColumn And camberIdx = graph.camberAngLength - 1 Then
                                            If currentColor.ToArgb <> graph.allResults(currentPoint.X, camberIdx).ToArgb Then
                                                If Plot_XY.distanceFormula(currentPoint.X, camberIdx, ptSecond(ptSecond.Length - 2).X, ptSecond(ptSecond.Length - 2).Y) < 5 Then
                                                    ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                    ReDim Preserve ptSecond(ptSecond.Length)
                                                    searchingColumn = False
                                                End If
                                            Else
                                                If Not currentPoint.X = graph.slipAngLength - 1 Then
                                                    Try


                                                        If currentPoint.X <> 0 Then
                                                            If currentColor.ToArgb <> graph.allResults(currentPoint.X - 1, camberIdx).ToArgb Then
                                                                If ptSecond.Length > 2 Then
                                                                    If Plot_XY.distanceFormula(currentPoint.X, camberIdx, ptSecond(ptSecond.Length - 2).X, ptSecond(ptSecond.Length - 2).Y) < 5 Then
                                                                        ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                                        ReDim Preserve ptSecond(ptSecond.Length)
                                                                        searchingColumn = False
                                                                    End If

                                                                End If
                                                            End If
                                                        Else
                                                            If ptSecond.Length = 2 Then
                                                                If Plot_XY.distanceFormula(currentPoint.X, camberIdx, ptSecond(0).X, ptSecond(0).Y) < 5 Then
                                                                    ptSecond(ptSecond.Length - 1) = New Point(currentPoint.X, camberIdx)
                                                                    ReDim Preserve ptSecond(ptSecond.Length)
                                                                    searchingColumn = False
                                                                End If
                                                            End If
                                                        End If
                                                    Catch ex As Exception
                                                        Util.ShowError("Plot_XY.DrawGraphDirect_2", ex)
                                                    End Try
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                            searchingColumn = True
                        Next
                        ReDim ptTempHolder(0)
                        ptTempHolder = ptFirst.Clone
                        ReDim ptFirst(0)
                        ptFirst = ptSecond.Clone
                        ReDim ptSecond(0)
                    End If
                    If ptFirst.Length < 3 Then
                        letsKeepGoing = False
                    End If
                    ' Same band drawing as the thread bodies: trimmed new boundary, then the
                    ' trimmed old boundary reversed, filled, with the new boundary outlined in
                    ' black.
                    If ptFirst.Length > 2 Then
                        ReDim Preserve ptFirst(ptFirst.Length - 2)

                        Dim newPolygonHolder2() As Point = trimPointArray(ptTempHolder)
                        Dim newPolygonHolder1() As Point = trimPointArray(ptFirst)
                        ' Plot the virtual line end-to-end
                        Dim lines(newPolygonHolder1.Length - 1) As Point
                        For i = 0 To newPolygonHolder1.Length - 1
                            lines(i).Y = CInt(yOffset - (newPolygonHolder1(i).Y * graph.camberAngInterval + graph.camberOffset) / yPerPixel)
                            lines(i).X = CInt((xOffset + (newPolygonHolder1(i).X * graph.slipAngInterval + graph.slipAngOffset - graph.slipAngOffset) / xPerPixel))
                        Next

                        Dim newPolygon(newPolygonHolder1.Length + newPolygonHolder2.Length - 1) As Point
                        Array.Reverse(newPolygonHolder2)

                        ' Plot the virtual line end-to-end
                        For i = 0 To newPolygonHolder1.Length - 1
                            newPolygon(i) = newPolygonHolder1(i)
                        Next i
                        For i = 0 To newPolygonHolder2.Length - 1
                            newPolygon(newPolygonHolder1.Length + i) = newPolygonHolder2(i)
                        Next i
                        Dim linesIP(newPolygon.Length - 1) As Point
                        For i = 0 To linesIP.Length - 1
                            linesIP(i).Y = CInt(yOffset - (newPolygon(i).Y * graph.camberAngInterval + graph.camberOffset) / yPerPixel)
                            linesIP(i).X = CInt((xOffset + (newPolygon(i).X * graph.slipAngInterval + graph.slipAngOffset - graph.slipAngOffset) / xPerPixel))
                        Next
                        gFore.FillPolygon(New SolidBrush(currentColor), linesIP)
                        gFore.DrawLines(New Pen(Color.Black), lines)
                    Else

                        If letsKeepGoing = False Then
                            Dim newPolygonHolder1() As Point = trimPointArray(ptTempHolder)
                            Dim newPolygon(1 + newPolygonHolder1.Length) As Point
                            newPolygon(0) = New Point(graph.slipAngLength, 0)
                            newPolygon(1) = New Point(graph.slipAngLength, graph.camberAngLength - 1)
                            For i As Integer = 0 To newPolygonHolder1.Length - 1
                                newPolygon(2 + i) = newPolygonHolder1(i)
                            Next
                            Dim linesIP(newPolygon.Length - 1) As Point
                            For i = 0 To linesIP.Length - 1
                                linesIP(i).Y = CInt(yOffset - (newPolygon(i).Y * graph.camberAngInterval + graph.camberOffset) / yPerPixel)
                                linesIP(i).X = CInt((xOffset + (newPolygon(i).X * graph.slipAngInterval + graph.slipAngOffset - graph.slipAngOffset) / xPerPixel))
                            Next

                            gFore.FillPolygon(New SolidBrush(currentColor), linesIP)
                            ptNadir = linesIP

                        End If
                    End If

                Loop

                Dim blackPen As Pen = New Pen(Color.Black)
                blackPen.Width = 10

                Array.Reverse(ptNadir)
                ReDim Preserve ptNadir(ptNadir.Length - 2)


                gFore.SmoothingMode = smoothing
                gFore.SetClip(clipRegion, CombineMode.Replace)
            End If
        End If

        ' Plot the axis marks
        If gBack IsNot Nothing Then
            ' X Axis
            If xTickList IsNot Nothing Then
                For Each xTick As Plot.AxisMarker In xTickList
                    If xTick.value >= fullscaling.xmin AndAlso xTick.value <= fullscaling.xmax Then
                        Dim position As Integer = CInt((xTick.value - fullscaling.xmin) / xPerPixel)
                        ' Tick marks use outlinePen, grid lines the gridPen, and Y labels the
                        ' textColor brush, all objects kept outside this method.
                        gBack.DrawLine(outlinePen, bounds.X + position, bounds.Bottom, bounds.X + position, bounds.Bottom + tickSize + 1)
                        gBack.DrawString(xTick.name, gTextFont, New SolidBrush(Color.Black), New RectangleF(bounds.X + position + 1 - (maxStringWidth / 2), bounds.Bottom + tickSize + 1, maxStringWidth, tickYOffset), centerTop)

                        If renderView.ShowGrid Then
                            gBack.DrawLine(gridPen, bounds.X + position, bounds.Bottom - 1, bounds.X + position, bounds.Y + 1)
                        End If
                    End If
                Next xTick
            End If
            ' Y axis
            If yTickList IsNot Nothing Then
                For Each yTick As Plot.AxisMarker In yTickList
                    If yTick.value >= fullscaling.ymin AndAlso yTick.value <= fullscaling.ymax Then
                        Dim position As Integer = CInt((yTick.value - fullscaling.ymin) / yPerPixel)
                        gBack.DrawLine(outlinePen, bounds.X - tickSize, bounds.Bottom - position, bounds.X, bounds.Bottom - position)
                        gBack.DrawString(yTick.name, gTextFont, textColor, New RectangleF(bounds.Left - tickXOffset - 4, bounds.Bottom - position - gTextFont.Height / 2, tickXOffset, gTextFont.Height), rightMid)

                        If renderView.ShowGrid Then

                            gBack.DrawLine(gridPen, bounds.X + 1, bounds.Bottom - position, bounds.Right - 1, bounds.Bottom - position)
                        End If
                    End If
                Next yTick
            End If
            ' Draw the bounds
            gBack.DrawRectangle(Pens.Black, New Rectangle(bounds.X, bounds.Y, bounds.Width, bounds.Height))
        End If

        ' Blur the weightmap
        result.weightMap = BlurWeightMap(result.weightMap, weightX, weightY)
        ' Nothing in this method adds counts to the weight grid, so after blurring every cell is
        ' 0, the scan keeps cell (0, 0), and autoPosition comes out as (-1, -1).
        Dim minValue As Double = Double.PositiveInfinity
        Dim xMin As Integer
        Dim yMin As Integer
        For i As Integer = 0 To weightX - 1
            For j As Integer = 0 To weightY - 1
                If result.weightMap(i)(j) < minValue Then
                    xMin = i
                    yMin = j
                    minValue = result.weightMap(i)(j)
                End If
            Next
        Next
        result.autoPosition = New PointF(CSng(2 * xMin / CInt(weightX - 1) - 1), CSng(2 * yMin / CInt(weightY - 1) - 1))
        Dim modelMarker As Pen = New Pen(Color.Black)
        Dim camb As Integer = 1
        If ((graph.tireIndex = 0) Or (graph.tireIndex = 2)) Then
            camb = -1
        End If
        ' The current-state marker is the last thing drawn on gFore, after the clip has been
        ' restored, so it may extend outside the plot area.
        Dim yModel As Double = CInt((yOffset - (camb * graph.common.GetCurrentState().camber(graph.tireIndex)) / yPerPixel))
        Dim xModel2 As Double = CInt((xOffset + graph.common.GetCurrentState().slipAngle(graph.tireIndex) / xPerPixel))
        DrawContourPointAt(gFore, CInt(xModel2), CInt(yModel), modelMarker, MarkerTypes.Circle, 8)
        Return (result)
    End Function

    ''' <summary>
    ''' Steps a StringAlignment cyclically: Inc below 0 goes Far → Center → Near → Far, otherwise
    ''' Near → Center → Far → Near. DrawGraphDirect's placement loops stop before the ends, so the
    ''' wrap-around is not reached from there.
    ''' </summary>
    Private Shared Function NextStrAlignType(ByVal StrAlign As StringAlignment, ByVal Inc As Integer) As StringAlignment
        Select Case StrAlign
            Case StringAlignment.Near
                If Inc < 0 Then Return StringAlignment.Far
                Return StringAlignment.Center
            Case StringAlignment.Center
                If Inc < 0 Then Return StringAlignment.Near
                Return StringAlignment.Far
            Case StringAlignment.Far
                If Inc < 0 Then Return StringAlignment.Center
                Return StringAlignment.Near
            Case Else
                Return StrAlign
        End Select
    End Function

    ''' <summary>
    ''' Draws an XY graph: frame, labels, scaling and tick margins as in the contour painters, then
    ''' axis marks on gBack, then every active line's polyline, markers and optional point labels on
    ''' gFore, clipped to the plot. Every point inside the axis range is counted into the weight
    ''' grid, whose blurred emptiest cell becomes autoPosition. A null gFore skips all data drawing
    ''' and still returns the layout.
    ''' </summary>
    Public Shared Function DrawGraphDirect(ByVal graph As QUASATOR_GraphInterface, ByVal renderView As QUASATOR_GraphViewSettings, ByVal gBack As Graphics, ByVal gFore As Graphics, ByVal bounds As Rectangle, Optional ByVal weightX As Integer = 7, Optional ByVal weightY As Integer = 7) As GraphDisplayInfo

        Dim result As Plot_XY.GraphDisplayInfo
        Dim fullscaling As Plot_XY.ScaledView
        Dim outerBounds As Rectangle = bounds
        Dim XTickConversion As Plot.TickConverter = graph.XTickConverter
        Dim YTickConversion As Plot.TickConverter = Nothing
        If XTickConversion Is Nothing Then XTickConversion = AddressOf DefaultXTickConverter
        If YTickConversion Is Nothing Then YTickConversion = AddressOf DefaultYTickConverter
        rightMid.Alignment = StringAlignment.Far
        rightMid.LineAlignment = StringAlignment.Center
        centerTop.Alignment = StringAlignment.Center
        centerTop.LineAlignment = StringAlignment.Near

        ' Draw the graph's surrounding rectangle
        If gBack IsNot Nothing Then
            gBack.DrawRectangle(outlinePen, New Rectangle(bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1))
        End If
        bounds.Inflate(-4, -8)
        bounds.Width -= 4
        bounds = DrawGraphLabels(graph, bounds, gBack)
        bounds.Inflate(-2, -2)

        Dim tickFont As Font = graph.GetTickFont

        ' Scale the graph view to plot within the bounds
        fullscaling = ScaleTheView(graph, renderView, bounds.Height / tickFont.Height, 10)
        ' The graph's tick font is used directly rather than cloned.
        Dim gTextFont As Font = graph.GetTickFont()
        Dim xTickList As AxisMarker() = XTickConversion(fullscaling.xticks)
        Dim yTickList As AxisMarker() = YTickConversion(fullscaling.yticks)

        ' Compute the dimensions of the tick labels 
        Dim tickXOffset As Integer = 0
        If yTickList IsNot Nothing Then
            For Each yTick As AxisMarker In yTickList
                Dim dimension As SizeF = gBack.MeasureString(yTick.name, gTextFont)
                tickXOffset = Math.Max(tickXOffset, CInt(dimension.Width))
            Next
        End If
        tickXOffset += 2

        bounds.X += tickXOffset
        bounds.Width -= tickXOffset

        Dim tickYOffset As Integer = 0
        If xTickList IsNot Nothing Then
            For Each xTick As AxisMarker In xTickList
                Dim dimension As SizeF = gBack.MeasureString(xTick.name, gTextFont)
                tickYOffset = Math.Max(tickYOffset, CInt(dimension.Height))

                ' Make sure the last X tick label will be on the screen
                If xTick.value >= fullscaling.xmin AndAlso xTick.value <= fullscaling.xmax Then
                    Dim x1OBounds As Integer = CInt(bounds.Left + (bounds.Width * (xTick.value - fullscaling.xmin) / (fullscaling.xmax - fullscaling.xmin)))
                    If x1OBounds + dimension.Width / 2 > outerBounds.Right Then
                        bounds.Width -= CInt(x1OBounds + dimension.Width / 2 - outerBounds.Right + 2)
                    End If
                End If
            Next
        End If

        bounds.Height -= tickYOffset + 4

        ' Calculate the pixel to model scaling factor
        Dim xPerPixel As Double = (fullscaling.xmax - fullscaling.xmin) / bounds.Width
        Dim yPerPixel As Double = (fullscaling.ymax - fullscaling.ymin) / bounds.Height
        ' A zero scale is reported through Util.ShowError and drawing then continues with that
        ' scale.
        If (yPerPixel = 0) Or (xPerPixel = 0) Then
            Util.ShowError("yPerPixel = 0 Or xPerPixel = 0 in DrawGraphDirect", Nothing)
        End If
        ' Calculate the offset in pixels from the top-left of the bounds
        Dim xOffset As Integer = CInt(bounds.X - fullscaling.xmin / xPerPixel)
        ' When the pixel y of model zero would not fit in an Int32, yPerPixel is recomputed as
        ' ymin / (10^7 - bounds.Y - bounds.Height), which puts yOffset at 10^7 whenever ymin is
        ' non-zero; result.yPerPixel reports the adjusted scale. Example: bounds.Y 20, height 200,
        ' ymin 1e9: yPerPixel = 1e9 / 9999780, and yOffset = 220 + 9999780 = 10^7.
        If Math.Abs(bounds.Y + bounds.Height + (fullscaling.ymin) / yPerPixel) > Int32.MaxValue Then
            yPerPixel = (fullscaling.ymin) / (10 ^ 7 - bounds.Y - bounds.Height)
        End If
        Dim yOffset As Integer = CInt(bounds.Y + bounds.Height + (fullscaling.ymin) / yPerPixel)

        result.xPerPixel = xPerPixel
        result.yPerPixel = yPerPixel
        result.xmin = fullscaling.xmin
        result.xmax = fullscaling.xmax
        result.ymin = fullscaling.ymin
        result.ymax = fullscaling.ymax
        result.xInc = fullscaling.xInc
        result.yInc = fullscaling.yInc
        result.xticks = fullscaling.xticks
        result.yticks = fullscaling.yticks

        ' Axes and grid are drawn before the data here, so when both Graphics are the same, lines
        ' and markers paint over the grid lines.
        Dim maxStringWidth As Integer = 200
        ' Plot the X axis marks
        If gBack IsNot Nothing Then
            ' X Axis
            If xTickList IsNot Nothing Then
                For Each xTick As AxisMarker In xTickList
                    ' Only ticks inside the axis range are drawn; label boxes are 200 pixels wide
                    ' centred on the tick, drawn in textColor.
                    If xTick.value >= fullscaling.xmin AndAlso xTick.value <= fullscaling.xmax Then
                        Dim position As Integer = CInt((xTick.value - fullscaling.xmin) / xPerPixel)
                        gBack.DrawLine(outlinePen, bounds.X + position, bounds.Bottom, bounds.X + position, bounds.Bottom + tickSize + 1)
                        gBack.DrawString(xTick.name, gTextFont, textColor, New RectangleF(CInt(bounds.X + position + 1 - (maxStringWidth / 2)), bounds.Bottom + tickSize + 1, maxStringWidth, tickYOffset), centerTop)

                        If renderView.ShowGrid Then
                            gBack.DrawLine(gridPen, bounds.X + position, bounds.Bottom - 1, bounds.X + position, bounds.Y + 1)
                        End If
                    End If
                Next
            End If
            ' Y axis
            If yTickList IsNot Nothing Then
                For Each yTick As Plot.AxisMarker In yTickList
                    If yTick.value >= fullscaling.ymin AndAlso yTick.value <= fullscaling.ymax Then
                        Dim position As Integer = CInt((yTick.value - fullscaling.ymin) / yPerPixel)
                        gBack.DrawLine(outlinePen, bounds.X - tickSize, bounds.Bottom - position, bounds.X, bounds.Bottom - position)
                        gBack.DrawString(yTick.name, gTextFont, textColor, New RectangleF(bounds.Left - tickXOffset - 4, CInt(bounds.Bottom - position - gTextFont.Height / 2), tickXOffset, gTextFont.Height), rightMid)

                        If renderView.ShowGrid Then
                            gBack.DrawLine(gridPen, bounds.X + 1, bounds.Bottom - position, bounds.Right - 1, bounds.Bottom - position)
                        End If
                    End If
                Next
            End If
            ' Draw the bounds
            gBack.DrawRectangle(Pens.Black, New Rectangle(bounds.X, bounds.Y, bounds.Width, bounds.Height))
        End If

        ' Reset the weightmap
        result.graphArea = bounds
        result.weightMap = New Double(weightX - 1)() {}
        For i As Integer = 0 To weightX - 1
            result.weightMap(i) = New Double(weightY - 1) {}
        Next
        ' xIncrement is the data width of one grid column; yIncrement is negative, so grid rows
        ' count down from ymax. Example: y from 0 to 70 with weightY 7 gives -10; y = 65 lands in
        ' row 0, and y = 0 gives row 7, pulled back to 6 below.
        Dim xIncrement As Double = (result.xmax - result.xmin) / weightX
        Dim yIncrement As Double = (result.ymin - result.ymax) / weightY

        ' Only draw the actual graph if a graphics handle is supplied
        If gFore IsNot Nothing Then
            ' Set the clip rectangle to the clipped area
            Dim clipRegion As Region = gFore.Clip
            Dim smoothing As SmoothingMode = gFore.SmoothingMode
            gFore.SetClip(bounds)
            gFore.SmoothingMode = SmoothingMode.AntiAlias

            ' Draw the points for each line
            For line As Integer = 0 To graph.LineCount - 1
                Dim curLine As QUASATOR_DataProviderInterface = graph.Line(line)
                If curLine.IsActive Then
                    ' IsDirty is cleared on every active line's appearance as it is drawn.
                    curLine.Appearance.IsDirty = False

                    ' Plot lines and increment weights.
                    Dim linePoints() As PointDouble = curLine.GetPoints
                    If linePoints IsNot Nothing Then
                        ' If the first point's y exceeds 10^15 in magnitude it is reported and the
                        ' points are fetched once more; the second result is used whatever it
                        ' holds.
                        If Math.Abs(linePoints(0).y) > 10 ^ 15 Then
                            Dim curLine_0_ As String = "curLine(" & CStr(0) & ")=" & Util.dFormat(linePoints(0).y, 5, 10 ^ -10)
                            Util.ShowError("DrawGraphDirect calling iLine.GetPoints(): " & curLine_0_, Nothing)
                            linePoints = curLine.GetPoints
                        End If
                        Dim curPoint(linePoints.Length - 1) As Point
                        For i As Integer = 0 To linePoints.Length - 1
                            Util.Is_Infin_NaN(linePoints(i).y, Nothing, 0)
                            curPoint(i).X = CInt(xOffset + linePoints(i).x / xPerPixel)
                            curPoint(i).Y = CInt(yOffset - linePoints(i).y / yPerPixel)
                            ' A point exactly at xmax or ymin computes an index one past the last
                            ' cell, so it is moved back inside; points outside the axis range get
                            ' negative or too-large indices and are not counted. Example: x from
                            ' -10 to 10 with weightX 7: x = 10 gives floor(20 / 2.857) = 7, moved
                            ' back to 6.
                            Dim xposition As Integer = CInt(System.Math.Floor((linePoints(i).x - result.xmin) / xIncrement))
                            Dim yPosition As Integer = CInt(System.Math.Floor((linePoints(i).y - result.ymax) / yIncrement))
                            If linePoints(i).x = result.xmax Then xposition -= 1
                            If linePoints(i).y = result.ymin Then yPosition -= 1
                            If xposition >= 0 And xposition < weightX And yPosition >= 0 And yPosition < weightY Then
                                result.weightMap(xposition)(yPosition) += 1
                            End If
                        Next i

                        ' Draw the line
                        If linePoints.Length > 1 Then
                            ' A polyline needs at least two points, so a one-point line shows only
                            ' its marker. ToeLine and ToeCSSlopeLine take color_spec as both line
                            ' and pen colour; other lines write back their current LineColor
                            ' unchanged.
                            Dim lineColor As Color = curLine.Appearance.LineColor
                            If TypeOf curLine Is ToeLine Or TypeOf curLine Is ToeCSSlopeLine Then
                                lineColor = graph.Line(line).Appearance.color_spec
                                curLine.Appearance.Pen.Color = graph.Line(line).Appearance.color_spec
                            End If
                            Try
                                curLine.Appearance.LineColor = lineColor
                                ' A line of type None draws no polyline; its markers keep the line colour.
                                If curLine.Appearance.LineType <> LineTypes.None Then gFore.DrawLines(curLine.Appearance.Pen, curPoint)
                            Catch ex As Exception
                                Util.ShowError("Plot_XY.DrawGraphDirect_3", ex)
                            End Try
                        End If
                    End If
                    ' Markers are drawn without anti-aliasing; anti-aliasing is switched back on
                    ' after each line's markers, before the next line's polyline.
                    gFore.SmoothingMode = SmoothingMode.None

                    ' Draw the markers
                    Dim format As New StringFormat
                    format.Alignment = StringAlignment.Center

                    ' Markers come from GetMarkers, separate from the polyline's points, so a line
                    ' may show markers at different positions from its vertices, or none.
                    Dim markerPts() As PointDouble = curLine.GetMarkers
                    If Not markerPts Is Nothing Then
                        ' skipLastFit marks a TireLine whose extraPoint is set; outside tire mode
                        ' its last marker is drawn as a dark blue filled circle.
                        Dim skipLastFit As Boolean = False
                        ' test case.  If the curline is a tireline
                        If TypeOf curLine Is TireLine Then
                            If (CType(curLine, TireLine).extraPoint) Then skipLastFit = True
                        End If

                        Dim allPointsSelected As Boolean = True
                        ' allPointsSelected stays true unless this is an all-points TireGraph, the
                        ' line is not a CurveFitLine, and some entry of pointsTurnedOnArray is
                        ' False. If that array is missing a message box appears: Cancel abandons
                        ' the draw and returns an empty GraphDisplayInfo, OK draws every point as
                        ' selected.
                        If TypeOf graph Is TireGraph Then
                            If (CType(graph, TireGraph).isAllPoints And Not TypeOf curLine Is CurveFitLine) Then
                                If CType(graph, TireGraph).pointsTurnedOnArray Is Nothing Then
                                    If MsgBox("pointsTurnedOnArray Is Nothing: " & Util.Clean_StackTrace(Environment.StackTrace), MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                                        Return Nothing
                                    End If
                                Else
                                    For i = 0 To CType(graph, TireGraph).pointsTurnedOnArray.Length - 1
                                        If CType(graph, TireGraph).pointsTurnedOnArray(i) = False Then
                                            allPointsSelected = False
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                        End If


                        ' Draw the markers
                        For pointNo As Integer = 0 To markerPts.Length - 1
                            ' Marker pixels use the same zero-based offsets as the polyline, so
                            ' markers sit exactly on matching line vertices.
                            Dim xCord As Integer = CInt(xOffset + markerPts(pointNo).x / xPerPixel)
                            Dim yCord As Integer = CInt(yOffset - markerPts(pointNo).y / yPerPixel)
                            Dim iLine = curLine
                            Try
                                If TypeOf graph Is TireGraph Then
                                    If (CType(graph, TireGraph).isAllPoints And Not TypeOf curLine Is CurveFitLine) Then
                                        ' With a partial selection, points switched on get a
                                        ' filled circle and the rest an open circle, both in
                                        ' the line pen, whatever the line's own marker type.
                                        ' pointsTurnedOnArray is indexed by marker number and
                                        ' read only with a partial selection. A shorter array
                                        ' then raises here, and the Catch below reports it once
                                        ' per marker.
                                        If allPointsSelected = False AndAlso CType(graph, TireGraph).pointsTurnedOnArray(pointNo) Then
                                            DrawPointAt(gFore, xCord, yCord, iLine.Appearance.Pen, MarkerTypes.Circle, iLine.Appearance.MarkerSize)
                                            If Not CType(graph, TireGraph)(1).IndexOf("All Pressures Selected") = -1 Then
                                                CType(graph, TireGraph)(1) = CType(graph, TireGraph)(1).Replace("All Pressures Selected", "User Selected Pressures")
                                            End If
                                        ElseIf allPointsSelected = False Then
                                            If Not CType(graph, TireGraph)(1).IndexOf("All Pressures Selected") = -1 Then
                                                CType(graph, TireGraph)(1) = CType(graph, TireGraph)(1).Replace("All Pressures Selected", "User Selected Pressures")
                                            End If
                                            DrawPointAt(gFore, xCord, yCord, iLine.Appearance.Pen, MarkerTypes.OpenCircle, iLine.Appearance.MarkerSize)
                                        Else
                                            ' With every point selected, markers keep the line's
                                            ' own type, size and colour.
                                            DrawPointAt(gFore, xCord, yCord, iLine.Appearance)
                                            If Not CType(graph, TireGraph)(1).IndexOf("User Selected Pressures") = -1 Then
                                                CType(graph, TireGraph)(1) = CType(graph, TireGraph)(1).Replace("User Selected Pressures", "All Pressures Selected")
                                            End If
                                        End If
                                    Else
                                        ' Curve fits of an all-points graph come here too; they leave its title alone.
                                        If Not CType(graph, TireGraph).isAllPoints And Not CType(graph, TireGraph)(1).IndexOf("User Selected Pressures") = -1 Then
                                            CType(graph, TireGraph)(1) = CType(graph, TireGraph)(1).Replace("User Selected Pressures", "All Pressures Selected")
                                        End If
                                        ' Outside tire mode only the last marker of a flagged
                                        ' TireLine changes style; in tire mode every marker uses
                                        ' the line's appearance.
                                        If Not inTireMode Then
                                            If pointNo = markerPts.Length - 1 And skipLastFit Then
                                                DrawPointAt(gFore, xCord, yCord, New Pen(Color.DarkBlue), MarkerTypes.Circle, curLine.Appearance.MarkerSize)
                                            Else
                                                DrawPointAt(gFore, xCord, yCord, curLine.Appearance)
                                            End If
                                        Else
                                            DrawPointAt(gFore, xCord, yCord, curLine.Appearance)
                                        End If
                                    End If
                                Else
                                    DrawPointAt(gFore, xCord, yCord, iLine.Appearance)
                                End If
                            Catch ex As Exception
                                Util.ShowError("Plot_XY.DrawGraphDirect", ex)
                            End Try

                            ' Draw the marker label
                            If renderView.DisplayLabels Then
                                Dim label As String = graph.GetPointLabel(markerPts(pointNo).x, markerPts(pointNo).y)
                                Dim size As SizeF = gFore.MeasureString(label, graph.GetTickFont)

                                Dim hAlign As StringAlignment = StringAlignment.Center
                                Dim vAlign As StringAlignment = StringAlignment.Center
                                Dim slopeToLeft As Double = 0
                                Dim slopeToRight As Double = 0
                                ' The first point has no left neighbour and the last no right
                                ' neighbour, so those slopes stay 0.
                                If pointNo > 0 Then slopeToLeft = (markerPts(pointNo).y - markerPts(pointNo - 1).y) / (markerPts(pointNo).x - markerPts(pointNo - 1).x) * xPerPixel / yPerPixel
                                If pointNo < markerPts.Length - 1 Then slopeToRight = (markerPts(pointNo + 1).y - markerPts(pointNo).y) / (markerPts(pointNo + 1).x - markerPts(pointNo).x) * xPerPixel / yPerPixel

                                ' A peak, rising in and falling out, puts the label above; a
                                ' valley puts it below; both centred. On a rise, a steeper left
                                ' side puts it above-left, otherwise below-right; on a fall, a
                                ' steeper left side puts it below-left, otherwise above-right.
                                If slopeToLeft > 0 And slopeToRight < 0 Then
                                    hAlign = StringAlignment.Near
                                    vAlign = StringAlignment.Center
                                ElseIf slopeToLeft < 0 And slopeToRight > 0 Then
                                    hAlign = StringAlignment.Far
                                    vAlign = StringAlignment.Center
                                ElseIf slopeToLeft > 0 Then
                                    If slopeToLeft > slopeToRight Then
                                        hAlign = StringAlignment.Near
                                        vAlign = StringAlignment.Near
                                    Else
                                        hAlign = StringAlignment.Far
                                        vAlign = StringAlignment.Far
                                    End If
                                ElseIf slopeToLeft < 0 Then
                                    If slopeToLeft < slopeToRight Then
                                        hAlign = StringAlignment.Far
                                        vAlign = StringAlignment.Near
                                    Else
                                        hAlign = StringAlignment.Near
                                        vAlign = StringAlignment.Far
                                    End If
                                End If

                                ' A flat left side then moves the label right and a flat right
                                ' side moves it left; when both are 0, the right-side rule applies
                                ' last. Example: a line's first point with a rising right side
                                ' keeps hAlign Center and gets vAlign Far, so its label sits
                                ' vertically centred to the right of the marker.
                                If slopeToLeft = 0 Then vAlign = StringAlignment.Far
                                If slopeToRight = 0 Then vAlign = StringAlignment.Near
                                ' slop is half the marker size, the gap kept between marker centre
                                ' and label: marker size 8 gives 4.
                                Dim slop As Integer = CInt(curLine.Appearance.MarkerSize / 2)
                                Dim rect As Rectangle = GetTipRect(xCord, yCord, size, vAlign, hAlign, slop)
                                ' A label below the plot is moved up one step at a time, below →
                                ' centred → above; one above the plot is moved down. Each loop
                                ' stops at the last alignment, so a label taller than the plot can
                                ' still overflow.
                                While rect.Bottom > result.graphArea.Bottom And hAlign > StringAlignment.Near
                                    hAlign = NextStrAlignType(hAlign, -1)
                                    rect = GetTipRect(xCord, yCord, size, vAlign, hAlign, slop)
                                End While
                                While rect.Y < result.graphArea.Y And hAlign < StringAlignment.Far
                                    hAlign = NextStrAlignType(hAlign, 1)
                                    rect = GetTipRect(xCord, yCord, size, vAlign, hAlign, slop)
                                End While
                                Dim hInc As Integer = 1
                                ' A label still centred both ways would cover its marker, so it is
                                ' moved to the right of the point.
                                If hAlign = StringAlignment.Center And vAlign = StringAlignment.Center Then
                                    vAlign = StringAlignment.Far
                                    rect = GetTipRect(xCord, yCord, size, vAlign, hAlign, slop)
                                    hInc = 2
                                End If
                                ' Horizontal overflow is handled the same way: past the right edge
                                ' moves the label left, past the left edge moves it right, one
                                ' step at a time.
                                While rect.Right > result.graphArea.Right And vAlign > StringAlignment.Near
                                    vAlign = NextStrAlignType(vAlign, -1)
                                    rect = GetTipRect(xCord, yCord, size, vAlign, hAlign, slop)
                                End While

                                While rect.X < result.graphArea.X And vAlign < StringAlignment.Far
                                    vAlign = NextStrAlignType(vAlign, 1)
                                    rect = GetTipRect(xCord, yCord, size, vAlign, hAlign, slop)
                                End While
                                ' Labels use the tick font and the system tooltip text colour,
                                ' drawn from the rectangle's top-left corner without wrapping.
                                gFore.DrawString(label, graph.GetTickFont, SystemBrushes.FromSystemColor(System.Drawing.SystemColors.InfoText), rect.X, rect.Y)
                            End If

                        Next
                    End If
                    gFore.SmoothingMode = SmoothingMode.AntiAlias
                End If
            Next line

            ' Restore the clip rectangle
            gFore.SmoothingMode = smoothing
            ' Restores the caller's clip and smoothing mode after all lines are drawn.
            gFore.SetClip(clipRegion, CombineMode.Replace)
        End If

        ' Blur the weightmap
        result.weightMap = BlurWeightMap(result.weightMap, weightX, weightY)
        ' Same minimum search as the contour painters. With gFore null nothing was counted, every
        ' blurred cell is zero, and cell (0, 0) wins.
        Dim minValue As Double = Double.PositiveInfinity
        Dim xMin As Integer
        Dim yMin As Integer
        For i As Integer = 0 To weightX - 1
            For j As Integer = 0 To weightY - 1
                If result.weightMap(i)(j) < minValue Then
                    xMin = i
                    yMin = j
                    minValue = result.weightMap(i)(j)
                End If
            Next
        Next
        ' The winning cell maps onto -1 to 1 as in the contour painters, but each component passes
        ' through CInt, so it is stored as -1, 0 or 1: with weightX 7, column 4 gives 2 * 4 / 6 -
        ' 1 = 0.33, stored as 0, and column 5 gives 0.67, stored as 1.
        result.autoPosition = New PointF(CInt(2 * xMin / (weightX - 1) - 1), CInt(2 * yMin / (weightY - 1) - 1))

        Return (result)
    End Function
    ''' <summary>
    ''' Places a rectangle of the given size relative to (x, y): hAlign Near puts it left of x with
    ''' a slop gap, Far right, Center centred; vAlign Near puts it above y, Far below, Center
    ''' centred. Example: x 100, y 50, size 30 × 12, hAlign Near, vAlign Far and slop 4 give X = 66,
    ''' Y = 54.
    ''' </summary>
    Private Shared Function GetTipRect(ByVal x As Integer, ByVal y As Integer, ByVal size As SizeF, ByVal hAlign As StringAlignment, ByVal vAlign As StringAlignment, ByVal slop As Integer) As Rectangle
        Dim rect As New Rectangle(0, 0, CInt(size.Width), CInt(size.Height))
        Select Case hAlign
            Case StringAlignment.Center
                rect.X = CInt(x - size.Width / 2)
            Case StringAlignment.Near
                rect.X = CInt(x - size.Width - slop)
            Case StringAlignment.Far
                rect.X = x + slop
        End Select
        Select Case vAlign
            Case StringAlignment.Center
                rect.Y = CInt(y - size.Height / 2)
            Case StringAlignment.Near
                rect.Y = CInt(y - size.Height - slop)
            Case StringAlignment.Far
                rect.Y = y + slop
        End Select
        Return (rect)
    End Function

    ''' <summary>
    ''' Each output cell sums every input cell weighted by 1 / (distance + 1), spreading counts over
    ''' the whole grid with weight falling off by distance. Cost grows with the square of the cell
    ''' count: 7 × 7 gives 2401 terms. Example: a single count at (0,0) yields 1 at (0,0), 0.5 at
    ''' (1,0) and about 0.414 at (1,1). The input map is left unmodified.
    ''' </summary>
    Private Shared Function BlurWeightMap(ByVal map As Double()(), ByVal xdim As Integer, ByVal ydim As Integer) As Double()()
        ' Blur the weightmap
        Dim newmap As Double()() = New Double(xdim - 1)() {}
        For i As Integer = 0 To xdim - 1
            newmap(i) = New Double(ydim - 1) {}
        Next
        For i As Integer = 0 To xdim - 1
            For j As Integer = 0 To ydim - 1
                For k As Integer = 0 To xdim - 1
                    For l As Integer = 0 To ydim - 1
                        Dim ydist As Integer = l - j
                        Dim xdist As Integer = k - i
                        Dim dist As Double = System.Math.Sqrt(ydist * ydist + xdist * xdist)
                        Dim val As Double = 1 / (dist + 1)
                        newmap(i)(j) += map(k)(l) * val
                    Next l
                Next k
            Next j
        Next i
        Return (newmap)
    End Function
    ''' <summary>
    ''' Draws a legend sample: a horizontal line across the middle of bounds in the given dash style
    ''' and width, then the marker at the centre in the same colour. LineTypes.None or a negative
    ''' value draws the marker alone. Smoothing is turned off while drawing and restored after, and
    ''' the clip is set back to what it was on entry.
    ''' </summary>
    Public Shared Sub DrawLineMarkerDisplay(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal lineType As LineTypes, ByVal markerType As MarkerTypes, ByVal markerSize As Integer, ByVal clr As Color, Optional ByVal lineWidth As Integer = 2)
        Dim clip As Region = g.Clip
        Dim smoothing As SmoothingMode = g.SmoothingMode
        g.SmoothingMode = SmoothingMode.None
        Dim iPen As New Pen(clr, lineWidth)
        Dim yValue As Integer = CInt((bounds.Height) / 2 + bounds.Top)
        If lineType >= 0 AndAlso lineType <> LineTypes.None Then
            ' The cast relies on every LineTypes member below None sharing DashStyle's numbering.
            iPen.DashStyle = CType(lineType, DashStyle)
            g.DrawLine(iPen, bounds.Left, yValue, bounds.Right, yValue)
        End If
        ' The marker takes only the colour from iPen; DrawPointAt draws it with a one-pixel solid
        ' pen whatever lineWidth is.
        DrawPointAt(g, CInt(bounds.Left + (bounds.Width / 2)), yValue, iPen, markerType, markerSize)
        g.SmoothingMode = smoothing
        g.SetClip(clip, CombineMode.Replace)
    End Sub
    ''' <summary>
    ''' Appearance overload: takes line type, marker type, marker size, colour and line width from
    ''' the line's appearance.
    ''' </summary>
    Public Shared Sub DrawLineMarkerDisplay(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal line As QUASATOR_LineAppearanceInterface)
        DrawLineMarkerDisplay(g, bounds, line.LineType, line.MarkerType, line.MarkerSize, line.LineColor, line.LineWidth)
    End Sub
    Public Shared ReadOnly Property NumLineTypes() As Integer
        Get
            Return (LineType.Length)
        End Get
    End Property
    Public Shared ReadOnly Property NumMarkerTypes() As Integer
        Get
            Return (MarkerType.Length)
        End Get
    End Property
    ''' <summary>
    ''' Pairs a marker type with a line type for property editing; the attributes attach the
    ''' converter and editor below, so a property grid can expand the pair and paint a preview of
    ''' it. The properties and the public fields read and write the same storage.
    ''' </summary>
    <TypeConverter(GetType(MarkerLineType_Converter)), Editor(GetType(MarkerLineType_Editor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Structure MarkerLineType
        <Browsable(True)>
        Public Property Marker() As MarkerTypes
            Get
                Return (_marker)
            End Get
            Set(ByVal Value As MarkerTypes)
                _marker = Value
            End Set
        End Property
        <Browsable(True)>
        Public Property LineType() As LineTypes
            Get
                Return (_linetype)
            End Get
            Set(ByVal Value As LineTypes)
                _linetype = Value
            End Set
        End Property
        Public _marker As MarkerTypes
        Public _linetype As LineTypes
    End Structure
    Public Class MarkerLineType_Converter
        Inherits System.ComponentModel.TypeConverter

        ''' <summary>
        ''' Reporting property support lets a property grid show Marker and LineType as child rows
        ''' under the pair.
        ''' </summary>
        Public Overrides Function GetPropertiesSupported(ByVal context As ITypeDescriptorContext) As Boolean
            Return (True)
        End Function

        ''' <summary>
        ''' The child rows are the value's own properties filtered by the requested attributes, read
        ''' without a custom type descriptor.
        ''' </summary>
        Public Overrides Function GetProperties(ByVal context As ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As PropertyDescriptorCollection
            Return (TypeDescriptor.GetProperties(value, attributes, True))
        End Function

        Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
            ' Conversion to String gives Nothing, so the grid shows no text for the pair beside
            ' its painted preview.
            If destinationType Is GetType(String) Then Return Nothing
            Return MyBase.ConvertTo(context, culture, value, destinationType)
        End Function
    End Class
    Public Class MarkerLineType_Editor
        Inherits UITypeEditor
        ''' <summary>
        ''' Tells the property grid that this editor paints a preview of the value.
        ''' </summary>
        Public Overrides Function GetPaintValueSupported(ByVal context As ITypeDescriptorContext) As Boolean
            Return (True)
        End Function
        Public Overrides Sub PaintValue(ByVal e As PaintValueEventArgs)
            Dim value As Object = e.Value
            Dim markerLine As MarkerLineType
            ' A missing value paints the default pair: marker None and LineTypes 0, which is a
            ' solid line.
            If value Is Nothing Then
                Dim temp As New MarkerLineType
                markerLine = temp
            Else
                markerLine = CType(value, MarkerLineType)
            End If


            ' The preview uses marker size 10, the first entry of Plot.Colors, and the default
            ' line width of 2.
            DrawLineMarkerDisplay(e.Graphics, e.Bounds, markerLine.LineType, markerLine.Marker, 10, Plot.Colors(0))

        End Sub
    End Class
End Class
