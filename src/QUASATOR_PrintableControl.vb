''' <summary>
''' Prints a panel of child controls into a Graphics region: Print_Draw measures the union of the
''' children's rectangles, centres it in the given bounds, and draws each child at its scaled offset
''' inside that area. Each child goes through CustomPrintDraw, which recurses into nested printable
''' controls and renders text boxes, or else through PrintControl, which draws group boxes, labels
''' and picture boxes by hand; group boxes then have their own children drawn the same way. For the
''' two lateral summary panel types, Print_Draw moves or resizes particular children by fixed pixel
''' amounts and moves them back after drawing, so the live layout is shared state that each print
''' pass alters and restores. Every translation applied to the Graphics is paired with its inverse.
''' </summary>
Public Class QUASATOR_PrintableControl
    Implements TORDENEX_Printable
    Sub New()
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Returns True when it has drawn c itself: instances of subclasses of this control print their
    ''' own children into bounds, and text boxes print their text with the box's horizontal
    ''' alignment. For any other control, including an instance of exactly this base type because
    ''' IsSubclassOf is false for the type itself, it returns False and the caller falls back to
    ''' PrintControl.
    ''' </summary>
    Protected Overridable Function CustomPrintDraw(g As Graphics, bounds As Rectangle, c As Control) As Boolean
        Dim t As Type = c.GetType()

        If t.IsSubclassOf(GetType(QUASATOR_PrintableControl)) Then
            DirectCast(c, QUASATOR_PrintableControl).Print_Draw(g, bounds)
            Return True
        ElseIf TypeOf c Is TextBox OrElse t.IsSubclassOf(GetType(TextBox)) Then
            Dim tb As TextBox = DirectCast(c, TextBox)
            Dim sf As New StringFormat()

            Select Case tb.TextAlign
                Case HorizontalAlignment.Left
                    sf.Alignment = StringAlignment.Near
                    Exit Select
                Case HorizontalAlignment.Center
                    sf.Alignment = StringAlignment.Center
                    Exit Select
                Case HorizontalAlignment.Right
                    sf.Alignment = StringAlignment.Far
                    Exit Select
            End Select

            ' Only the text is drawn, with no border or background; Using disposes the brush, and
            ' the format is disposed right after.
            Using br As New SolidBrush(tb.ForeColor)
                g.DrawString(tb.Text, tb.Font, br, New RectangleF(CSng(bounds.X), CSng(bounds.Y), CSng(bounds.Width), CSng(bounds.Height)), sf)
            End Using
            sf.Dispose()
            Return True

        End If

        Return False

    End Function


    ''' <summary>
    ''' Each call draws relative to the current transform of g. Any exception is caught and shown
    ''' through Util.ShowError rather than passed to the caller.
    ''' </summary>
    Public Overridable Sub Print_Draw(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle) Implements TORDENEX_Printable.Print_Draw
        Try
            ' This is the scale from control pixels to output units; the positions and sizes below
            ' are multiplied by it.
            Dim unscaledPxWidth As Double = 1.0416666666666667
            Dim unscaledPxHeight As Double = 1.0416666666666667

            Dim totbounds As Rectangle = Rectangle.Empty
            ' The first pass grows totbounds to the union of all children's rectangles, skipping
            ' VistaButtons, which are neither measured nor printed.
            For Each c As Control In Me.Controls

                If TypeOf c Is VistaButtons.VistaButton Then

                    Continue For
                End If

                ' PictureBox2 is shifted before measuring so that the union includes its print
                ' position: 10 px left on the wide panel and 150 px right otherwise; the second
                ' pass moves it back for the two summary panel types.
                If TypeOf c.Parent Is LateralOpt_SummaryPanel_wide Then
                    If (c.Name = "PictureBox2") Then
                        Dim pb As PictureBox = DirectCast(c, PictureBox)
                        c.Location = New Point(c.Location.X - 10, c.Location.Y)
                    End If
                Else
                    If (c.Name = "PictureBox2") Then
                        c.Location = New Point(c.Location.X + 150, c.Location.Y)
                    End If
                End If

                ' Example: children at (10,10,100x50) and (200,5,80x30) give a totbounds at (10,5)
                ' with a width of 270 and a height of 55.
                If (totbounds.Equals(Rectangle.Empty)) Then
                    totbounds = New Rectangle(c.Location, c.Size)
                Else
                    'Update totbounds for each control.
                    If c.Left < totbounds.X Then
                        totbounds.Width += totbounds.X - c.Left
                        totbounds.X = c.Left
                    End If

                    If c.Top < totbounds.Y Then
                        totbounds.Height += totbounds.Y - c.Top
                        totbounds.Y = c.Top
                    End If

                    If totbounds.Right < c.Left + c.Width Then
                        totbounds.Width += (c.Left + c.Width - totbounds.Right)
                    End If

                    If totbounds.Bottom < c.Top + c.Height Then
                        totbounds.Height += (c.Top + c.Height - totbounds.Bottom)
                    End If
                End If
            Next

            ' CInt rounds the factor to 1, so the union keeps its measured size here, while the
            ' per-control offsets below use the full factor.
            totbounds.Width *= CInt(unscaledPxWidth)
            totbounds.Height *= CInt(unscaledPxHeight)
            'scale the screen coordinates to Printer coordinates.

            Dim writeX As Integer = CInt(bounds.X + ((bounds.Width - totbounds.Width) / 2))
            Dim writeY As Integer = CInt(bounds.Y + ((bounds.Height - totbounds.Height) / 2))
            Dim resetBackGround As Boolean = False
            Dim defaultBackColor As Color = BackColor
            ' When the panel's back colour matches its parent's, it is set to Nothing
            ' (Color.Empty) after printing instead of back to the stored colour.
            If (BackColor.Equals(Parent.BackColor)) Then
                resetBackGround = True
                defaultBackColor = BackColor
            End If
            Dim pxOffset As Integer = 165

            Dim pxOffset2 As Integer = 40

            ' On LateralOpt_SummaryPanel, LocationLabel1 is moved 165 right and 27 down for the
            ' print; the 27 is taken back after the loop.
            If TypeOf Me Is LateralOpt_SummaryPanel Then
                DirectCast(Me, LateralOpt_SummaryPanel).LocationLabel1.Location = New Point(DirectCast(Me, LateralOpt_SummaryPanel).LocationLabel1.Location.X + 165, DirectCast(Me, LateralOpt_SummaryPanel).LocationLabel1.Location.Y + 27)
            ElseIf TypeOf Me Is LateralOpt_SummaryPanel_wide Then
                DirectCast(Me, LateralOpt_SummaryPanel_wide).LocationLabel.Location = New Point(DirectCast(Me, LateralOpt_SummaryPanel_wide).LocationLabel.Location.X, DirectCast(Me, LateralOpt_SummaryPanel_wide).LocationLabel.Location.Y)
            End If

            ' All child offsets below are relative to (writeX, writeY); for example, bounds of
            ' (0,0,800x600) and a 500x400 union put that corner at 150, 100.
            g.TranslateTransform(writeX, writeY)
            For Each c As Control In Me.Controls

                If TypeOf c Is VistaButtons.VistaButton Then Continue For
                ' On the wide panel, every printed child is lifted 40 px for this pass and lowered
                ' again at the end of the same iteration.
                If TypeOf Me Is LateralOpt_SummaryPanel_wide Then
                    c.Location = New Point(c.Location.X, c.Location.Y - pxOffset2)
                End If

                Dim origLoc As Point = c.Location
                ' Group boxes are widened or narrowed by fixed amounts chosen by their title and
                ' panel type, and the same amounts are reversed once their children are drawn. The
                ' matching uses exact Text values, so renaming a group stops its adjustment.
                If TypeOf c Is GroupBox Then

                    If TypeOf Me Is LateralOpt_SummaryPanel Then
                        c.Location = New Point(c.Location.X + pxOffset, c.Location.Y)
                    End If

                    If c.Text = "Rear Totals" And TypeOf c.Parent Is LateralOpt_SummaryPanel_wide Then
                        c.Size = New Size(c.Size.Width + 20, c.Size.Height)
                    ElseIf c.Text = "Rear Totals" And TypeOf c.Parent Is LateralOpt_SummaryPanel Then
                        c.Size = New Size(c.Size.Width + 17, c.Size.Height)
                    End If

                    If c.Text = "Front Totals" And TypeOf c.Parent Is LateralOpt_SummaryPanel_wide Then

                        c.Size = New Size(c.Size.Width + 17, c.Size.Height)
                    ElseIf c.Text = "Front Totals" And TypeOf c.Parent Is LateralOpt_SummaryPanel Then
                        c.Size = New Size(c.Size.Width + 17, c.Size.Height)
                    End If

                    If c.Text = "Responses" And TypeOf c.Parent Is LateralOpt_SummaryPanel Then
                        c.Size = New Size(c.Size.Width + 7, c.Size.Height)
                    End If

                    If c.Text = "Tire States" And TypeOf c.Parent Is LateralOpt_SummaryPanel Then
                        c.Size = New Size(c.Size.Width - 5, c.Size.Height)
                    End If

                    If TypeOf c.Parent Is LateralOpt_SummaryPanel_wide Then
                        If c.Text = "Calc Type" Then
                            c.Size = New Size(c.Size.Width - 6, c.Size.Height)
                        End If
                        If c.Text = "Type" Then
                            c.Size = New Size(c.Size.Width - 6, c.Size.Height)
                        End If
                    End If

                End If


                ' This is the offset inside the centred area: the scaled position minus the
                ' union's corner; for example, X = 100 with a union left of 20 gives CInt(104.17 -
                ' 20) = 84.
                Dim pxX As Integer = CInt(c.Location.X * unscaledPxWidth - totbounds.Left)
                Dim pxY As Integer = CInt(c.Location.Y * unscaledPxHeight - totbounds.Top)

                ' On panels other than LateralOpt_SummaryPanel, this label starts at the
                ' horizontal middle of the union.
                If c.Name = "LocationLabel1" And Not TypeOf Me Is LateralOpt_SummaryPanel Then
                    pxX = CInt(totbounds.Width / 2)
                End If

                If c.Name = "PictureBox2" Then
                    pxX += 10


                End If
                If c.Text = "Gain Increments" Then
                    pxX += 18
                End If
                ' Each control is drawn with its top-left at the origin, so the translation is
                ' undone straight after, which keeps the offsets relative to (writeX, writeY).
                g.TranslateTransform(pxX, pxY)

                Dim imageControl As Rectangle = New Rectangle(0, 0, CInt(c.Width * unscaledPxWidth), CInt(c.Height * unscaledPxHeight))
                If Not CustomPrintDraw(g, imageControl, c) Then
                    If Not TypeOf c Is VistaButtons.VistaButton Then
                        PrintControl(g, c)
                    End If
                End If
                g.TranslateTransform(-pxX, -pxY)

                ' Children of a group box are positioned from the group's location plus their own,
                ' both scaled, relative to the union's corner.
                If TypeOf c Is GroupBox Then
                    'print children.
                    For Each CC As Control In c.Controls
                        If TypeOf CC Is VistaButtons.VistaButton Then
                            Continue For
                        End If

                        Dim oldloc As Point = CC.Location

                        ' Outside the listed groups, Load1–Load4 are drawn 1 px higher and
                        ' FyDisplay1–FyDisplay4 1 px lower; oldloc, taken before the nudge,
                        ' restores them after drawing.
                        If Not c.Text = "Front Totals" _
                            And Not c.Text = "Rear Totals" _
                            And Not c.Text = "Chasis Inputs" _
                            And Not c.Text = "Speed" _
                            And Not c.Text = "Type" _
                            And Not c.Text = "Calc Type" _
                            And Not c.Text = "Responses" _
                            And Not c.Text = "Vehicle Inputs" _
                            And Not c.Text = "Gain Increments" Then


                            If CC.Name = "Load1" Or CC.Name = "Load2" Or CC.Name = "Load3" Or CC.Name = "Load4" Then
                                Dim lo As Point = CC.Location
                                lo.Y -= 1
                                CC.Location = lo
                            End If

                            If CC.Name = "FyDisplay1" Or CC.Name = "FyDisplay2" Or CC.Name = "FyDisplay3" Or CC.Name = "FyDisplay4" Then

                                oldloc = CC.Location
                                Dim lo As Point = CC.Location
                                lo.Y += 1
                                CC.Location = lo
                            End If

                        End If


                        Dim pxXX As Integer = CInt(c.Location.X * unscaledPxWidth - totbounds.Left + CC.Location.X * unscaledPxWidth)
                        Dim pxYY As Integer = CInt(c.Location.Y * unscaledPxHeight - totbounds.Top + CC.Location.Y * unscaledPxHeight)

                        ' These input boxes and their captions are drawn 18 px further right.
                        If CC.Name = "txt_verticalLoad" Or CC.Text = "Vertical Load:" Or CC.Text = "Camber Angle:" Or CC.Text = "Slip Angle:" Or CC.Name = "txt_camberAngle" Or CC.Name = "txt_slipAngle" Then
                            pxXX += 18
                        End If
                        g.TranslateTransform(pxXX, pxYY)

                        Dim imageControl_1 As Rectangle = New Rectangle(0, 0, CInt(CC.Width * unscaledPxWidth), CInt(CC.Height * unscaledPxHeight))
                        If Not CustomPrintDraw(g, imageControl_1, CC) Then
                            PrintControl(g, CC)
                        End If
                        g.TranslateTransform(-pxXX, -pxYY)

                        CC.Location = oldloc

                    Next

                    If c.Text = "Rear Totals" And TypeOf c.Parent Is LateralOpt_SummaryPanel_wide Then
                        c.Size = New Size(c.Size.Width - 20, c.Size.Height)
                    ElseIf c.Text = "Rear Totals" And TypeOf c.Parent Is LateralOpt_SummaryPanel Then
                        c.Size = New Size(c.Size.Width - 17, c.Size.Height)
                    End If

                    If c.Text = "Front Totals" And TypeOf c.Parent Is LateralOpt_SummaryPanel_wide Then

                        c.Size = New Size(c.Size.Width - 17, c.Size.Height)
                    ElseIf c.Text = "Front Totals" And TypeOf c.Parent Is LateralOpt_SummaryPanel Then
                        c.Size = New Size(c.Size.Width - 17, c.Size.Height)
                    End If

                    If c.Text = "Responses" And TypeOf c.Parent Is LateralOpt_SummaryPanel Then
                        c.Size = New Size(c.Size.Width - 7, c.Size.Height)
                    End If

                    If c.Text = "Tire States" And TypeOf c.Parent Is LateralOpt_SummaryPanel Then
                        c.Size = New Size(c.Size.Width + 5, c.Size.Height)
                    End If

                    If TypeOf c.Parent Is LateralOpt_SummaryPanel_wide Then
                        If c.Text = "Calc Type" Then
                            c.Size = New Size(c.Size.Width + 6, c.Size.Height)
                        End If

                        If c.Text = "Type" Then
                            c.Size = New Size(c.Size.Width + 6, c.Size.Height)
                        End If
                    End If

                End If
                ' Undoes this pass's horizontal shifts on LateralOpt_SummaryPanel: 150 px for
                ' PictureBox2 and pxOffset (165) for every other child.
                If TypeOf Me Is LateralOpt_SummaryPanel Then
                    If c.Name = "PictureBox2" Then
                        c.Location = New Point(c.Location.X - 150, c.Location.Y)
                    Else
                        c.Location = New Point(c.Location.X - pxOffset, c.Location.Y)
                    End If

                End If

                If TypeOf Me Is LateralOpt_SummaryPanel_wide Then
                    ' Undoes the 10 px shift of PictureBox2 made when measuring.
                    If c.Name = "PictureBox2" Then
                        c.Location = New Point(c.Location.X + 10, c.Location.Y + pxOffset2)
                    Else
                        c.Location = New Point(c.Location.X, c.Location.Y + pxOffset2)
                    End If

                End If

            Next
            ' Reverses the 27 px drop applied to LocationLabel1 before the loop.
            If TypeOf Me Is LateralOpt_SummaryPanel Then
                DirectCast(Me, LateralOpt_SummaryPanel).LocationLabel1.Location = New Point(DirectCast(Me, LateralOpt_SummaryPanel).LocationLabel1.Location.X, DirectCast(Me, LateralOpt_SummaryPanel).LocationLabel1.Location.Y - 27)
            End If


            ' Removes the centring offset, so g ends with the transform it had on entry.
            g.TranslateTransform((writeX * -1), (writeY * -1))


            If resetBackGround Then
                BackColor = Nothing
            Else
                BackColor = defaultBackColor
            End If
        Catch ex As Exception
            Dim methodName As String = "QUASATOR_PrintableControl.Print_Draw"
            Util.ShowError(methodName, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Draws C with its top-left at the current origin plus Loc, a boxed Point that defaults to
    ''' (0,0). Group boxes get a gray outline of four 10 px quarter-circle corners joined by lines
    ''' inset 5 px, with the title on a white patch 10 px in and 5 px above the top edge. Labels get
    ''' a white fill and their text aligned horizontally only. Picture boxes have their image
    ''' stretched to the control's size. Any other control type draws nothing.
    ''' </summary>
    Private Sub PrintControl(ByRef G As Graphics, ByRef C As Control, Optional ByVal Loc As Object = Nothing)
        Dim strformat As New StringFormat
        strformat.Alignment = StringAlignment.Near
        strformat.LineAlignment = StringAlignment.Near
        Dim ActualLoc As New Point(0, 0)

        If Not Loc Is Nothing Then
            Dim pt As Point = CType(Loc, Point)
            ActualLoc.X = pt.X
            pt = CType(Loc, Point)
            ActualLoc.Y = pt.Y
        End If
        Dim curveBounds As Integer = 10
        Dim arc_width As Integer = CInt(curveBounds / 2)


        If TypeOf C Is GroupBox Then
            G.DrawArc(Pens.Gray, New Rectangle(0, 0, curveBounds, curveBounds), 180, 90) 'upper left
            G.DrawLine(Pens.Gray, arc_width, 0, C.Width - arc_width, 0) 'line top
            G.DrawArc(Pens.Gray, New Rectangle(C.Width - curveBounds, 0, curveBounds, curveBounds), -90, 90) 'upper right
            G.DrawLine(Pens.Gray, C.Width, arc_width, C.Width, C.Height - arc_width) 'line right
            G.DrawArc(Pens.Gray, New Rectangle(C.Width - curveBounds, C.Height - curveBounds, curveBounds, curveBounds), 0, 90) 'lower right
            G.DrawLine(Pens.Gray, C.Width - arc_width, C.Height, arc_width, C.Height) 'line bot
            G.DrawArc(Pens.Gray, New Rectangle(0, C.Height - curveBounds, curveBounds, curveBounds), 90, 90) 'lower left
            G.DrawLine(Pens.Gray, 0, arc_width, 0, C.Height - arc_width) 'line left

            Dim offset As Integer = 10
            Dim MySize As SizeF = G.MeasureString(C.Text, C.Font)
            ' The white patch, 3 px wider than the measured title, hides the top line behind the
            ' text.
            G.FillRectangle(Brushes.White, New Rectangle(ActualLoc.X + offset, ActualLoc.Y - 5, CInt(MySize.Width) + 3, CInt(MySize.Height)))
            G.DrawString(C.Text, C.Font, Brushes.Black, New Rectangle(ActualLoc.X + offset, ActualLoc.Y - 5, C.Width, 20), strformat)
        ElseIf TypeOf C Is Label Then
            Dim sf As New StringFormat
            Select Case DirectCast(C, Label).TextAlign
                Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                    sf.Alignment = StringAlignment.Near
                Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                    sf.Alignment = StringAlignment.Center
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                    sf.Alignment = StringAlignment.Far
            End Select

            G.FillRectangle(Brushes.White, New Rectangle(ActualLoc.X, ActualLoc.Y, C.Width, C.Height))
            G.DrawString(C.Text, C.Font, Brushes.Black, New Rectangle(ActualLoc.X, ActualLoc.Y, C.Width, C.Height), sf)
        ElseIf TypeOf C Is PictureBox Then

            G.DrawImage(CType(C, PictureBox).Image, New Rectangle(0, 0, C.Width, C.Height))

        End If


    End Sub

End Class
