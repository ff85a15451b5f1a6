''' <summary>
''' Draws a bar chart of a graph's named points, with bars running either horizontally from a
''' vertical zero line or vertically from a horizontal one. Each draw method outlines the bounds and
''' calls DrawGraphLabels to draw the titles and axis label and take their space. It then calls
''' ScaleTheView for the axis range and ticks, and passes the ticks through the graph's tick
''' converter (or DefaultTickConverter) to get labelled markers. An iterative fitting loop then
''' shrinks the plot span until every bar's data label fits beside its bar. Ticks and gridlines go
''' to gBack, bars and labels to gFore, and the returned GraphDisplayInfo lets callers map pixels
''' back to values; the shared Plot.rightMid and Plot.centerTop formats are changed as a side
''' effect.
''' </summary>
Public Class Plot_Pareto
    Inherits Plot

#Region " Graph Display Information Structure "
    ''' <summary>
    ''' Result of a draw call: the final plot rectangle, its orientation and the axis scale used, so
    ''' a caller can convert between pixels and values.
    ''' </summary>
    Public Structure GraphDisplayInfo
        Dim graphArea As Rectangle
        Dim horizontal As Boolean
        ''' <summary>
        ''' Axis units per pixel along the value axis; e.g. a span of -10..30 over 400 pixels gives
        ''' 0.1.
        ''' </summary>
        Dim valuePerPixel As Double
        Dim min As Double
        Dim max As Double
        Dim inc As Double
        Dim ticks() As Double
    End Structure

    ''' <summary>
    ''' Axis range and tick spacing computed by ScaleTheView before any pixel layout happens.
    ''' </summary>
    Private Structure ScaledView
        Dim min As Double
        Dim max As Double
        Dim inc As Double
        Dim ticks() As Double
    End Structure

#End Region

#Region " Private Shared Methods - ScaleTheView "
    ''' <summary>
    ''' Computes the value-axis range from the points, then rounds it and picks a tick increment
    ''' through Plot helpers; tickLimit is an upper bound on tick count and is clamped to 13.
    ''' </summary>
    Private Shared Function ScaleTheView(ByVal graph As QUASATOR_ParetoInterface, Optional ByVal tickLimit As Integer = 10) As ScaledView

        ' With no points there is nothing to scale, so a fixed -1..1 axis with 0.1 steps is
        ' returned.
        If (graph.PointCount = 0) Then
            Dim BadView As ScaledView
            With BadView
                .min = -1
                .max = 1
                .inc = 0.1
                .ticks = Plot.CalculateTickArray(-1, 1, 0.1, False)
            End With
            Return BadView
        End If

        ' Both limits start at zero, so the range always contains zero and every bar can be drawn
        ' from a zero baseline; e.g. values 3 and 7 give 0..7.
        Dim min As Double = 0.0
        Dim max As Double = 0.0
        Dim inc As Double
        Dim temp() As Double

        For pt As Integer = 0 To graph.PointCount - 1
            Try
                min = Math.Min(min, graph.Point(pt).Value)
                max = Math.Max(max, graph.Point(pt).Value)
            Catch e As Exception
                min = 0.0
                max = 0.0
            End Try
        Next

        ' A zero-width range (e.g. all values zero) is opened to -0.5..0.5 so later divisions by
        ' the span stay finite.
        If (max - min = 0) Then
            max += 0.5
            min -= 0.5
        Else
            ' Otherwise each non-zero end is pushed out by a thousandth of the span, e.g. 0..7
            ' becomes 0..7.007, leaving the zero end exactly on zero.
            Dim ajust As Double = (max - min) / 1000.0
            If min <> 0 Then min -= ajust
            If max <> 0 Then max += ajust
        End If

        ReDim temp(1)
        Try
            ' The two flags tell Plot.CalculateAxis which end sits exactly on zero.
            temp = Plot.CalculateAxis(min, max, min = 0, max = 0)
        Catch ex As Exception
            Util.ShowError("Plot_Pareto.ScaleTheView", ex)
        End Try

        min = temp(0)
        max = temp(1)

        If (tickLimit > 13) Then tickLimit = 13

        ' The tick budget passed on is three less than tickLimit; a zero result falls back to ten
        ' equal steps.
        inc = Plot.FindIntegerTicks(min, max, tickLimit - 3, 3, True)
        If (inc = 0) Then
            inc = (max - min) / 10.0
        End If

        Dim View As ScaledView
        With View
            .min = min
            .max = max
            .inc = inc
            .ticks = Plot.CalculateTickArray(min, max, inc, False)
        End With
        Return View

    End Function
#End Region

#Region " Private Shared Methods - DrawGraphLabels "
    ''' <summary>
    ''' Integer-rectangle wrapper: forwards to the RectangleF overload and converts the remaining
    ''' area back with CInt rounding.
    ''' </summary>
    Private Shared Function DrawGraphLabels( _
        ByVal graph As QUASATOR_ParetoInterface, _
        ByVal rc As Rectangle, _
        ByVal g As Graphics, _
        Optional ByVal horizontal As Boolean = True) As Rectangle

        Dim temp As RectangleF = DrawGraphLabels( _
            graph, _
            New RectangleF(rc.X, rc.Y, rc.Width, rc.Height), _
            g, horizontal)

        Dim ret As New Rectangle( _
            CInt(temp.X), CInt(temp.Y), CInt(temp.Width), _
            CInt(temp.Height))

        Return ret

    End Function

    ''' <summary>
    ''' Draws each title line centred at the top and the axis label on the side of the value axis,
    ''' shrinking rc past each one; the returned rectangle is the space left for the plot.
    ''' </summary>
    Private Shared Function DrawGraphLabels( _
        ByVal graph As QUASATOR_ParetoInterface, _
        ByVal rc As RectangleF, _
        ByVal g As Graphics, _
        Optional ByVal horizontal As Boolean = True) As RectangleF

        Dim format As New StringFormat
        format.Alignment = StringAlignment.Center

        Dim drawString As String
        Dim titleFont As Font
        Dim useFont As Font
        Dim ss As SizeF

        Dim yLabel As String = graph.AxisLabel
        ' The caller's smoothing mode is saved here and restored before returning.
        Dim hMode As Drawing2D.SmoothingMode = g.SmoothingMode
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        For Label As Integer = 0 To graph.TitleLineCount - 1

            drawString = graph(Label)
            titleFont = graph.GetTitleFont(Label)

            If Label = 1 Then titleFont = graph.GetSubtitleFont()

            If titleFont IsNot Nothing And drawString IsNot Nothing AndAlso drawString.Length > 0 Then
                g.DrawString(drawString, titleFont, Plot.titleColor, rc, format)
                ss = g.MeasureString(drawString, titleFont, New SizeF(rc.Width, rc.Height))

                ' Each drawn line moves the top of rc down by its measured height, so the next
                ' line is stacked underneath.
                rc.Y += ss.Height
                rc.Height -= ss.Height
            End If

        Next

        useFont = graph.GetAxisLabelFont()

        ' In horizontal mode values run along the bottom, so the label sits under the plot area
        ' and only the height shrinks.
        If horizontal Then

            If Len(yLabel) > 0 Then
                ss = g.MeasureString(yLabel, useFont, New SizeF(rc.Width, rc.Height))
                g.DrawString(yLabel, useFont, Plot.axisLabelsColor, _
                    New RectangleF(rc.X, rc.Height + rc.Y - ss.Height, rc.Width, ss.Height), format)
                rc.Height -= ss.Height
            End If

        Else

            If Len(yLabel) > 0 Then

                ' The origin moves to the bottom-left corner and rotates -90 degrees, so the
                ' label, laid out in a box rc.Height wide, reads upward along the left edge.
                g.TranslateTransform(rc.X, rc.Height + rc.Y)
                g.RotateTransform(CSng(-90))
                g.DrawString(yLabel, useFont, Plot.axisLabelsColor, New RectangleF(0, 0, rc.Height, rc.Width), format)
                ss = g.MeasureString(yLabel, useFont, New SizeF(rc.Height, rc.Width))
                ' The transforms are undone in reverse order so later drawing on g is not rotated;
                ' the measured line height is then taken off the left side.
                g.RotateTransform(90)
                g.TranslateTransform(-rc.X, -rc.Height - rc.Y)
                rc.X += ss.Height
                rc.Width -= ss.Height

            End If

        End If

        g.SmoothingMode = hMode
        format.Dispose()

        Return rc

    End Function
#End Region

#Region " Graph Tick Converter "
    ''' <summary>
    ''' Default tick converter: one marker per tick value, named with Plot.AxisNum using the "x"
    ''' format.
    ''' </summary>
    Public Shared Function DefaultTickConverter(ByVal values() As Double) As Plot.AxisMarker()
        Dim markers(values.Length - 1) As Plot.AxisMarker
        For i As Integer = 0 To values.Length - 1
            markers(i).value = values(i)
            markers(i).name = Plot.AxisNum(values(i), "x")
        Next
        Return markers
    End Function
#End Region

#Region " Public Shared Methods - DrawGraphDirect "

    ''' <summary>
    ''' Picks the horizontal or vertical layout and draws both background and foreground onto the
    ''' same Graphics.
    ''' </summary>
    Public Shared Function DrawGraphDirect( _
        ByVal graph As QUASATOR_ParetoInterface, _
        ByVal g As Graphics, _
        ByVal bounds As Rectangle, Optional ByVal horizontal As Boolean = True) As Plot_Pareto.GraphDisplayInfo
        If horizontal Then Return DrawGraphDirect_Horizontal(graph, g, g, bounds, 7, 7) Else Return DrawGraphDirect_Vertical(graph, g, g, bounds, 7, 7)
    End Function

    Public Shared Function DrawGraphDirect_Horizontal(ByVal graph As QUASATOR_ParetoInterface, ByVal g As Graphics, ByVal bounds As Rectangle) As Plot_Pareto.GraphDisplayInfo
        Return DrawGraphDirect_Horizontal(graph, g, g, bounds, 7, 7)
    End Function

    ''' <summary>
    ''' Horizontal layout: bars stacked bottom to top, each spanning from the zero line to its
    ''' value, with the data label at the bar's outer end.
    ''' </summary>
    Public Shared Function DrawGraphDirect_Horizontal( _
        ByVal graph As QUASATOR_ParetoInterface, _
        ByVal gBack As Graphics, _
        ByVal gFore As Graphics, _
        ByVal bounds As Rectangle, Optional ByVal weightX As Integer = 7, Optional ByVal weightY As Integer = 7) As GraphDisplayInfo

        Dim Info As GraphDisplayInfo

        Dim previewLabelFont As Font = graph.GetDataLabelFont()
        ' The original, unshrunk bounds stay in previewBounds; the label-fitting steps below
        ' measure against its edges.
        Dim previewBounds As Rectangle = bounds

        Dim tickConverter As Plot.TickConverter = graph.TickConverter
        If tickConverter Is Nothing Then tickConverter = New Plot.TickConverter(AddressOf DefaultTickConverter)

        Plot.rightMid.Alignment = StringAlignment.Far
        Plot.rightMid.LineAlignment = StringAlignment.Center

        Plot.centerTop.Alignment = StringAlignment.Center
        Plot.centerTop.LineAlignment = StringAlignment.Near

        ' Width and height are reduced by one because DrawRectangle includes the far edge pixel.
        If gBack IsNot Nothing Then gBack.DrawRectangle(Plot.outlinePen, New Rectangle(bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1))

        bounds.Inflate(-8, -8)
        bounds.Width -= 4
        bounds = DrawGraphLabels(graph, bounds, gBack, True)

        bounds.Inflate(-4, -4)
        ' Room below the plot is reserved for the tick marks.
        bounds.Height -= Plot.tickSize

        Dim tickFont As Font = graph.GetTickFont()
        Dim view As ScaledView = ScaleTheView(graph, 10)
        Dim tickFontReal As Font = graph.GetTickFont()
        Dim marks() As Plot.AxisMarker = tickConverter(view.ticks)

        Try
            Dim rc As SizeF
            Dim maxh As Integer = 0
            If (marks IsNot Nothing) Then
                For Each mark As Plot.AxisMarker In marks
                    rc = gBack.MeasureString(mark.name, tickFontReal)
                    maxh = CInt(Math.Max(maxh, rc.Height))
                    ' A tick label centred on its tick that would pass the outer right edge
                    ' shrinks the plot by the overrun plus 2; e.g. a 40-pixel label at x=500
                    ' reaches 520, so with a right edge of 510 the width drops by 12.
                    If (mark.value >= view.min) AndAlso (mark.value <= view.max) Then
                        Dim v As Integer = CInt(bounds.Left + bounds.Width * (mark.value - view.min) / (view.max - view.min))
                        If (v + (rc.Width / 2.0!)) > previewBounds.Right Then bounds.Width = CInt(bounds.Width - ((v + (rc.Width / 2.0!) - previewBounds.Right) + 2.0!))
                    End If
                Next
            End If

            ' The tallest tick label plus 4 pixels is reserved under the tick marks.
            bounds.Height -= maxh + 4
            Dim space As Integer = 2
            Dim bottom As Integer = bounds.Width
            Dim left As Integer = bounds.X
            Dim nLabels As Integer = graph.PointCount
            Dim lbls(nLabels - 1) As String
            Dim barWidth(nLabels - 1) As Integer
            Dim pct(nLabels - 1) As Double
            Dim v2(nLabels - 1) As Double
            For i As Integer = 0 To nLabels - 1
                v2(i) = graph.Point(i).Value
                lbls(i) = graph.Point(i).Name
                ' pct is how far along the axis span a value lies, from 0 at view.min to 1 at
                ' view.max.
                pct(i) = (v2(i) - view.min) / (view.max - view.min)
                ' Label widths are measured against one row's height, bounds.Height / PointCount,
                ' because each bar gets one equal row.
                barWidth(i) = Plot.MinStringWidth(gFore, lbls(i), previewLabelFont, CInt(bounds.Height / graph.PointCount))
            Next

            Dim right As Double
            Dim bExpanded, bShrunk As Boolean
            ' Fitting loop: left is the plot's left edge and bottom its width; passes repeat until
            ' no label forces a change, and each change only moves left right or makes bottom
            ' smaller.
            Do
                bExpanded = False : bShrunk = False
                For pt As Integer = 0 To nLabels - 1
                    right = barWidth(pt) + space
                    ' A non-positive bar ends at left + bottom * pct with its label to its left,
                    ' so the label needs right pixels between previewBounds.Left and that end.
                    If (v2(pt) <= 0) Then
                        Dim newleft As Integer = CInt(previewBounds.Left + right - (bottom * pct(pt)))
                        If (newleft > left) Then
                            bottom -= (newleft - left)
                            left = newleft
                            bExpanded = True
                        End If
                    Else
                        Dim newright As Integer
                        Try
                            ' For a positive bar, this is the widest plot whose bar end plus label
                            ' still stays inside previewBounds; e.g. width 400, left offset 20 and
                            ' label 50 at pct 1 give 330.
                            newright = CInt((previewBounds.Width - right - (left - previewBounds.Left)) / pct(pt))
                        Catch ex As Exception
                            ' A pct of zero makes the division infinite, and CInt then throws, so
                            ' such a point sets no limit.
                            newright = Integer.MaxValue
                        End Try
                        If newright < bottom Then
                            bottom = newright
                            bShrunk = True
                        End If
                    End If
                Next
            Loop While bExpanded Or bShrunk

            bounds.X = left
            bounds.Width = bottom
            Dim yScale As Double = (view.max - view.min) / bounds.Width
            ' yZero is the pixel x of value zero; e.g. min -10 with 0.1 per pixel puts it 100
            ' pixels right of bounds.X.
            Dim yZero As Integer = CInt(bounds.X - (view.min / yScale))
            Dim forceGridLines As Integer = 200

            If gBack IsNot Nothing Then
                If (marks IsNot Nothing) Then
                    For Each mark As Plot.AxisMarker In marks
                        If (mark.value >= view.min) AndAlso (mark.value <= view.max) Then
                            Dim pos As Integer = CInt((mark.value - view.min) / yScale)
                            gBack.DrawLine(Plot.outlinePen, _
                                bounds.X + pos, bounds.Bottom, bounds.X + pos, bounds.Bottom + Plot.tickSize + 1)
                            ' The tick label is centred in a 200-pixel-wide box under its tick.
                            gBack.DrawString(mark.name, tickFontReal, Plot.textColor, _
                                New RectangleF(bounds.X + pos + 1 - (forceGridLines / 2.0!), bounds.Bottom + Plot.tickSize + 1, forceGridLines, maxh), Plot.centerTop)
                            gBack.DrawLine(Plot.gridPen, _
                                bounds.X + pos, bounds.Bottom - 1, bounds.X + pos, bounds.Y + 1)
                        End If
                    Next
                End If
            End If

            If gFore IsNot Nothing Then

                gFore.DrawRectangle(Plot.gridPen, bounds)

                Dim oldClip As Region = gFore.Clip
                Dim oldSmooth As Drawing2D.SmoothingMode = gFore.SmoothingMode

                gFore.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

                Dim fillBrush As New SolidBrush(Color.White)
                Dim sf As New StringFormat

                sf.LineAlignment = StringAlignment.Center

                Dim rcBar As Rectangle
                Dim lastTop As Integer = bounds.Bottom
                Dim thisTop As Single
                Dim temp As RectangleF
                Dim pt As QUASATOR_ParetoPoint
                Dim realValue As Double

                For pt2 As Integer = 0 To graph.PointCount - 1
                    pt = graph.Point(pt2)
                    realValue = pt.Value

                    rcBar.X = yZero
                    rcBar.Width = CInt(realValue / yScale)
                    If rcBar.Width < 0 Then
                        rcBar.X += rcBar.Width
                        rcBar.Width = -rcBar.Width
                    End If

                    ' Row edges are fractional; flooring the top and ceiling the height lets
                    ' adjacent rows touch or overlap by a pixel instead of leaving gaps.
                    thisTop = CSng(bounds.Bottom - (bounds.Height * (pt2 + 1)) / graph.PointCount)
                    rcBar.Y = CInt(Math.Floor(thisTop))
                    rcBar.Height = CInt(Math.Ceiling(lastTop - thisTop))
                    lastTop = rcBar.Y

                    fillBrush.Color = pt.Color

                    gFore.FillRectangle(fillBrush, rcBar)
                    gFore.DrawRectangle(Pens.Black, rcBar)

                    temp.Y = rcBar.Y
                    temp.Height = rcBar.Height
                    ' The label box is twice the measured label width, on the outer side of the
                    ' bar: right and near-aligned for positive values, left and far-aligned
                    ' otherwise, matching the sides the fitting loop allowed for.
                    temp.Width = 2 * barWidth(pt2)
                    If pt.Value > 0 Then
                        temp.X = rcBar.X + rcBar.Width + space
                        sf.Alignment = StringAlignment.Near
                    Else
                        temp.X = rcBar.X - space - temp.Width
                        sf.Alignment = StringAlignment.Far
                    End If

                    gFore.DrawString(lbls(pt2), previewLabelFont, Brushes.Black, temp, sf)
                    gFore.SmoothingMode = Drawing2D.SmoothingMode.None

                Next

                gFore.SmoothingMode = oldSmooth
                ' The saved clip region is put back before it is disposed.
                gFore.SetClip(oldClip, Drawing2D.CombineMode.Replace)
                oldClip.Dispose()
                fillBrush.Dispose()
                sf.Dispose()
                ' The value axis line is drawn last so it lies over the bar ends.
                gFore.DrawLine(Plot.outlinePen, bounds.Left, bounds.Bottom, bounds.Right, bounds.Bottom)

            End If

            ' Info is only filled after everything above succeeds; on an exception the error is
            ' shown and a default Info is returned.
            Info.min = view.min
            Info.max = view.max
            Info.inc = view.inc
            Info.ticks = view.ticks
            Info.graphArea = bounds
            Info.horizontal = True
            Info.valuePerPixel = yScale
        Catch ex As Exception
            Util.ShowError("DrawGraphDirect_Horizontal", ex)
        End Try

        Return Info

    End Function

    Public Shared Function DrawGraphDirect_Vertical(ByVal graph As QUASATOR_ParetoInterface, ByVal g As Graphics, ByVal bounds As Rectangle) As Plot_Pareto.GraphDisplayInfo
        Return DrawGraphDirect_Vertical(graph, g, g, bounds, 7, 7)
    End Function

    ''' <summary>
    ''' Vertical layout: bars placed left to right in equal columns, each rising or falling from the
    ''' zero line, with data labels above positive bars and below the rest.
    ''' </summary>
    Public Shared Function DrawGraphDirect_Vertical( _
        ByVal graph As QUASATOR_ParetoInterface, _
        ByVal gBack As Graphics, _
        ByVal gFore As Graphics, _
        ByVal bounds As Rectangle, Optional ByVal weightX As Integer = 7, Optional ByVal weightY As Integer = 7) As GraphDisplayInfo

        Dim previewLabelFont As Font = graph.GetDataLabelFont()
        Dim previewBounds As Rectangle = bounds

        Dim tickConverter As Plot.TickConverter = graph.TickConverter
        If tickConverter Is Nothing Then tickConverter = New Plot.TickConverter(AddressOf DefaultTickConverter)

        Plot.rightMid.Alignment = StringAlignment.Far
        Plot.rightMid.LineAlignment = StringAlignment.Center

        Plot.centerTop.Alignment = StringAlignment.Center
        Plot.centerTop.LineAlignment = StringAlignment.Near

        If gBack IsNot Nothing Then gBack.DrawRectangle(Plot.outlinePen, New Rectangle(bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1))

        bounds.Inflate(-8, -8)
        bounds.Width -= 4
        bounds = DrawGraphLabels(graph, bounds, gBack, False)

        bounds.Inflate(-4, -4)
        ' Room on the left is reserved for tick marks.
        bounds.Width -= Plot.tickSize
        bounds.X += Plot.tickSize

        Dim tickFont As Font = graph.GetTickFont()

        ' The tick budget is about one tick per tick-font line of plot height, and ScaleTheView
        ' caps it at 13.
        Dim view As ScaledView = ScaleTheView(graph, CInt(bounds.Height / tickFont.Height))

        Dim tickFontReal As Font = graph.GetTickFont()
        Dim marks() As Plot.AxisMarker = tickConverter(view.ticks)
        Dim rc As SizeF
        Dim maxw As Integer = 0
        Dim maxh As Integer = 0

        If (marks IsNot Nothing) Then
            For Each mark As Plot.AxisMarker In marks
                rc = gBack.MeasureString(mark.name, tickFontReal)
                maxw = CInt(Math.Max(maxw, rc.Width))
            Next
        End If

        ' The widest tick label plus 2 pixels is reserved left of the plot for the right-aligned
        ' tick labels.
        maxw = maxw + 2
        bounds.X += maxw
        bounds.Width -= maxw

        Dim space As Integer = 2
        Dim bottom As Integer = bounds.Height
        Dim top As Integer = 0
        Dim nLabels As Integer = graph.PointCount
        Dim barWidth As Integer = 0
        ' Each column gets an equal share of the width; labels are wrapped to that width when
        ' measured.
        If nLabels > 0 Then barWidth = CInt(bounds.Width / nLabels)
        Dim lbls(nLabels - 1) As String
        Dim labelHeight(nLabels - 1) As Integer
        Dim pct(nLabels - 1) As Double
        Dim v(nLabels - 1) As Double

        For i As Integer = 0 To nLabels - 1
            v(i) = graph.Point(i).Value
            lbls(i) = graph.Point(i).Name
            ' Here pct runs from 0 at view.max to 1 at view.min, i.e. the fraction of the height
            ' down from the top.
            pct(i) = (view.max - v(i)) / (view.max - view.min)
            rc = gFore.MeasureString(lbls(i), previewLabelFont, barWidth)
            labelHeight(i) = CInt(rc.Height)
        Next

        Dim previewClient As Rectangle = bounds
        Dim right As Double
        Dim bExpanded, bShrunk As Boolean
        ' Fitting loop: top is the offset from bounds.Y and bottom the plot height; positive bars
        ' need label room above their top at top + bottom * pct, others need room below their end
        ' within previewClient.
        Do
            bExpanded = False : bShrunk = False
            For pt As Integer = 0 To nLabels - 1
                right = labelHeight(pt) + space
                If (v(pt) > 0) Then
                    ' If the label would poke above the plot, top is pushed down and the height
                    ' cut by the same amount; the next pass recomputes the bar positions with the
                    ' new height.
                    Dim newTop As Integer = CInt(right - (bottom * pct(pt)))
                    If (newTop > top) Then
                        bottom -= (newTop - top)
                        top = newTop
                        bExpanded = True
                    End If
                Else
                    Dim newBottom As Integer
                    Try
                        newBottom = CInt((previewClient.Height - right - top) / pct(pt))
                    Catch ex As Exception
                        newBottom = Integer.MaxValue
                    End Try
                    If newBottom < bottom Then
                        bottom = newBottom
                        bShrunk = True
                    End If
                End If
            Next

        Loop While bExpanded Or bShrunk

        bounds.Y += top
        bounds.Height = bottom

        Dim yScale As Double = (view.max - view.min) / bounds.Height
        ' yZero is the pixel y of value zero; e.g. span -10..30 over 400 pixels puts it 100 pixels
        ' above the bottom.
        Dim yZero As Integer = CInt(bounds.Y + bounds.Height + (view.min / yScale))

        If gBack IsNot Nothing Then
            If (marks IsNot Nothing) Then
                For Each mark As Plot.AxisMarker In marks
                    If (mark.value >= view.min) AndAlso (mark.value <= view.max) Then
                        Dim pos As Integer = CInt((mark.value - view.min) / yScale)
                        gBack.DrawLine(Plot.outlinePen, bounds.X - Plot.tickSize, bounds.Bottom - pos, bounds.X, bounds.Bottom - pos)
                        ' Tick labels are right-aligned in a box of the widest label's width,
                        ' vertically centred on the tick.
                        gBack.DrawString(mark.name, tickFontReal, Plot.textColor, _
                            New RectangleF(bounds.Left - maxw - 4, bounds.Bottom - pos - (tickFontReal.Height / 2.0!), maxw, _
                            tickFontReal.Height), Plot.rightMid)
                        gBack.DrawLine(Plot.gridPen, bounds.X + 1, bounds.Bottom - pos, bounds.Right - 1, bounds.Bottom - pos)
                    End If
                Next
            End If
        End If

        If gFore IsNot Nothing Then

            gFore.DrawRectangle(Plot.gridPen, bounds)

            Dim oldClip As Region = gFore.Clip
            Dim oldSmooth As Drawing2D.SmoothingMode = gFore.SmoothingMode

            gFore.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            Dim fillBrush As New SolidBrush(Color.White)
            Dim sf As New StringFormat

            sf.Alignment = StringAlignment.Center

            Dim rcBar As Rectangle
            Dim lastRight As Integer = bounds.Left
            rcBar.X = lastRight
            Dim thisRight As Single
            Dim temp As RectangleF
            Dim pt As QUASATOR_ParetoPoint
            Dim realValue As Double

            For pt2 As Integer = 0 To graph.PointCount - 1
                pt = graph.Point(pt2)
                realValue = pt.Value

                rcBar.Y = yZero
                ' The height is negated because screen y grows downward; negative results are
                ' flipped so positive bars rise from yZero and others hang below it.
                rcBar.Height = CInt(-realValue / yScale)
                If rcBar.Height < 0 Then
                    rcBar.Y += rcBar.Height
                    rcBar.Height = -rcBar.Height
                End If

                ' Column edges are fractional; ceiling the width and flooring the next start keep
                ' neighbouring columns from leaving gaps.
                thisRight = CSng(bounds.Left + (bounds.Width * (pt2 + 1)) / graph.PointCount)
                rcBar.Width = CInt(Math.Ceiling(thisRight - lastRight))
                rcBar.X = lastRight
                lastRight = CInt(Math.Floor(thisRight))

                fillBrush.Color = pt.Color

                gFore.FillRectangle(fillBrush, rcBar)

                gFore.DrawRectangle(Pens.Black, rcBar)

                temp.X = rcBar.X
                temp.Width = rcBar.Width
                ' The label box is twice the measured label height, placed above positive bars and
                ' bottom-aligned, or below others and top-aligned.
                temp.Height = 2 * labelHeight(pt2)
                If pt.Value > 0 Then
                    temp.Y = rcBar.Y - temp.Height - space
                    sf.LineAlignment = StringAlignment.Far
                Else
                    temp.Y = rcBar.Y + rcBar.Height + space
                    sf.LineAlignment = StringAlignment.Near
                End If

                gFore.DrawString(lbls(pt2), previewLabelFont, Brushes.Black, temp, sf)
                gFore.SmoothingMode = Drawing2D.SmoothingMode.None

            Next

            gFore.SmoothingMode = oldSmooth
            gFore.SetClip(oldClip, Drawing2D.CombineMode.Replace)
            oldClip.Dispose()
            fillBrush.Dispose()
            sf.Dispose()
            ' The value axis line is drawn last, over the left edge of the bars.
            gFore.DrawLine(Plot.outlinePen, bounds.Left, bounds.Top, bounds.Left, bounds.Bottom)

        End If

        Dim Info As GraphDisplayInfo
        Info.min = view.min
        Info.max = view.max
        Info.inc = view.inc
        Info.ticks = view.ticks
        Info.graphArea = bounds
        Info.horizontal = False
        Info.valuePerPixel = yScale

        Return Info

    End Function

#End Region

End Class
